Imports System.Web
Imports System.Web.UI
Imports System.Data.OleDb
Imports System.Reflection
Imports System.Data
Imports System.Data.SqlClient
Imports Cylaza.Mediware.CAS.Domain
Imports Cylaza.Mediware.CAS.Core

''' <summary>
''' Code-behind for an emergency-room doctor's notes page. It loads the saved record for the visit,
''' patient and doctor named in the query string into the page's controls. The Save button posts
''' those controls back to be stored.
''' </summary>
Public Class EMR_ERDoctorsNotes
    Inherits System.Web.UI.Page
    ''' <summary>
    ''' Shared helper used by Save for date conversion and error logging; LoadERData creates its own
    ''' local GenFunction instead.
    ''' </summary>
    Dim _genFun As New GenFunction
    ''' <summary>
    ''' Save declares a local variable with this same name, so the OpConsultDto that Save sends
    ''' never comes from this field.
    ''' </summary>
    Dim _OpConsultDto As New OpConsultDto
    Dim _OpConsultBLL As New OpConsultBLL
    Dim _objCaredeskBLL As New CareDeskBLL
    Dim docName As String
    Dim _flag As Integer = 0
    Dim _INFflag As Integer = 0

    ''' <summary>
    ''' On the first request the controls are filled from the database; on every postback, including
    ''' a Save click, the hidden field is set to "1" before any control event runs.
    ''' </summary>
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Because loading happens only on the first request, a postback keeps the values the user
        ' typed, and Save reads those rather than freshly loaded data.
        If Not IsPostBack Then
            LoadERData()
        Else
            hdnChanged.Value = "1"
        End If
    End Sub
    ''' <summary>
    ''' Registers a block of client script with ScriptManager so it also works during partial
    ''' postbacks; the final True asks ScriptManager to wrap the text in script tags.
    ''' </summary>
    Private Sub RunScript(ByVal Script As String)
        ' ScriptManager registers only one script per type and key, so the key joins a timestamp
        ' to the second with a random number. This lets two scripts registered in the same request
        ' both be emitted.
        ScriptManager.RegisterClientScriptBlock(Me, Me.GetType, DateTime.Now.ToString("yyyyMMddHHmmss") & Rnd(1500), Script, True)
    End Sub
    ''' <summary>
    ''' Reads the stored notes for the visit and copies them into the page's fields, including the
    ''' triage and doctor vital-sign pairs when the patient is marked allergic.
    ''' </summary>
    Private Sub LoadERData()
        Dim dt As New Data.DataTable
        Dim dtAllergyData As New Data.DataTable
        Dim objERDataBLL As New ERDataBLL
        Dim objGenFun As New GenFunction
        Try
            ' Visit number, patient number and doctor code come straight from the query string;
            ' the trailing 0 is passed through to GetERData unchanged.
            dt = objERDataBLL.GetERData(Request("VISITNO"), Request("Pt_No"), Request("DoCode"), 0)
            ' If nothing comes back, or the table has no rows, no control is touched and neither
            ' toggletextboxes call is made, so the page shows its markup defaults.
            If Not dt Is Nothing Then
                If dt.Rows.Count > 0 Then
                    ' Only the first row is used; any further rows returned for the same keys are
                    ' ignored.
                    Dim dr As DataRow = dt.Rows(0)
                    ' Each text field is assigned only when its column is not null. A null column
                    ' leaves the control's current value in place, which after a save is the value
                    ' the user just posted.
                    If Not IsDBNull(dr("ERC_COMPLAINT")) Then
                        txtComplaint.Value = dr("ERC_COMPLAINT").ToString
                    End If
                    If Not IsDBNull(dr("ERC_PRESILLINGNESS")) Then
                        txtPresent.Value = dr("ERC_PRESILLINGNESS").ToString
                    End If

                    If Not IsDBNull(dr("ERC_PASTHISTORY")) Then
                        txtHistory.Value = dr("ERC_PASTHISTORY").ToString
                    End If

                    ' AndAlso stops at the null test, so a DBNull flag is never compared with "Y".
                    ' Anything other than exactly "Y" takes the Else branch.
                    If Not IsDBNull(dr("ERC_ALLERGIC")) AndAlso dr("ERC_ALLERGIC") = "Y" Then
                        chkAllergic.Checked = True
                        ' The symptom rows are fetched by the record's serial number ERN_ERSLNO,
                        ' so that column must hold a value CInt can convert or the whole load
                        ' falls into the Catch.
                        dtAllergyData = objERDataBLL.GetERAllergyData(CInt(dr("ERN_ERSLNO")))
                        If Not dtAllergyData Is Nothing Then
                            If dtAllergyData.Rows.Count > 0 Then
                                ' Each row describes one vital sign. Its ERC_DESC text picks which
                                ' pair of boxes to fill: the triage value on the left and the
                                ' doctor's value on the right. Rows whose description matches no
                                ' Case are skipped.
                                For Each drAllergySymps As DataRow In dtAllergyData.Rows
                                    If Not IsDBNull(drAllergySymps("ERC_DESC")) Then
                                        ' These description strings must match, character for
                                        ' character, the ERDescription values Save writes.
                                        ' Otherwise a saved reading is stored but never shown
                                        ' again.
                                        Select Case drAllergySymps("ERC_DESC")
                                            Case "TEMPERATURE"
                                                If Not IsDBNull(drAllergySymps("ERN_TRIAGE")) Then
                                                    ' Temperature is the only reading copied with CStr
                                                    ' alone, so its stored text comes back exactly as
                                                    ' saved.
                                                    txtTemperature.Value = CStr(drAllergySymps("ERN_TRIAGE"))
                                                Else
                                                    txtTemperature.Value = String.Empty
                                                End If

                                                If Not IsDBNull(drAllergySymps("ERN_BYDOCTOR")) Then
                                                    txtDocTemperature.Value = CStr(drAllergySymps("ERN_BYDOCTOR"))
                                                Else
                                                    txtDocTemperature.Value = ""
                                                End If

                                            Case "RESPIRATORY RATE"
                                                If Not IsDBNull(drAllergySymps("ERN_TRIAGE")) Then
                                                    ' Every other reading passes through Val first,
                                                    ' which keeps only the leading number. For example,
                                                    ' "72 bpm" shows as "72", and a value with no
                                                    ' leading digits shows as "0".
                                                    txtRespRate.Value = CStr(Val(drAllergySymps("ERN_TRIAGE")))
                                                Else
                                                    txtRespRate.Value = String.Empty
                                                End If

                                                If Not IsDBNull(drAllergySymps("ERN_BYDOCTOR")) Then
                                                    txtDocRespRate.Value = CStr(Val(drAllergySymps("ERN_BYDOCTOR")))
                                                Else
                                                    txtDocRespRate.Value = ""
                                                End If

                                            Case "SPO2"
                                                If Not IsDBNull(drAllergySymps("ERN_TRIAGE")) Then
                                                    txtSPO2.Value = CStr(Val(drAllergySymps("ERN_TRIAGE")))
                                                Else
                                                    txtSPO2.Value = String.Empty
                                                End If

                                                If Not IsDBNull(drAllergySymps("ERN_BYDOCTOR")) Then
                                                    txtDocSPO2.Value = CStr(Val(drAllergySymps("ERN_BYDOCTOR")))
                                                Else
                                                    txtDocSPO2.Value = ""
                                                End If

                                            Case "HEART RATE"
                                                If Not IsDBNull(drAllergySymps("ERN_TRIAGE")) Then
                                                    txtHeartRate.Value = CStr(Val(drAllergySymps("ERN_TRIAGE")))
                                                Else
                                                    txtHeartRate.Value = String.Empty
                                                End If

                                                If Not IsDBNull(drAllergySymps("ERN_BYDOCTOR")) Then
                                                    txtDocHeartRate.Value = CStr(Val(drAllergySymps("ERN_BYDOCTOR")))
                                                Else
                                                    txtDocHeartRate.Value = ""
                                                End If

                                            Case "BLOOD PRESSURE"
                                                If Not IsDBNull(drAllergySymps("ERN_TRIAGE")) Then
                                                    txtBP.Value = CStr(Val(drAllergySymps("ERN_TRIAGE")))
                                                Else
                                                    txtBP.Value = String.Empty
                                                End If

                                                If Not IsDBNull(drAllergySymps("ERN_BYDOCTOR")) Then
                                                    txtDocBP.Value = CStr(Val(drAllergySymps("ERN_BYDOCTOR")))
                                                Else
                                                    txtDocBP.Value = ""
                                                End If

                                            Case "GRBS"
                                                If Not IsDBNull(drAllergySymps("ERN_TRIAGE")) Then
                                                    txtGRBS.Value = CStr(Val(drAllergySymps("ERN_TRIAGE")))
                                                Else
                                                    txtGRBS.Value = String.Empty
                                                End If

                                                If Not IsDBNull(drAllergySymps("ERN_BYDOCTOR")) Then
                                                    txtDocGRBS.Value = CStr(Val(drAllergySymps("ERN_BYDOCTOR")))
                                                Else
                                                    txtDocGRBS.Value = ""
                                                End If

                                            Case "PAIN SCORE"
                                                If Not IsDBNull(drAllergySymps("ERN_TRIAGE")) Then
                                                    txtPainScore.Value = CStr(Val(drAllergySymps("ERN_TRIAGE")))
                                                Else
                                                    txtPainScore.Value = String.Empty
                                                End If

                                                If Not IsDBNull(drAllergySymps("ERN_BYDOCTOR")) Then
                                                    txtDocPainScore.Value = CStr(Val(drAllergySymps("ERN_BYDOCTOR")))
                                                Else
                                                    txtDocPainScore.Value = ""
                                                End If

                                            Case "WEIGHT"
                                                If Not IsDBNull(drAllergySymps("ERN_TRIAGE")) Then
                                                    txtWeight.Value = CStr(Val(drAllergySymps("ERN_TRIAGE")))
                                                Else
                                                    txtWeight.Value = String.Empty
                                                End If

                                                If Not IsDBNull(drAllergySymps("ERN_BYDOCTOR")) Then
                                                    txtDocWeight.Value = CStr(Val(drAllergySymps("ERN_BYDOCTOR")))
                                                Else
                                                    txtDocWeight.Value = ""
                                                End If
                                        End Select
                                    End If
                                Next
                            End If
                        End If
                        ' The client-side toggletextboxes function receives 1 when the patient is
                        ' allergic and 0 otherwise. This runs on every successful load that finds
                        ' a row, including the reload after a save.
                        objGenFun.RunScript(Me, "toggletextboxes(1);", True)
                    Else
                        chkAllergic.Checked = False
                        ' The symptom boxes are not cleared here; they keep whatever values they
                        ' already hold.
                        objGenFun.RunScript(Me, "toggletextboxes(0);", True)
                    End If

                    If Not IsDBNull(dr("ERC_SYSTEICEXAM")) Then
                        txtSystemic.Value = dr("ERC_SYSTEICEXAM").ToString
                    End If

                    If Not IsDBNull(dr("ERC_LOCALEXAM")) Then
                        txtLocal.Value = dr("ERC_LOCALEXAM").ToString
                    End If

                    If Not IsDBNull(dr("ERC_IMPRESSION")) Then
                        txtImpression.Value = dr("ERC_IMPRESSION").ToString
                    End If

                    If Not IsDBNull(dr("ERC_TREATMENT")) Then
                        txtTreatment.Value = dr("ERC_TREATMENT").ToString
                    End If

                    If Not IsDBNull(dr("ERC_PLAN")) Then
                        txtPlan.Value = dr("ERC_PLAN").ToString
                    End If

                    If Not IsDBNull(dr("ERC_CONSULTATION")) Then
                        txtConsultations.Value = dr("ERC_CONSULTATION").ToString
                    End If

                    If Not IsDBNull(dr("ERC_CNSLTREASON")) Then
                        txtReason.Value = dr("ERC_CNSLTREASON").ToString
                    End If

                    If Not IsDBNull(dr("ERC_PROGRESSNOTES")) Then
                        txtProgressNotes.Value = dr("ERC_PROGRESSNOTES").ToString
                    End If

                    If Not IsDBNull(dr("ERC_DOCCONSULTN")) Then
                        txtDocConsultation.Value = dr("ERC_DOCCONSULTN").ToString
                    End If

                    If Not IsDBNull(dr("ERC_CONSLTNNOTES")) Then
                        txtConsultnNotes.Value = dr("ERC_CONSLTNNOTES").ToString
                    End If
                End If
            End If
        Catch ex As Exception
            ' Any failure during loading is only logged, with the method name, message and raw
            ' URL. The page still renders, with whichever fields were filled before the error.
            objGenFun.AddToLogFile("Method : " & _
                                                System.Reflection.MethodBase.GetCurrentMethod().Name & _
                                                " , Exception: " & ex.Message() & _
                                                " Exception Path : " & HttpContext.Current.Request.RawUrl() _
                                                , ex, "", "")
        End Try
    End Sub
    ''' <summary>
    ''' Gathers every field into an ERSOAPDTO plus an OpConsultDto describing the visit, hands both
    ''' to ERDataBLL.Save, and reports the outcome through a client-side ShowError call.
    ''' </summary>
    Private Sub Save()
        Dim _ERSOAPDTO As New ERSOAPDTO
        Dim _ERDataBLL As New ERDataBLL
        ' This local OpConsultDto shadows the page-level field of the same name, so only this
        ' fresh instance reaches the save.
        Dim _OpConsultDto As OpConsultDto
        Dim _ERAllergySymptomsDTO As ERAllergySymptomsDTO
        _OpConsultDto = New OpConsultDto

        Try
            With _ERSOAPDTO
                ' The key is spelt differently from the other methods, but query-string lookups in
                ' ASP.NET ignore case, so "visitno" and "VISITNO" read the same value.
                .VisitSlno = Request("visitno")
                .PtNo = Request("Pt_No")
                .DoCode = Request("Docode")
                .Complaint = txtComplaint.Value
                .PresentIll = txtPresent.Value
                .PastHistory = txtHistory.Value

                ' The flag is stored as "Y" or "N", the same values LoadERData tests when deciding
                ' whether to fetch symptom rows.
                If chkAllergic.Checked Then
                    .IsAllergic = "Y"
                Else
                    .IsAllergic = "N"
                End If

                .Systemic = txtSystemic.Value
                .LocalExm = txtLocal.Value
                .Impression = txtImpression.Value
                .Treatment = txtTreatment.Value
                .plan = txtPlan.Value
                .Consultation = txtConsultations.Value
                .Reason = txtReason.Value
                .ProgressNotes = txtProgressNotes.Value
                .DocConsultation = txtDocConsultation.Value
                .ConsultationNotes = txtConsultnNotes.Value

                ' All eight vital-sign entries are always added, in a fixed order, whether or not
                ' the allergic box is checked. Empty boxes are sent as empty strings.
                _ERAllergySymptomsDTO = New ERAllergySymptomsDTO
                _ERAllergySymptomsDTO.ERDescription = "TEMPERATURE"
                ' Trim removes surrounding spaces before storage. Because the value is not
                ' converted here, any text the user typed is passed on as entered.
                _ERAllergySymptomsDTO.Triage = txtTemperature.Value.Trim
                _ERAllergySymptomsDTO.byDoctor = txtDocTemperature.Value.Trim

                .lstAllergySymptoms.Add(_ERAllergySymptomsDTO)

                _ERAllergySymptomsDTO = New ERAllergySymptomsDTO
                _ERAllergySymptomsDTO.ERDescription = "RESPIRATORY RATE"
                _ERAllergySymptomsDTO.Triage = txtRespRate.Value.Trim
                _ERAllergySymptomsDTO.byDoctor = txtDocRespRate.Value.Trim

                .lstAllergySymptoms.Add(_ERAllergySymptomsDTO)

                _ERAllergySymptomsDTO = New ERAllergySymptomsDTO
                _ERAllergySymptomsDTO.ERDescription = "SPO2"
                _ERAllergySymptomsDTO.Triage = txtSPO2.Value.Trim
                _ERAllergySymptomsDTO.byDoctor = txtDocSPO2.Value.Trim

                .lstAllergySymptoms.Add(_ERAllergySymptomsDTO)

                _ERAllergySymptomsDTO = New ERAllergySymptomsDTO
                _ERAllergySymptomsDTO.ERDescription = "HEART RATE"
                _ERAllergySymptomsDTO.Triage = txtHeartRate.Value.Trim
                _ERAllergySymptomsDTO.byDoctor = txtDocHeartRate.Value.Trim

                .lstAllergySymptoms.Add(_ERAllergySymptomsDTO)

                _ERAllergySymptomsDTO = New ERAllergySymptomsDTO
                _ERAllergySymptomsDTO.ERDescription = "BLOOD PRESSURE"
                _ERAllergySymptomsDTO.Triage = txtBP.Value.Trim
                _ERAllergySymptomsDTO.byDoctor = txtDocBP.Value.Trim

                .lstAllergySymptoms.Add(_ERAllergySymptomsDTO)

                _ERAllergySymptomsDTO = New ERAllergySymptomsDTO
                _ERAllergySymptomsDTO.ERDescription = "GRBS"
                _ERAllergySymptomsDTO.Triage = txtGRBS.Value.Trim
                _ERAllergySymptomsDTO.byDoctor = txtDocGRBS.Value.Trim

                .lstAllergySymptoms.Add(_ERAllergySymptomsDTO)

                _ERAllergySymptomsDTO = New ERAllergySymptomsDTO
                _ERAllergySymptomsDTO.ERDescription = "PAIN SCORE"
                _ERAllergySymptomsDTO.Triage = txtPainScore.Value.Trim
                _ERAllergySymptomsDTO.byDoctor = txtDocPainScore.Value.Trim

                .lstAllergySymptoms.Add(_ERAllergySymptomsDTO)

                _ERAllergySymptomsDTO = New ERAllergySymptomsDTO
                _ERAllergySymptomsDTO.ERDescription = "WEIGHT"
                _ERAllergySymptomsDTO.Triage = txtWeight.Value.Trim
                _ERAllergySymptomsDTO.byDoctor = txtDocWeight.Value.Trim

                .lstAllergySymptoms.Add(_ERAllergySymptomsDTO)

            End With

            ' The visit details are filled separately from the notes DTO, using the same
            ' query-string keys LoadERData uses.
            _OpConsultDto.VisitSlNo = Request("VisitNo")
            ' The conversion is attempted only for a non-empty VisitDate, so a missing date leaves
            ' the DTO's VisitDate at its default. ConvertToDate is given the expected
            ' day/month/year pattern.
            If Request("VisitDate") <> "" Then
                _genFun.ConvertToDate(Request("VisitDate"), _OpConsultDto.VisitDate, "dd/MM/yyyy")
            End If
            _OpConsultDto.PatientNo = Request("Pt_No")
            _OpConsultDto.DoctorCode = Request("DoCode")

            ' The CallFrom query value is forwarded unchanged alongside both DTOs. The boolean
            ' result decides which message the user sees.
            If _ERDataBLL.Save(_ERSOAPDTO, _OpConsultDto, Request("CallFrom")) Then
                ' The success message is registered before the reload, so it stays queued for the
                ' same response even if LoadERData later fails and logs an error.
                Me.RunScript("ShowError('Info','Data Saved');")
                ' Reloading replaces the posted values with what was stored, so Val-shortened
                ' readings and non-null columns appear as the database now holds them.
                LoadERData()
            Else
                ' A False result and an exception produce the same client message; only the
                ' exception path also writes to the log.
                Me.RunScript("ShowError('Info','Failed to save.');")
            End If

        Catch ex As Exception
            Me.RunScript("ShowError('Info','Failed to save.');")
            _genFun.AddToLogFile("Method : " & _
                                               System.Reflection.MethodBase.GetCurrentMethod().Name & _
                                               " , Exception: " & ex.Message() & _
                                               " Exception Path : " & HttpContext.Current.Request.RawUrl() _
                                               , ex, "", "")
        End Try
    End Sub

    ''' <summary>
    ''' Runs after Page_Load on the postback, so the hidden change flag has already been set and the
    ''' controls still hold the posted values that Save reads.
    ''' </summary>
    Protected Sub btSave_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btSave.Click
        Save()
    End Sub
End Class
