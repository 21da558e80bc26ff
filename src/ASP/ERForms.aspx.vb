' Builds the server control tree and the HTML for a notes form made of free-text areas, paired
' vital-sign inputs, hidden state fields and a Save button, while all request handling is
' inherited from EMR_ERDoctorsNotes. FrameworkInitialize points the page at a shared string
' resource, then __BuildControlTree assembles the head and the form. Each __BuildControl method
' creates one control, stores it in an inherited field and sets its attributes, and its caller
' adds it between literal markup in document order. The form holds six conditional UpdatePanels
' whose contents come from templates that each panel instantiates later. Static markup is read
' from contiguous slices of the string resource, and the head's render delegate splices
' JavaScript-encoded request values into inline script. The resource handle, the dependency list
' and the initialized flag are filled by the first instance and shared by every later one.
Imports System.Runtime.CompilerServices
Imports System.Web
Imports System.Web.UI
Imports System.Web.UI.HtmlControls
Imports System.Web.UI.WebControls

Namespace ASP

    ''' <summary>
    ''' Page class for ~/EMR/ERForms.aspx. Fields such as txtComplaint, btSave and updatepanel1 are
    ''' assigned with Me but not declared in this class, so they come from the base class, and the
    ''' base class is also where any event handling has to live.
    ''' </summary>
    <CompilerGlobalScope>
    Public Class emr_erforms_aspx
        Inherits Global.EMR_ERDoctorsNotes

        ''' <summary>
        ''' Set to True by the first constructor that runs, so the resource read and the dependency
        ''' list are built once per application domain and then shared by all instances.
        ''' </summary>
        Private Shared __initialized As Boolean
        ''' <summary>
        ''' Handle to the string resource that holds the page's static markup. FrameworkInitialize
        ''' passes it to SetStringResourcePointer, and every CreateResourceBasedLiteralControl and
        ''' WriteUTF8ResourceString call reads an offset and a length inside it.
        ''' </summary>
        Private Shared __stringResource As Object
        ''' <summary>
        ''' Wrapped list of the markup and code-behind paths, built once and then registered again
        ''' on each request by AddWrappedFileDependencies in FrameworkInitialize.
        ''' </summary>
        Private Shared __fileDependencies As Object

        <DebuggerNonUserCode>
        Public Sub New()
            ' Identifies the page by its app-relative path. The first dependency entry below names
            ' the same file, so the two should be changed together.
            Me.AppRelativeVirtualPath = "~/EMR/ERForms.aspx"
            ' Only the first instance enters this block, and later instances reuse both statics.
            ' The flag is set last, after the resource and the dependency list are both filled.
            If Not __initialized Then
                __stringResource = Me.ReadStringResource()
                ' New String(1) makes a two-slot array because 1 is the upper bound. Slots 0 and 1
                ' are filled on the next two lines.
                Dim dependencies As String() = New String(1) {}
                dependencies(0) = "~/EMR/ERForms.aspx"
                dependencies(1) = "~/EMR/ERForms.aspx.vb"
                ' The wrapper is stored in the shared field and applied to each request in
                ' FrameworkInitialize, not here.
                __fileDependencies = Me.GetWrappedFileDependencies(dependencies)
                __initialized = True
            End If
            ' ScriptTimeout is in seconds, so 30000000 is about 347 days (30000000 / 86400 ≈
            ' 347.2). It sits outside the one-time block and is set again for every new instance.
            Me.Server.ScriptTimeout = 30000000
        End Sub

        ''' <summary>
        ''' Returning False turns off name-based event wiring, so a method named like Page_Load in
        ''' this class or its base is not attached automatically and must be hooked up explicitly.
        ''' </summary>
        Protected Overrides ReadOnly Property SupportAutoEvents As Boolean
            Get
                Return False
            End Get
        End Property

        <DebuggerNonUserCode>
        Private Function __BuildControl__control3() As HtmlTitle
            ' The title text is added as a single literal child, and that child is what renders
            ' between the title tags.
            Dim __ctrl As HtmlTitle = New HtmlTitle()
            Dim __parser As IParserAccessor = __ctrl
            __parser.AddParsedSubObject(New LiteralControl("ER Dotors Notes"))
            Return __ctrl
        End Function

        <DebuggerNonUserCode>
        Private Function __BuildControl__control4() As HtmlLink
            Dim __ctrl As HtmlLink = New HtmlLink()
            ' The href is relative to the page's folder, so with the page at ~/EMR/ERForms.aspx it
            ' resolves to the jqueryui folder at the application root.
            __ctrl.Href = "../jqueryui/css/cupertino/jquery-ui-1.10.0.custom.css"
            ' HtmlLink exposes only Href, so rel is written through IAttributeAccessor and
            ' rendered exactly as given. Unlike the three links that follow, this one sets no type
            ' attribute.
            CType(__ctrl, IAttributeAccessor).SetAttribute("rel", "stylesheet")
            Return __ctrl
        End Function

        <DebuggerNonUserCode>
        Private Function __BuildControl__control5() As HtmlLink
            Dim __ctrl As HtmlLink = New HtmlLink()
            ' Resolves to the css folder at the application root in the same way as the jQuery UI
            ' sheet above.
            __ctrl.Href = "../css/EMRStyle.css"
            CType(__ctrl, IAttributeAccessor).SetAttribute("rel", "stylesheet")
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "text/css")
            Return __ctrl
        End Function

        <DebuggerNonUserCode>
        Private Function __BuildControl__control6() As HtmlLink
            Dim __ctrl As HtmlLink = New HtmlLink()
            ' Third link and head child index 3, the last child that the render delegate writes
            ' before the first block of resource markup.
            __ctrl.Href = "../css/EMRPatientRecord.css"
            CType(__ctrl, IAttributeAccessor).SetAttribute("rel", "stylesheet")
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "text/css")
            Return __ctrl
        End Function

        <DebuggerNonUserCode>
        Private Function __BuildControl__control7() As HtmlLink
            Dim __ctrl As HtmlLink = New HtmlLink()
            ' This link becomes head child index 4. It is the only link that the render delegate
            ' writes after a block of resource markup rather than with the others.
            __ctrl.Href = "../CSS/jquery.datetimepicker.css"
            CType(__ctrl, IAttributeAccessor).SetAttribute("rel", "stylesheet")
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "text/css")
            Return __ctrl
        End Function

        <DebuggerNonUserCode>
        Private Function __BuildControl__control2() As HtmlHead
            ' Children are added in a fixed order: the title at index 0, then the four links at
            ' indexes 1 to 4. __Render__control2 writes them by those indexes, so inserting or
            ' reordering a child here changes what each index renders.
            Dim __ctrl As HtmlHead = New HtmlHead("head")
            Dim title As HtmlTitle = Me.__BuildControl__control3()
            Dim link1, link2, link3, link4 As HtmlLink
            ' AddParsedSubObject through IParserAccessor adds each child to the head's Controls
            ' collection in call order.
            Dim __parser As IParserAccessor = __ctrl
            __parser.AddParsedSubObject(title)
            link1 = Me.__BuildControl__control4()
            __parser.AddParsedSubObject(link1)
            link2 = Me.__BuildControl__control5()
            __parser.AddParsedSubObject(link2)
            link3 = Me.__BuildControl__control6()
            __parser.AddParsedSubObject(link3)
            link4 = Me.__BuildControl__control7()
            __parser.AddParsedSubObject(link4)
            ' Replaces the head's normal child rendering with __Render__control2, which
            ' interleaves these children with resource markup and request values.
            __ctrl.SetRenderMethodDelegate(New RenderMethod(AddressOf Me.__Render__control2))
            Return __ctrl
        End Function

        ''' <summary>
        ''' Renders the head: children 0 to 3, a resource slice, child 4, then resource slices
        ''' alternating with request values that end up inside inline script. The slices are
        ''' contiguous, each one starting where the previous one ended: 0+625=625, 625+7151=7776,
        ''' 7776+431=8207, 8207+7302=15509, 15509+464=15973, 15973+2253=18226, and 18226+1653=19879,
        ''' which is where the body's first literal starts.
        ''' </summary>
        Private Sub __Render__control2(__w As HtmlTextWriter, parameterContainer As Control)
            parameterContainer.Controls(0).RenderControl(__w)
            parameterContainer.Controls(1).RenderControl(__w)
            parameterContainer.Controls(2).RenderControl(__w)
            parameterContainer.Controls(3).RenderControl(__w)
            ' The final True argument marks the slice as ASCII-only text for the writer.
            Me.WriteUTF8ResourceString(__w, 0, 625, True)
            parameterContainer.Controls(4).RenderControl(__w)
            Me.WriteUTF8ResourceString(__w, 625, 7151, True)
            ' Request(...) looks in the query string, form, cookies and server variables in turn.
            ' JavaScriptStringEncode escapes quotes, backslashes and control characters so the
            ' value cannot end the surrounding script string, and a missing key produces an empty
            ' string.
            __w.Write(HttpUtility.JavaScriptStringEncode(Request("DoCode")))
            Me.WriteUTF8ResourceString(__w, 7776, 431, True)
            ' The same DoCode value is written a second time, into a later part of the script,
            ' after a 431-character slice.
            __w.Write(HttpUtility.JavaScriptStringEncode(Request("DoCode")))
            Me.WriteUTF8ResourceString(__w, 8207, 7302, True)
            ' The next seven writes build one query string inside a single-quoted script string.
            ' For example, pt_no=5, VisitNo=2, Docode=D1 and VisitDate=X produce 5' + '&VisitNo='
            ' + '2' + '&DoCode=' + 'D1' + '&VisitDate=' + 'X.
            __w.Write(HttpUtility.JavaScriptStringEncode(Request("pt_no")))
            __w.Write("' + '&VisitNo=' + '")
            __w.Write(HttpUtility.JavaScriptStringEncode(Request("VisitNo")))
            __w.Write("' + '&DoCode=' + '")
            ' Docode and DoCode read the same value, because request collections match names
            ' without regard to case.
            __w.Write(HttpUtility.JavaScriptStringEncode(Request("Docode")))
            __w.Write("' + '&VisitDate=' + '")
            __w.Write(HttpUtility.JavaScriptStringEncode(Request("VisitDate")))
            Me.WriteUTF8ResourceString(__w, 15509, 464, True)
            ' Repeats the same four values as above, then adds OPIP fixed to OP and CallFrom taken
            ' from the Cmodule request value.
            __w.Write(HttpUtility.JavaScriptStringEncode(Request("pt_no")))
            __w.Write("' + '&VisitNo=' + '")
            __w.Write(HttpUtility.JavaScriptStringEncode(Request("VisitNo")))
            __w.Write("' + '&DoCode=' + '")
            __w.Write(HttpUtility.JavaScriptStringEncode(Request("Docode")))
            __w.Write("' + '&VisitDate=' + '")
            __w.Write(HttpUtility.JavaScriptStringEncode(Request("VisitDate")))
            __w.Write("' + '&OPIP=OP&CallFrom=' + '")
            __w.Write(HttpUtility.JavaScriptStringEncode(Request("Cmodule")))
            Me.WriteUTF8ResourceString(__w, 15973, 2253, True)
            ' VisitDate is written a third time, into a later part of the inline script, just
            ' before the last head slice.
            __w.Write(HttpUtility.JavaScriptStringEncode(Request("VisitDate")))
            Me.WriteUTF8ResourceString(__w, 18226, 1653, True)
        End Sub

        <DebuggerNonUserCode>
        Private Function __BuildControlScriptManager1() As ScriptManager
            Dim __ctrl As ScriptManager = New ScriptManager()
            ' The inherited field is assigned before the ID is set, so it already points at the
            ' control when this builder returns. The form adds this ScriptManager ahead of all six
            ' UpdatePanels, which need one on the page.
            Me.ScriptManager1 = __ctrl
            __ctrl.ID = "ScriptManager1"
            Return __ctrl
        End Function

        <DebuggerNonUserCode>
        Private Function __BuildControlhidOpnKey() As HtmlInputHidden
            ' Hidden fields sit directly in the form, outside every UpdatePanel. A partial
            ' postback still posts their current values, but a value changed on the server during
            ' a partial postback is not sent back, because only panel contents are re-rendered.
            Dim __ctrl As HtmlInputHidden = New HtmlInputHidden()
            Me.hidOpnKey = __ctrl
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            __ctrl.ID = "hidOpnKey"
            Return __ctrl
        End Function

        <DebuggerNonUserCode>
        Private Function __BuildControlhidMode() As HtmlInputHidden
            ' Starts with no value. Like hidOpnKey, its rendered value changes only through a full
            ' page render or through client script.
            Dim __ctrl As HtmlInputHidden = New HtmlInputHidden()
            Me.hidMode = __ctrl
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            __ctrl.ID = "hidMode"
            Return __ctrl
        End Function

        ''' <summary>
        ''' Starts as "N" on every fresh render. Neither the page script nor the code-behind reads or
        ''' changes it.
        ''' </summary>
        <DebuggerNonUserCode>
        Private Function __BuildControlhidDischargePrepared() As HtmlInputHidden
            Dim __ctrl As HtmlInputHidden = New HtmlInputHidden()
            Me.hidDischargePrepared = __ctrl
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            __ctrl.ID = "hidDischargePrepared"
            __ctrl.Value = "N"
            Return __ctrl
        End Function

        <DebuggerNonUserCode>
        Private Function __BuildControlhidPharmacyCode() As HtmlInputHidden
            ' Starts with no value and sits between hidDischargePrepared and hdnChanged in the
            ' form.
            Dim __ctrl As HtmlInputHidden = New HtmlInputHidden()
            Me.hidPharmacyCode = __ctrl
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            __ctrl.ID = "hidPharmacyCode"
            Return __ctrl
        End Function

        <DebuggerNonUserCode>
        Private Function __BuildControlhdnChanged() As HtmlInputHidden
            ' Starts with no value. It is the last hidden field added before the main container
            ' div opens.
            Dim __ctrl As HtmlInputHidden = New HtmlInputHidden()
            Me.hdnChanged = __ctrl
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            __ctrl.ID = "hdnChanged"
            Return __ctrl
        End Function

        <DebuggerNonUserCode>
        Private Function __BuildControltxtComplaint() As HtmlTextArea
            Dim __ctrl As HtmlTextArea = New HtmlTextArea()
            Me.txtComplaint = __ctrl
            ' Setting TemplateControl to this page ties the control to the page that owns the
            ' template it is built into.
            __ctrl.TemplateControl = Me
            __ctrl.Name = "txtComplaint"
            __ctrl.ID = "txtComplaint"
            __ctrl.Rows = 2
            CType(__ctrl, IAttributeAccessor).SetAttribute("class", "Dictionary")
            CType(__ctrl, IAttributeAccessor).SetAttribute("spellcheck", "true")
            ' The maxlength attribute is enforced only by the browser, and nothing in this class
            ' checks the length of the posted text.
            CType(__ctrl, IAttributeAccessor).SetAttribute("maxlength", "3000")
            CType(__ctrl, IAttributeAccessor).SetAttribute("style", "width: 98%")
            Return __ctrl
        End Function

        <DebuggerNonUserCode>
        Private Function __BuildControltxtPresent() As HtmlTextArea
            Dim __ctrl As HtmlTextArea = New HtmlTextArea()
            ' Same settings as txtComplaint, including the 3000-character browser limit. It is the
            ' second text area in updatepanel1.
            Me.txtPresent = __ctrl
            __ctrl.TemplateControl = Me
            __ctrl.Name = "txtPresent"
            __ctrl.ID = "txtPresent"
            __ctrl.Rows = 2
            CType(__ctrl, IAttributeAccessor).SetAttribute("class", "Dictionary")
            CType(__ctrl, IAttributeAccessor).SetAttribute("spellcheck", "true")
            CType(__ctrl, IAttributeAccessor).SetAttribute("maxlength", "3000")
            CType(__ctrl, IAttributeAccessor).SetAttribute("style", "width: 98%")
            Return __ctrl
        End Function

        <DebuggerNonUserCode>
        Private Function __BuildControltxtHistory() As HtmlTextArea
            Dim __ctrl As HtmlTextArea = New HtmlTextArea()
            ' Same settings as txtComplaint. It is the last control in updatepanel1 and is
            ' followed only by closing markup.
            Me.txtHistory = __ctrl
            __ctrl.TemplateControl = Me
            __ctrl.Name = "txtHistory"
            __ctrl.ID = "txtHistory"
            __ctrl.Rows = 2
            CType(__ctrl, IAttributeAccessor).SetAttribute("class", "Dictionary")
            CType(__ctrl, IAttributeAccessor).SetAttribute("spellcheck", "true")
            CType(__ctrl, IAttributeAccessor).SetAttribute("maxlength", "3000")
            CType(__ctrl, IAttributeAccessor).SetAttribute("style", "width: 98%")
            Return __ctrl
        End Function

        <DebuggerNonUserCode>
        Private Sub __BuildControl__control8(__ctrl As Control)
            ' Builds the content of updatepanel1: resource markup around three text areas
            ' (complaint, present, history), then a literal that closes the cell, row, table and
            ' div. The slices continue from the head's last one: 19879+796=20675, 20675+503=21178,
            ' 21178+489=21667.
            Dim complaint, present, history As HtmlTextArea
            Dim __parser As IParserAccessor = __ctrl
            __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(19879, 796, True))
            complaint = Me.__BuildControltxtComplaint()
            __parser.AddParsedSubObject(complaint)
            __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(20675, 503, True))
            present = Me.__BuildControltxtPresent()
            __parser.AddParsedSubObject(present)
            __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(21178, 489, True))
            history = Me.__BuildControltxtHistory()
            __parser.AddParsedSubObject(history)
            ' Closing markup written as a plain literal instead of a resource slice, so its text
            ' can be read here directly.
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    </td>" & vbCrLf & "                                </tr>" & vbCrLf & "                            </table>" & vbCrLf & "                        </div>" & vbCrLf & "                    "))
        End Sub

        <DebuggerNonUserCode>
        Private Function __BuildControlupdatepanel1() As UpdatePanel
            ' In Conditional mode this panel is re-rendered on a partial postback only when one of
            ' its own triggers or child controls posts, or when server code calls Update().
            ' Otherwise the browser keeps its current HTML.
            Dim __ctrl As UpdatePanel = New UpdatePanel()
            Me.updatepanel1 = __ctrl
            ' The template is instantiated later, so txtComplaint, txtPresent and txtHistory stay
            ' Nothing until the panel builds this template into its content container.
            __ctrl.ContentTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control8))
            __ctrl.ID = "updatepanel1"
            __ctrl.UpdateMode = UpdatePanelUpdateMode.Conditional
            Return __ctrl
        End Function

        <DebuggerNonUserCode>
        Private Sub __BuildControl__control9(__ctrl As Control)
            Dim __parser As IParserAccessor = __ctrl
            ' Contains only one resource slice (21667+549=22216) and no server controls, so
            ' nothing inside it posts a value back.
            __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(21667, 549, True))
        End Sub

        <DebuggerNonUserCode>
        Private Function __BuildControlupdatepanel2() As UpdatePanel
            Dim __ctrl As UpdatePanel = New UpdatePanel()
            Me.updatepanel2 = __ctrl
            ' Because its template holds no server controls, this panel has no children of its own
            ' that could trigger a refresh. It changes only through a trigger or an Update() call.
            __ctrl.ContentTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control9))
            __ctrl.ID = "updatepanel2"
            __ctrl.UpdateMode = UpdatePanelUpdateMode.Conditional
            Return __ctrl
        End Function

        <DebuggerNonUserCode>
        Private Function __BuildControlchkAllergic() As HtmlInputCheckBox
            Dim __ctrl As HtmlInputCheckBox = New HtmlInputCheckBox()
            Me.chkAllergic = __ctrl
            __ctrl.TemplateControl = Me
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "checkbox")
            __ctrl.ID = "chkAllergic"
            Return __ctrl
        End Function

        <DebuggerNonUserCode>
        Private Function __BuildControltxtTemperature() As HtmlInputText
            ' Every vital-sign input starts Disabled, and browsers do not submit disabled fields,
            ' so the server receives no value for this box unless client script enables it before
            ' the form is posted.
            Dim __ctrl As HtmlInputText = New HtmlInputText()
            Me.txtTemperature = __ctrl
            __ctrl.TemplateControl = Me
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "text")
            CType(__ctrl, IAttributeAccessor).SetAttribute("class", "allergic")
            __ctrl.Disabled = True
            ' autocomplete off stops the browser from offering earlier entries for this box.
            CType(__ctrl, IAttributeAccessor).SetAttribute("autocomplete", "off")
            ' Limits typing to 7 characters in the browser. This box and txtDocTemperature are the
            ' only vital-sign inputs without the numOnly key handler, so they accept any
            ' character.
            __ctrl.MaxLength = 7
            __ctrl.Name = "txtTemperature"
            __ctrl.ID = "txtTemperature"
            CType(__ctrl, IAttributeAccessor).SetAttribute("style", "width: 96%")
            Return __ctrl
        End Function

        <DebuggerNonUserCode>
        Private Function __BuildControltxtDocTemperature() As HtmlInputText
            Dim __ctrl As HtmlInputText = New HtmlInputText()
            ' Partner of txtTemperature with the same limits. The two boxes sit in adjacent cells
            ' of the same row.
            Me.txtDocTemperature = __ctrl
            __ctrl.TemplateControl = Me
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "text")
            CType(__ctrl, IAttributeAccessor).SetAttribute("class", "allergic")
            __ctrl.Disabled = True
            CType(__ctrl, IAttributeAccessor).SetAttribute("autocomplete", "off")
            __ctrl.MaxLength = 7
            __ctrl.Name = "txtDocTemperature"
            __ctrl.ID = "txtDocTemperature"
            CType(__ctrl, IAttributeAccessor).SetAttribute("style", "width: 96%")
            Return __ctrl
        End Function

        <DebuggerNonUserCode>
        Private Function __BuildControltxtRespRate() As HtmlInputText
            Dim __ctrl As HtmlInputText = New HtmlInputText()
            Me.txtRespRate = __ctrl
            __ctrl.TemplateControl = Me
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "text")
            CType(__ctrl, IAttributeAccessor).SetAttribute("class", "allergic")
            __ctrl.Disabled = True
            CType(__ctrl, IAttributeAccessor).SetAttribute("autocomplete", "off")
            ' Limited to 4 characters, so a value such as 9999 fits but 10000 does not.
            __ctrl.MaxLength = 4
            __ctrl.Name = "txtRespRate"
            __ctrl.ID = "txtRespRate"
            CType(__ctrl, IAttributeAccessor).SetAttribute("style", "width: 96%")
            ' Returning the result of numOnly from onkeypress lets a false result cancel the key
            ' press before the character appears.
            CType(__ctrl, IAttributeAccessor).SetAttribute("onkeypress", "return numOnly(event)")
            Return __ctrl
        End Function

        <DebuggerNonUserCode>
        Private Function __BuildControltxtDocRespRate() As HtmlInputText
            Dim __ctrl As HtmlInputText = New HtmlInputText()
            ' Partner of txtRespRate with the same 4-character limit and the same key filter.
            Me.txtDocRespRate = __ctrl
            __ctrl.TemplateControl = Me
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "text")
            CType(__ctrl, IAttributeAccessor).SetAttribute("class", "allergic")
            __ctrl.Disabled = True
            CType(__ctrl, IAttributeAccessor).SetAttribute("autocomplete", "off")
            __ctrl.MaxLength = 4
            __ctrl.Name = "txtDocRespRate"
            __ctrl.ID = "txtDocRespRate"
            CType(__ctrl, IAttributeAccessor).SetAttribute("style", "width: 96%")
            CType(__ctrl, IAttributeAccessor).SetAttribute("onkeypress", "return numOnly(event)")
            Return __ctrl
        End Function

        <DebuggerNonUserCode>
        Private Function __BuildControltxtSPO2() As HtmlInputText
            Dim __ctrl As HtmlInputText = New HtmlInputText()
            Me.txtSPO2 = __ctrl
            __ctrl.TemplateControl = Me
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "text")
            CType(__ctrl, IAttributeAccessor).SetAttribute("class", "allergic")
            __ctrl.Disabled = True
            CType(__ctrl, IAttributeAccessor).SetAttribute("autocomplete", "off")
            ' Limited to 3 characters, so 100 is the longest whole number that fits.
            __ctrl.MaxLength = 3
            __ctrl.Name = "txtSPO2"
            __ctrl.ID = "txtSPO2"
            CType(__ctrl, IAttributeAccessor).SetAttribute("style", "width: 96%")
            CType(__ctrl, IAttributeAccessor).SetAttribute("onkeypress", "return numOnly(event)")
            Return __ctrl
        End Function

        <DebuggerNonUserCode>
        Private Function __BuildControltxtDocSPO2() As HtmlInputText
            Dim __ctrl As HtmlInputText = New HtmlInputText()
            ' Partner of txtSPO2. Its properties are set in a different order, but it renders the
            ' same limits: 3 characters, disabled, numOnly.
            Me.txtDocSPO2 = __ctrl
            __ctrl.TemplateControl = Me
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "text")
            CType(__ctrl, IAttributeAccessor).SetAttribute("class", "allergic")
            CType(__ctrl, IAttributeAccessor).SetAttribute("autocomplete", "off")
            __ctrl.MaxLength = 3
            __ctrl.Name = "txtDocSPO2"
            __ctrl.ID = "txtDocSPO2"
            CType(__ctrl, IAttributeAccessor).SetAttribute("style", "width: 96%")
            __ctrl.Disabled = True
            CType(__ctrl, IAttributeAccessor).SetAttribute("onkeypress", "return numOnly(event)")
            Return __ctrl
        End Function

        <DebuggerNonUserCode>
        Private Function __BuildControltxtHeartRate() As HtmlInputText
            Dim __ctrl As HtmlInputText = New HtmlInputText()
            Me.txtHeartRate = __ctrl
            __ctrl.TemplateControl = Me
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "text")
            CType(__ctrl, IAttributeAccessor).SetAttribute("class", "allergic")
            CType(__ctrl, IAttributeAccessor).SetAttribute("autocomplete", "off")
            ' Limited to 3 characters, the same as the SPO2 pair.
            __ctrl.MaxLength = 3
            __ctrl.Name = "txtHeartRate"
            __ctrl.ID = "txtHeartRate"
            CType(__ctrl, IAttributeAccessor).SetAttribute("style", "width: 96%")
            __ctrl.Disabled = True
            CType(__ctrl, IAttributeAccessor).SetAttribute("onkeypress", "return numOnly(event)")
            Return __ctrl
        End Function

        <DebuggerNonUserCode>
        Private Function __BuildControltxtDocHeartRate() As HtmlInputText
            Dim __ctrl As HtmlInputText = New HtmlInputText()
            ' Partner of txtHeartRate with the same 3-character limit.
            Me.txtDocHeartRate = __ctrl
            __ctrl.TemplateControl = Me
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "text")
            CType(__ctrl, IAttributeAccessor).SetAttribute("class", "allergic")
            CType(__ctrl, IAttributeAccessor).SetAttribute("autocomplete", "off")
            __ctrl.MaxLength = 3
            __ctrl.Name = "txtDocHeartRate"
            __ctrl.ID = "txtDocHeartRate"
            CType(__ctrl, IAttributeAccessor).SetAttribute("style", "width: 96%")
            __ctrl.Disabled = True
            CType(__ctrl, IAttributeAccessor).SetAttribute("onkeypress", "return numOnly(event)")
            Return __ctrl
        End Function

        <DebuggerNonUserCode>
        Private Function __BuildControltxtBP() As HtmlInputText
            Dim __ctrl As HtmlInputText = New HtmlInputText()
            Me.txtBP = __ctrl
            __ctrl.TemplateControl = Me
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "text")
            CType(__ctrl, IAttributeAccessor).SetAttribute("class", "allergic")
            CType(__ctrl, IAttributeAccessor).SetAttribute("autocomplete", "off")
            ' Limited to 5 characters, and the numOnly handler applies here as well.
            __ctrl.MaxLength = 5
            __ctrl.Name = "txtBP"
            __ctrl.ID = "txtBP"
            CType(__ctrl, IAttributeAccessor).SetAttribute("style", "width: 96%")
            __ctrl.Disabled = True
            CType(__ctrl, IAttributeAccessor).SetAttribute("onkeypress", "return numOnly(event)")
            Return __ctrl
        End Function

        <DebuggerNonUserCode>
        Private Function __BuildControltxtDocBP() As HtmlInputText
            Dim __ctrl As HtmlInputText = New HtmlInputText()
            ' Partner of txtBP with the same 5-character limit and key filter.
            Me.txtDocBP = __ctrl
            __ctrl.TemplateControl = Me
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "text")
            CType(__ctrl, IAttributeAccessor).SetAttribute("class", "allergic")
            CType(__ctrl, IAttributeAccessor).SetAttribute("autocomplete", "off")
            __ctrl.MaxLength = 5
            __ctrl.Name = "txtDocBP"
            __ctrl.ID = "txtDocBP"
            CType(__ctrl, IAttributeAccessor).SetAttribute("style", "width: 96%")
            __ctrl.Disabled = True
            CType(__ctrl, IAttributeAccessor).SetAttribute("onkeypress", "return numOnly(event)")
            Return __ctrl
        End Function

        <DebuggerNonUserCode>
        Private Function __BuildControltxtGRBS() As HtmlInputText
            Dim __ctrl As HtmlInputText = New HtmlInputText()
            Me.txtGRBS = __ctrl
            __ctrl.TemplateControl = Me
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "text")
            CType(__ctrl, IAttributeAccessor).SetAttribute("class", "allergic")
            CType(__ctrl, IAttributeAccessor).SetAttribute("autocomplete", "off")
            ' Limited to 5 characters, the same as the BP pair.
            __ctrl.MaxLength = 5
            __ctrl.Name = "txtGRBS"
            __ctrl.ID = "txtGRBS"
            CType(__ctrl, IAttributeAccessor).SetAttribute("style", "width: 96%")
            __ctrl.Disabled = True
            CType(__ctrl, IAttributeAccessor).SetAttribute("onkeypress", "return numOnly(event)")
            Return __ctrl
        End Function

        <DebuggerNonUserCode>
        Private Function __BuildControltxtDocGRBS() As HtmlInputText
            Dim __ctrl As HtmlInputText = New HtmlInputText()
            ' Partner of txtGRBS with the same limits.
            Me.txtDocGRBS = __ctrl
            __ctrl.TemplateControl = Me
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "text")
            CType(__ctrl, IAttributeAccessor).SetAttribute("class", "allergic")
            CType(__ctrl, IAttributeAccessor).SetAttribute("autocomplete", "off")
            __ctrl.MaxLength = 5
            __ctrl.Name = "txtDocGRBS"
            __ctrl.ID = "txtDocGRBS"
            CType(__ctrl, IAttributeAccessor).SetAttribute("style", "width: 96%")
            __ctrl.Disabled = True
            CType(__ctrl, IAttributeAccessor).SetAttribute("onkeypress", "return numOnly(event)")
            Return __ctrl
        End Function

        <DebuggerNonUserCode>
        Private Function __BuildControltxtPainScore() As HtmlInputText
            Dim __ctrl As HtmlInputText = New HtmlInputText()
            Me.txtPainScore = __ctrl
            __ctrl.TemplateControl = Me
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "text")
            CType(__ctrl, IAttributeAccessor).SetAttribute("class", "allergic")
            CType(__ctrl, IAttributeAccessor).SetAttribute("autocomplete", "off")
            ' Limited to 7 characters, which is longer than the other numeric-filtered boxes
            ' except the weight pair.
            __ctrl.MaxLength = 7
            __ctrl.Name = "txtPainScore"
            __ctrl.ID = "txtPainScore"
            CType(__ctrl, IAttributeAccessor).SetAttribute("style", "width: 96%")
            __ctrl.Disabled = True
            CType(__ctrl, IAttributeAccessor).SetAttribute("onkeypress", "return numOnly(event)")
            Return __ctrl
        End Function

        <DebuggerNonUserCode>
        Private Function __BuildControltxtDocPainScore() As HtmlInputText
            Dim __ctrl As HtmlInputText = New HtmlInputText()
            ' Partner of txtPainScore with the same 7-character limit.
            Me.txtDocPainScore = __ctrl
            __ctrl.TemplateControl = Me
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "text")
            CType(__ctrl, IAttributeAccessor).SetAttribute("class", "allergic")
            CType(__ctrl, IAttributeAccessor).SetAttribute("autocomplete", "off")
            __ctrl.MaxLength = 7
            __ctrl.Name = "txtDocPainScore"
            __ctrl.ID = "txtDocPainScore"
            CType(__ctrl, IAttributeAccessor).SetAttribute("style", "width: 96%")
            __ctrl.Disabled = True
            CType(__ctrl, IAttributeAccessor).SetAttribute("onkeypress", "return numOnly(event)")
            Return __ctrl
        End Function

        <DebuggerNonUserCode>
        Private Function __BuildControltxtWeight() As HtmlInputText
            Dim __ctrl As HtmlInputText = New HtmlInputText()
            Me.txtWeight = __ctrl
            __ctrl.TemplateControl = Me
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "text")
            CType(__ctrl, IAttributeAccessor).SetAttribute("class", "allergic")
            CType(__ctrl, IAttributeAccessor).SetAttribute("autocomplete", "off")
            ' Limited to 7 characters. This pair is the last row of updatepanel3.
            __ctrl.MaxLength = 7
            __ctrl.Name = "txtWeight"
            __ctrl.ID = "txtWeight"
            CType(__ctrl, IAttributeAccessor).SetAttribute("style", "width: 96%")
            __ctrl.Disabled = True
            CType(__ctrl, IAttributeAccessor).SetAttribute("onkeypress", "return numOnly(event)")
            Return __ctrl
        End Function

        <DebuggerNonUserCode>
        Private Function __BuildControltxtDocWeight() As HtmlInputText
            Dim __ctrl As HtmlInputText = New HtmlInputText()
            ' Partner of txtWeight and the last control in updatepanel3.
            Me.txtDocWeight = __ctrl
            __ctrl.TemplateControl = Me
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "text")
            CType(__ctrl, IAttributeAccessor).SetAttribute("class", "allergic")
            CType(__ctrl, IAttributeAccessor).SetAttribute("autocomplete", "off")
            __ctrl.MaxLength = 7
            __ctrl.Name = "txtDocWeight"
            __ctrl.ID = "txtDocWeight"
            CType(__ctrl, IAttributeAccessor).SetAttribute("style", "width: 96%")
            __ctrl.Disabled = True
            CType(__ctrl, IAttributeAccessor).SetAttribute("onkeypress", "return numOnly(event)")
            Return __ctrl
        End Function

        <DebuggerNonUserCode>
        Private Sub __BuildControl__control10(__ctrl As Control)
            Dim allergic As HtmlInputCheckBox
            ' Builds updatepanel3: the allergy checkbox, then eight pairs of inputs. Each pair is
            ' a resource slice, the first box, a literal that closes one cell and opens the next,
            ' and the Doc box. The slice starts chain by their lengths: 22216+338=22554,
            ' +1067=23621, +372=23993, +360=24353, +366=24719, +370=25089, +360=25449, +366=25815,
            ' and +387=26202.
            Dim bp, docBP, grbs, docGRBS, painScore, docPainScore, weight, docWeight, temperature, docTemperature, respRate, docRespRate, spo2, docSPO2, heartRate, docHeartRate As HtmlInputText
            Dim __parser As IParserAccessor = __ctrl
            __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(22216, 338, True))
            allergic = Me.__BuildControlchkAllergic()
            __parser.AddParsedSubObject(allergic)
            __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(22554, 1067, True))
            temperature = Me.__BuildControltxtTemperature()
            __parser.AddParsedSubObject(temperature)
            ' Closes the first box's cell and opens its partner's cell without closing the row, so
            ' the two boxes of a pair share one row.
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    </td>" & vbCrLf & "                                    <td>" & vbCrLf & "                                        "))
            docTemperature = Me.__BuildControltxtDocTemperature()
            __parser.AddParsedSubObject(docTemperature)
            __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(23621, 372, True))
            respRate = Me.__BuildControltxtRespRate()
            __parser.AddParsedSubObject(respRate)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    </td>" & vbCrLf & "                                    <td>" & vbCrLf & "                                        "))
            docRespRate = Me.__BuildControltxtDocRespRate()
            __parser.AddParsedSubObject(docRespRate)
            __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(23993, 360, True))
            spo2 = Me.__BuildControltxtSPO2()
            __parser.AddParsedSubObject(spo2)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    </td>" & vbCrLf & "                                    <td>" & vbCrLf & "                                        "))
            docSPO2 = Me.__BuildControltxtDocSPO2()
            __parser.AddParsedSubObject(docSPO2)
            __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(24353, 366, True))
            heartRate = Me.__BuildControltxtHeartRate()
            __parser.AddParsedSubObject(heartRate)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    </td>" & vbCrLf & "                                    <td>" & vbCrLf & "                                        "))
            docHeartRate = Me.__BuildControltxtDocHeartRate()
            __parser.AddParsedSubObject(docHeartRate)
            __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(24719, 370, True))
            bp = Me.__BuildControltxtBP()
            __parser.AddParsedSubObject(bp)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    </td>" & vbCrLf & "                                    <td>" & vbCrLf & "                                        "))
            docBP = Me.__BuildControltxtDocBP()
            __parser.AddParsedSubObject(docBP)
            __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(25089, 360, True))
            grbs = Me.__BuildControltxtGRBS()
            __parser.AddParsedSubObject(grbs)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    </td>" & vbCrLf & "                                    <td>" & vbCrLf & "                                        "))
            docGRBS = Me.__BuildControltxtDocGRBS()
            __parser.AddParsedSubObject(docGRBS)
            __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(25449, 366, True))
            painScore = Me.__BuildControltxtPainScore()
            __parser.AddParsedSubObject(painScore)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    </td>" & vbCrLf & "                                    <td>" & vbCrLf & "                                        "))
            docPainScore = Me.__BuildControltxtDocPainScore()
            __parser.AddParsedSubObject(docPainScore)
            __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(25815, 387, True))
            weight = Me.__BuildControltxtWeight()
            __parser.AddParsedSubObject(weight)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    </td>" & vbCrLf & "                                    <td>" & vbCrLf & "                                        "))
            docWeight = Me.__BuildControltxtDocWeight()
            __parser.AddParsedSubObject(docWeight)
            ' Closes the last cell, row, table and div of this panel. The next panel's first slice
            ' begins at 26202.
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    </td>" & vbCrLf & "                                </tr>" & vbCrLf & "                            </table>" & vbCrLf & "                        </div>" & vbCrLf & "                    "))
        End Sub

        <DebuggerNonUserCode>
        Private Function __BuildControlupdatepanel3() As UpdatePanel
            Dim __ctrl As UpdatePanel = New UpdatePanel()
            Me.updatepanel3 = __ctrl
            ' The checkbox field and all sixteen vital-sign fields are assigned only once this
            ' template is instantiated into the panel.
            __ctrl.ContentTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control10))
            __ctrl.ID = "updatepanel3"
            __ctrl.UpdateMode = UpdatePanelUpdateMode.Conditional
            Return __ctrl
        End Function

        <DebuggerNonUserCode>
        Private Function __BuildControltxtSystemic() As HtmlTextArea
            Dim __ctrl As HtmlTextArea = New HtmlTextArea()
            Me.txtSystemic = __ctrl
            __ctrl.TemplateControl = Me
            __ctrl.Name = "txtSystemic"
            __ctrl.ID = "txtSystemic"
            __ctrl.Rows = 2
            CType(__ctrl, IAttributeAccessor).SetAttribute("class", "Dictionary")
            CType(__ctrl, IAttributeAccessor).SetAttribute("spellcheck", "true")
            CType(__ctrl, IAttributeAccessor).SetAttribute("maxlength", "3000")
            CType(__ctrl, IAttributeAccessor).SetAttribute("style", "width: 98%")
            Return __ctrl
        End Function

        <DebuggerNonUserCode>
        Private Function __BuildControltxtLocal() As HtmlTextArea
            Dim __ctrl As HtmlTextArea = New HtmlTextArea()
            Me.txtLocal = __ctrl
            __ctrl.TemplateControl = Me
            __ctrl.Name = "txtLocal"
            __ctrl.ID = "txtLocal"
            __ctrl.Rows = 2
            CType(__ctrl, IAttributeAccessor).SetAttribute("class", "Dictionary")
            CType(__ctrl, IAttributeAccessor).SetAttribute("spellcheck", "true")
            CType(__ctrl, IAttributeAccessor).SetAttribute("maxlength", "3000")
            CType(__ctrl, IAttributeAccessor).SetAttribute("style", "width: 98%")
            Return __ctrl
        End Function

        <DebuggerNonUserCode>
        Private Sub __BuildControl__control11(__ctrl As Control)
            ' Builds updatepanel4: two text areas, txtSystemic and txtLocal, placed after slices
            ' 26202+720=26922 and 26922+477=27399, followed by closing markup.
            Dim systemic, local As HtmlTextArea
            Dim __parser As IParserAccessor = __ctrl
            __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(26202, 720, True))
            systemic = Me.__BuildControltxtSystemic()
            __parser.AddParsedSubObject(systemic)
            __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(26922, 477, True))
            local = Me.__BuildControltxtLocal()
            __parser.AddParsedSubObject(local)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    </td>" & vbCrLf & "                                </tr>" & vbCrLf & "                            </table>" & vbCrLf & "                        </div>" & vbCrLf & "                    "))
        End Sub

        <DebuggerNonUserCode>
        Private Function __BuildControlupdatepanel4() As UpdatePanel
            Dim __ctrl As UpdatePanel = New UpdatePanel()
            Me.updatepanel4 = __ctrl
            ' Refreshes under the same Conditional rules as the other panels, so txtSystemic and
            ' txtLocal are re-rendered only when this panel updates.
            __ctrl.ContentTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control11))
            __ctrl.ID = "updatepanel4"
            __ctrl.UpdateMode = UpdatePanelUpdateMode.Conditional
            Return __ctrl
        End Function

        <DebuggerNonUserCode>
        Private Sub __BuildControl__control12(__ctrl As Control)
            Dim __parser As IParserAccessor = __ctrl
            ' Holds one resource slice (27399+800=28199) and no server controls.
            __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(27399, 800, True))
        End Sub

        <DebuggerNonUserCode>
        Private Function __BuildControlupdatepanel5() As UpdatePanel
            Dim __ctrl As UpdatePanel = New UpdatePanel()
            Me.updatepanel5 = __ctrl
            __ctrl.ContentTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control12))
            __ctrl.ID = "updatepanel5"
            __ctrl.UpdateMode = UpdatePanelUpdateMode.Conditional
            Return __ctrl
        End Function

        <DebuggerNonUserCode>
        Private Function __BuildControltxtImpression() As HtmlTextArea
            Dim __ctrl As HtmlTextArea = New HtmlTextArea()
            ' First of the eight text areas in updatepanel6, with the shared 3000-character limit.
            Me.txtImpression = __ctrl
            __ctrl.TemplateControl = Me
            __ctrl.Name = "txtImpression"
            __ctrl.ID = "txtImpression"
            __ctrl.Rows = 2
            CType(__ctrl, IAttributeAccessor).SetAttribute("class", "Dictionary")
            CType(__ctrl, IAttributeAccessor).SetAttribute("spellcheck", "true")
            CType(__ctrl, IAttributeAccessor).SetAttribute("maxlength", "3000")
            CType(__ctrl, IAttributeAccessor).SetAttribute("style", "width: 98%")
            Return __ctrl
        End Function

        <DebuggerNonUserCode>
        Private Function __BuildControltxtTreatment() As HtmlTextArea
            Dim __ctrl As HtmlTextArea = New HtmlTextArea()
            Me.txtTreatment = __ctrl
            __ctrl.TemplateControl = Me
            __ctrl.Name = "txtTreatment"
            __ctrl.ID = "txtTreatment"
            __ctrl.Rows = 2
            CType(__ctrl, IAttributeAccessor).SetAttribute("class", "Dictionary")
            CType(__ctrl, IAttributeAccessor).SetAttribute("spellcheck", "true")
            CType(__ctrl, IAttributeAccessor).SetAttribute("maxlength", "3000")
            CType(__ctrl, IAttributeAccessor).SetAttribute("style", "width: 98%")
            Return __ctrl
        End Function

        <DebuggerNonUserCode>
        Private Function __BuildControltxtPlan() As HtmlTextArea
            Dim __ctrl As HtmlTextArea = New HtmlTextArea()
            Me.txtPlan = __ctrl
            __ctrl.TemplateControl = Me
            __ctrl.Name = "txtPlan"
            __ctrl.ID = "txtPlan"
            __ctrl.Rows = 2
            CType(__ctrl, IAttributeAccessor).SetAttribute("class", "Dictionary")
            CType(__ctrl, IAttributeAccessor).SetAttribute("spellcheck", "true")
            CType(__ctrl, IAttributeAccessor).SetAttribute("maxlength", "3000")
            CType(__ctrl, IAttributeAccessor).SetAttribute("style", "width: 98%")
            Return __ctrl
        End Function

        <DebuggerNonUserCode>
        Private Function __BuildControltxtConsultations() As HtmlTextArea
            Dim __ctrl As HtmlTextArea = New HtmlTextArea()
            Me.txtConsultations = __ctrl
            __ctrl.TemplateControl = Me
            __ctrl.Name = "txtConsultations"
            __ctrl.ID = "txtConsultations"
            __ctrl.Rows = 2
            CType(__ctrl, IAttributeAccessor).SetAttribute("class", "Dictionary")
            CType(__ctrl, IAttributeAccessor).SetAttribute("spellcheck", "true")
            CType(__ctrl, IAttributeAccessor).SetAttribute("maxlength", "3000")
            CType(__ctrl, IAttributeAccessor).SetAttribute("style", "width: 98%")
            Return __ctrl
        End Function

        <DebuggerNonUserCode>
        Private Function __BuildControltxtReason() As HtmlTextArea
            Dim __ctrl As HtmlTextArea = New HtmlTextArea()
            ' Same settings as the other text areas, plus a 1% right margin that the consultation
            ' fields below also use.
            Me.txtReason = __ctrl
            __ctrl.TemplateControl = Me
            __ctrl.Name = "txtReason"
            __ctrl.ID = "txtReason"
            __ctrl.Rows = 2
            CType(__ctrl, IAttributeAccessor).SetAttribute("class", "Dictionary")
            CType(__ctrl, IAttributeAccessor).SetAttribute("spellcheck", "true")
            CType(__ctrl, IAttributeAccessor).SetAttribute("maxlength", "3000")
            CType(__ctrl, IAttributeAccessor).SetAttribute("style", "width: 98%;margin-right: 1%;")
            Return __ctrl
        End Function

        <DebuggerNonUserCode>
        Private Function __BuildControltxtDocConsultation() As HtmlTextArea
            Dim __ctrl As HtmlTextArea = New HtmlTextArea()
            Me.txtDocConsultation = __ctrl
            __ctrl.TemplateControl = Me
            __ctrl.Name = "txtDocConsultation"
            __ctrl.ID = "txtDocConsultation"
            __ctrl.Rows = 2
            CType(__ctrl, IAttributeAccessor).SetAttribute("class", "Dictionary")
            CType(__ctrl, IAttributeAccessor).SetAttribute("spellcheck", "true")
            ' A maxlength of 45 is far shorter than the 3000 used by most text areas here, so the
            ' browser stops typing after 45 characters.
            CType(__ctrl, IAttributeAccessor).SetAttribute("maxlength", "45")
            CType(__ctrl, IAttributeAccessor).SetAttribute("style", "width: 98%;margin-right: 1%;")
            Return __ctrl
        End Function

        <DebuggerNonUserCode>
        Private Function __BuildControltxtConsultnNotes() As HtmlTextArea
            Dim __ctrl As HtmlTextArea = New HtmlTextArea()
            Me.txtConsultnNotes = __ctrl
            __ctrl.TemplateControl = Me
            __ctrl.Name = "txtConsultnNotes"
            __ctrl.ID = "txtConsultnNotes"
            __ctrl.Rows = 2
            CType(__ctrl, IAttributeAccessor).SetAttribute("class", "Dictionary")
            CType(__ctrl, IAttributeAccessor).SetAttribute("spellcheck", "true")
            ' 3900 is the largest limit of any text area on the page.
            CType(__ctrl, IAttributeAccessor).SetAttribute("maxlength", "3900")
            CType(__ctrl, IAttributeAccessor).SetAttribute("style", "width: 98%;margin-right: 1%;")
            Return __ctrl
        End Function

        <DebuggerNonUserCode>
        Private Function __BuildControltxtProgressNotes() As HtmlTextArea
            Dim __ctrl As HtmlTextArea = New HtmlTextArea()
            ' Last text area in updatepanel6, back to the shared 3000 limit and the plain width
            ' style.
            Me.txtProgressNotes = __ctrl
            __ctrl.TemplateControl = Me
            __ctrl.Name = "txtProgressNotes"
            __ctrl.ID = "txtProgressNotes"
            __ctrl.Rows = 2
            CType(__ctrl, IAttributeAccessor).SetAttribute("class", "Dictionary")
            CType(__ctrl, IAttributeAccessor).SetAttribute("spellcheck", "true")
            CType(__ctrl, IAttributeAccessor).SetAttribute("maxlength", "3000")
            CType(__ctrl, IAttributeAccessor).SetAttribute("style", "width: 98%")
            Return __ctrl
        End Function

        <DebuggerNonUserCode>
        Private Sub __BuildControl__control13(__ctrl As Control)
            ' Builds updatepanel6 with eight text areas in this order: impression, treatment,
            ' plan, consultations, reason, doc consultation, consultation notes and progress
            ' notes. The slices chain from 28199 by 765, 481, 476, 485, 573, 566, 568 and 486,
            ' ending at 32599, where the form's slice before the Save button starts.
            Dim impression, treatment, plan, consultations, reason, docConsultation, consultnNotes, progressNotes As HtmlTextArea
            Dim __parser As IParserAccessor = __ctrl
            __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(28199, 765, True))
            impression = Me.__BuildControltxtImpression()
            __parser.AddParsedSubObject(impression)
            __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(28964, 481, True))
            treatment = Me.__BuildControltxtTreatment()
            __parser.AddParsedSubObject(treatment)
            __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(29445, 476, True))
            plan = Me.__BuildControltxtPlan()
            __parser.AddParsedSubObject(plan)
            __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(29921, 485, True))
            consultations = Me.__BuildControltxtConsultations()
            __parser.AddParsedSubObject(consultations)
            __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(30406, 573, True))
            reason = Me.__BuildControltxtReason()
            __parser.AddParsedSubObject(reason)
            __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(30979, 566, True))
            docConsultation = Me.__BuildControltxtDocConsultation()
            __parser.AddParsedSubObject(docConsultation)
            __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(31545, 568, True))
            consultnNotes = Me.__BuildControltxtConsultnNotes()
            __parser.AddParsedSubObject(consultnNotes)
            __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(32113, 486, True))
            progressNotes = Me.__BuildControltxtProgressNotes()
            __parser.AddParsedSubObject(progressNotes)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    </td>" & vbCrLf & "                                </tr>" & vbCrLf & "                            </table>" & vbCrLf & "                        </div>" & vbCrLf & "                    "))
        End Sub

        <DebuggerNonUserCode>
        Private Function __BuildControlupdatepanel6() As UpdatePanel
            Dim __ctrl As UpdatePanel = New UpdatePanel()
            Me.updatepanel6 = __ctrl
            ' Template instantiation assigns all eight text-area fields. None of them exists
            ' before this panel builds its content.
            __ctrl.ContentTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control13))
            __ctrl.ID = "updatepanel6"
            __ctrl.UpdateMode = UpdatePanelUpdateMode.Conditional
            Return __ctrl
        End Function

        ''' <summary>
        ''' The Save button's Alt+S shortcut is handled by page script, which calls btnOK or onSave
        ''' depending on SessionValue. onSave clicks this button, so Save posts back through it.
        ''' </summary>
        <DebuggerNonUserCode>
        Private Function __BuildControlbtSave() As Button
            Dim __ctrl As Button = New Button()
            Me.btSave = __ctrl
            ' The page's style sheet theme skin is applied before CssClass, Text and the style
            ' attribute are set, so those later values win over anything the skin sets.
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.ID = "btSave"
            __ctrl.CssClass = "NewButton"
            __ctrl.Text = "Save[Alt+S]"
            ' Adds a raw style attribute next to the NewButton class, keeping 40px clear to the
            ' right of the button.
            CType(__ctrl, IAttributeAccessor).SetAttribute("Style", "margin-right: 40px")
            Return __ctrl
        End Function

        <DebuggerNonUserCode>
        Private Function __BuildControlbtnMedicationData() As HtmlInputButton
            ' Type button does not submit the form on its own, and display:none hides it from the
            ' user, so it is reached by clicking it from script.
            Dim __ctrl As HtmlInputButton = New HtmlInputButton()
            Me.btnMedicationData = __ctrl
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "button")
            __ctrl.ID = "btnMedicationData"
            ' The caption refresh is never visible, because the button is hidden.
            __ctrl.Value = "refresh"
            CType(__ctrl, IAttributeAccessor).SetAttribute("style", "display: none")
            Return __ctrl
        End Function

        ''' <summary>
        ''' Starts empty on every fresh render. Neither the page script nor the code-behind fills it.
        ''' </summary>
        <DebuggerNonUserCode>
        Private Function __BuildControlhidERNSLno() As HtmlInputHidden
            Dim __ctrl As HtmlInputHidden = New HtmlInputHidden()
            Me.hidERNSLno = __ctrl
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            __ctrl.ID = "hidERNSLno"
            __ctrl.Value = ""
            Return __ctrl
        End Function

        <DebuggerNonUserCode>
        Private Function __BuildControlform1() As HtmlForm
            Dim __ctrl As HtmlForm = New HtmlForm()
            Me.form1 = __ctrl
            __ctrl.ID = "form1"
            Dim scriptManager As ScriptManager
            Dim panel4, panel5, panel6 As UpdatePanel
            Dim saveButton As Button
            Dim medicationDataButton As HtmlInputButton
            Dim ernSlno, opnKey, mode, dischargePrepared, pharmacyCode, changed As HtmlInputHidden
            Dim panel1, panel2, panel3 As UpdatePanel
            Dim __parser As IParserAccessor = __ctrl
            ' divLoadStatus starts hidden by its inline style, and its Refreshing text shows only
            ' when its display style is changed.
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "        <div id=""divLoadStatus"" class=""divLoadStatus"" style=""display: none; top: 40px"">" & vbCrLf & "            Refreshing...." & vbCrLf & "        </div>" & vbCrLf & "        "))
            scriptManager = Me.__BuildControlScriptManager1()
            __parser.AddParsedSubObject(scriptManager)
            ' divErrorMessage and divMessage are empty containers. divMessage also starts hidden.
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "        <div id=""divErrorMessage"">" & vbCrLf & "        </div>" & vbCrLf & "        <div id=""divMessage"" class=""divNormalMessage"" style=""display: none"">" & vbCrLf & "        </div>" & vbCrLf & "        "))
            opnKey = Me.__BuildControlhidOpnKey()
            __parser.AddParsedSubObject(opnKey)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "        "))
            mode = Me.__BuildControlhidMode()
            __parser.AddParsedSubObject(mode)
            ' The SOAP title bar is static markup, not a server control, so code cannot reach it
            ' through a field.
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "        <div class=""TitleDisplay"">" & vbCrLf & "            SOAP" & vbCrLf & "        </div>" & vbCrLf & "        "))
            dischargePrepared = Me.__BuildControlhidDischargePrepared()
            __parser.AddParsedSubObject(dischargePrepared)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "        "))
            pharmacyCode = Me.__BuildControlhidPharmacyCode()
            __parser.AddParsedSubObject(pharmacyCode)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "          "))
            changed = Me.__BuildControlhdnChanged()
            __parser.AddParsedSubObject(changed)
            ' Opens the main and contents containers that hold all six panels.
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "        <div id=""DivMain_container"">" & vbCrLf & "            <div class=""contents_container"" id=""contents_container"">" & vbCrLf & vbCrLf & "                "))
            panel1 = Me.__BuildControlupdatepanel1()
            __parser.AddParsedSubObject(panel1)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & "                "))
            panel2 = Me.__BuildControlupdatepanel2()
            __parser.AddParsedSubObject(panel2)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                "))
            panel3 = Me.__BuildControlupdatepanel3()
            __parser.AddParsedSubObject(panel3)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & "                "))
            panel4 = Me.__BuildControlupdatepanel4()
            __parser.AddParsedSubObject(panel4)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & "                "))
            panel5 = Me.__BuildControlupdatepanel5()
            __parser.AddParsedSubObject(panel5)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & "                "))
            panel6 = Me.__BuildControlupdatepanel6()
            __parser.AddParsedSubObject(panel6)
            ' This slice sits between the last panel and the Save button. The button is outside
            ' every UpdatePanel, so its click posts the whole page unless server code registers it
            ' for asynchronous postback.
            __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(32599, 522, True))
            saveButton = Me.__BuildControlbtSave()
            __parser.AddParsedSubObject(saveButton)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "            "))
            medicationDataButton = Me.__BuildControlbtnMedicationData()
            __parser.AddParsedSubObject(medicationDataButton)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "            "))
            ernSlno = Me.__BuildControlhidERNSLno()
            __parser.AddParsedSubObject(ernSlno)
            ' Closing markup for the form body, after the last hidden field.
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "        </div>" & vbCrLf & "    "))
            Return __ctrl
        End Function

        <DebuggerNonUserCode>
        Private Sub __BuildControlTree(__ctrl As emr_erforms_aspx)
            ' With event validation off, posted values and postback events are not checked against
            ' what the page rendered, so values that script creates or changes are accepted on
            ' postback.
            __ctrl.EnableEventValidation = False
            ' Runs before any control is created, so any culture that InitializeCulture sets is
            ' already in place while the tree is built.
            Me.InitializeCulture()
            Dim head As HtmlHead
            Dim form As HtmlForm
            Dim __parser As IParserAccessor = __ctrl
            ' The DOCTYPE and the opening html element are a plain literal. The head and the form
            ' are the only server controls at this level.
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & "<!DOCTYPE html>" & vbCrLf & vbCrLf & "<html xmlns=""http://www.w3.org/1999/xhtml"">" & vbCrLf))
            head = Me.__BuildControl__control2()
            __parser.AddParsedSubObject(head)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "<body>" & vbCrLf & "    "))
            form = Me.__BuildControlform1()
            __parser.AddParsedSubObject(form)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "</body>" & vbCrLf & "</html>" & vbCrLf))
        End Sub

        <DebuggerNonUserCode>
        Protected Overrides Sub FrameworkInitialize()
            MyBase.FrameworkInitialize()
            Me.SetStringResourcePointer(__stringResource, 0)
            Me.__BuildControlTree(Me)
            Me.AddWrappedFileDependencies(__fileDependencies)
            ' ValidateInput turns on request validation for form, query string and cookie values.
            ' The check runs when a collection is first read, so the Request(...) reads in
            ' __Render__control2 can throw HttpRequestValidationException for input that looks
            ' like markup.
            Me.Request.ValidateInput()
        End Sub

        <DebuggerNonUserCode>
        Public Overrides Function GetTypeHashCode() As Integer
            Return 1947493153
        End Function

        <DebuggerNonUserCode>
        Public Overrides Sub ProcessRequest(context As HttpContext)
            MyBase.ProcessRequest(context)
        End Sub

    End Class

End Namespace
