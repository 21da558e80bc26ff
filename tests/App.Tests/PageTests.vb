''' <summary>
''' The page as a browser has it: fetched and posted over HTTP through nginx and
''' fastcgi-mono-server4, which test.sh starts.
''' </summary>
Public Class PageTests

    ''' <summary>
    ''' Builds the page's address for patient P1. Only the doctor code is escaped, because one test
    ''' passes a code containing a quote and a backslash. Visits from NewVisit are letters and
    ''' digits only.
    ''' </summary>
    Private Shared Function Address(visit As String, Optional doCode As String = "D1") As String
        Return ConfigurationManager.AppSettings("PageUrl") & "?VisitNo=" & visit & "&Pt_No=P1&DoCode=" & Uri.EscapeDataString(doCode) &
               "&VisitDate=15/12/2026&Cmodule=ER&CallFrom=ER"
    End Function

    ''' <summary>
    ''' WebClient throws on an error status, so a server error fails the test.
    ''' </summary>
    Private Shared Function Fetch(url As String) As String
        Using client As New WebClient
            Return client.DownloadString(url)
        End Using
    End Function

    ''' <summary>Posts the page back as its Save button does: its hidden fields, then the given ones.</summary>
    Private Shared Function PostSave(url As String, page As String, fields As NameValueCollection) As String
        ' Starts from every hidden input the page rendered, HTML-decoding each value because
        ' attribute text arrives encoded.
        Dim form As New NameValueCollection
        ' Matches only inputs that write type="hidden" with double quotes.
        For Each input As Match In Regex.Matches(page, "<input [^>]*type=""hidden""[^>]*>")
            form(Attribute(input.Value, "name")) = WebUtility.HtmlDecode(Attribute(input.Value, "value"))
        Next
        form.Add(fields)
        ' The button's name and caption in the form are what mark the postback as a click of Save.
        form("btSave") = "Save[Alt+S]"
        Using client As New WebClient
            Return Encoding.UTF8.GetString(client.UploadValues(url, form))
        End Using
    End Function

    Private Shared Function Attribute(tag As String, name As String) As String
        ' When the tag lacks the attribute, the failed match's group is "", so Attribute returns
        ' an empty string.
        Return Regex.Match(tag, "\b" & name & "=""([^""]*)""").Groups(1).Value
    End Function

    ''' <summary>The value a field of the page shows: a textarea's text or an input's value.</summary>
    Private Shared Function Field(page As String, name As String) As String
        ' Encoded text holds no raw '<', so [^<]* spans a textarea's whole content.
        Dim area As Match = Regex.Match(page, "<textarea name=""" & name & """[^>]*>([^<]*)</textarea>")
        If area.Success Then Return WebUtility.HtmlDecode(area.Groups(1).Value)
        ' Expects name to be the input's first attribute. A field not found gives "", the same as
        ' an empty box.
        Return WebUtility.HtmlDecode(Attribute(Regex.Match(page, "<input name=""" & name & """[^>]*>").Value, "value"))
    End Function

    <Fact>
    Public Sub OpenShowsTheNotesAndVitalsSavedForTheVisit()
        Dim visit As String = NewVisit()
        ' Seeds the record through ERDataBLL, then fetches the page to see it shown. HEART RATE
        ' has a blank triage, so its box must come back empty.
        Assert.True(New ERDataBLL().Save(Notes(visit, "chest pain", "Y", {"TEMPERATURE", "38.2", "38"}, {"HEART RATE", "", "88"}),
                                         Consult(visit), "ER"))

        Dim page As String = Fetch(Address(visit))

        Assert.Equal("chest pain", Field(page, "txtComplaint"))
        Assert.Equal("impression of chest pain", Field(page, "txtImpression"))
        Assert.Equal("38.2", Field(page, "txtTemperature"))
        Assert.Equal("38", Field(page, "txtDocTemperature"))
        Assert.Equal("", Field(page, "txtHeartRate"))
        Assert.Equal("88", Field(page, "txtDocHeartRate"))
        Assert.Contains("checked", Regex.Match(page, "<input name=""chkAllergic""[^>]*>").Value)
        ' Allergic "Y" must render both a checked box and the call toggletextboxes(1).
        Assert.Contains("toggletextboxes(1);", page)
    End Sub

    <Fact>
    Public Sub SaveStoresThePostedNotesAndShowsThem()
        Dim visit As String = NewVisit()
        Dim url As String = Address(visit)
        Dim page As String = Fetch(url)
        ' A new visit has no record, so the page opens with empty fields.
        Assert.Equal("", Field(page, "txtComplaint"))

        Dim answer As String = PostSave(url, page, New NameValueCollection From {
            {"txtComplaint", "fall from a ladder"}, {"txtLocal", "bruised wrist"}, {"txtPlan", "x-ray"},
            {"chkAllergic", "on"}, {"txtTemperature", "37.5"}, {"txtDocSPO2", "97"}})

        ' The answer is the page after the postback. The outcome appears as a ShowError script
        ' call.
        Assert.Contains("ShowError('Info','Data Saved');", answer)
        Assert.Equal("fall from a ladder", Field(answer, "txtComplaint"))
        Assert.Equal("x-ray", Field(answer, "txtPlan"))
        Assert.Equal("37.5", Field(answer, "txtTemperature"))
        Assert.Equal("97", Field(answer, "txtDocSPO2"))
        ' Checks the stored row as well as the display: the checkbox's "on" is saved as "Y".
        Dim saved As DataTable = New ERDataBLL().GetERData(visit, "P1", "D1", 0)
        Assert.Equal("bruised wrist", saved.Rows(0)("ERC_LOCALEXAM"))
        Assert.Equal("Y", saved.Rows(0)("ERC_ALLERGIC"))
    End Sub

    <Fact>
    Public Sub SaveOfATemperatureThatIsNotANumberFails()
        Dim url As String = Address(NewVisit())

        ' "high" is not a number, so Save returns False and the page reports the failure.
        Dim answer As String = PostSave(url, Fetch(url), New NameValueCollection From {
            {"txtComplaint", "fever"}, {"chkAllergic", "on"}, {"txtTemperature", "high"}})

        Assert.Contains("ShowError('Info','Failed to save.');", answer)
        Assert.DoesNotContain("Data Saved", answer)
    End Sub

    ''' <summary>
    ''' The string resource puts the markup's text between the controls: every control and label
    ''' of ERForms.aspx stands in the page's form in the markup's order.
    ''' </summary>
    <Fact>
    Public Sub PageShowsEveryControlAndLabelOfTheMarkupInOrder()
        ' Needs ERForms.aspx copied to the test output folder.
        Dim markup As String = File.ReadAllText(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "ERForms.aspx"))
        Dim page As String = Fetch(Address(NewVisit()))
        ' Searching starts at the page's form, so text in the head cannot match.
        Dim position As Integer = page.IndexOf("<form")

        ' Tokens are the server tags (runat="server") and the text between tags, from the markup's
        ' form onward. Each must be found after the previous match, which is what checks the
        ' order.
        For Each token As Match In Regex.Matches(markup.Substring(markup.IndexOf("<form")), "<[^>]*runat=""server""[^>]*>|(?<=>)[^<]+(?=<)")
            Dim found As Match
            If token.Value.StartsWith("<") Then
                Dim id As String = Regex.Match(token.Value, "\bid=""(\w+)""", RegexOptions.IgnoreCase).Groups(1).Value
                ' A control is found by its id in single or double quotes, as it appears in a
                ' rendered name or id attribute.
                found = New Regex("[""']" & id & "[""']").Match(page, position)
            ElseIf token.Value.Trim() <> "" Then
                ' Escaping makes characters such as '(' or '[' match literally. Whitespace-only
                ' text is skipped.
                found = New Regex(Regex.Escape(token.Value.Trim())).Match(page, position)
            Else
                Continue For
            End If
            Assert.True(found.Success, "not in order: " & token.Value)
            ' The next token must be found after this match, not merely somewhere in the page.
            position = found.Index + found.Length
        Next

        ' Every token was found before the form closes.
        Assert.True(position < page.IndexOf("</form>"))
    End Sub

    <Fact>
    Public Sub HeadScriptStaysValidForAnyRequestValue()
        Dim page As String = Fetch(Address(NewVisit(), "D'1\x"))
        Dim head As String = page.Substring(0, page.IndexOf("</head>"))

        Assert.Contains("'D\u00271\\x'", head)
        Dim script As String = Path.GetTempFileName() & ".js"
        ' Joins the head's inline scripts into one file. node --check parses it without running
        ' it, and exit code 0 means the syntax is valid. Needs node on the PATH.
        File.WriteAllText(script, String.Join(vbLf, Regex.Matches(head, "<script type=""text/javascript""[^>]*>(.*?)</script>", RegexOptions.Singleline).
                                                   Cast(Of Match)().Select(Function(m) m.Groups(1).Value)))
        Using node As Process = Process.Start(New ProcessStartInfo("node", "--check " & script) With {.UseShellExecute = False})
            node.WaitForExit()
            Assert.Equal(0, node.ExitCode)
        End Using
    End Sub

End Class
