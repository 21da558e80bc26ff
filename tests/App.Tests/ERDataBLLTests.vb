''' <summary>
''' ERDataBLL against the PostgreSQL that test.sh starts.
''' </summary>
Public Class ERDataBLLTests

    ''' <summary>
    ''' xUnit builds a fresh instance for each test, so each test gets its own ERDataBLL.
    ''' </summary>
    Private ReadOnly _bll As New ERDataBLL

    ''' <summary>
    ''' Renders each vitals row as "MEASURE=triage/doctor", writing null for DBNull. A blank triage
    ''' and a doctor's 70 give "WEIGHT=null/70". The list is sorted because the query sets no order.
    ''' </summary>
    Private Function Vitals(erSlNo As Integer) As List(Of String)
        Return _bll.GetERAllergyData(erSlNo).Rows.Cast(Of DataRow)().
            Select(Function(r) $"{r("ERC_DESC")}={If(IsDBNull(r("ERN_TRIAGE")), "null", r("ERN_TRIAGE"))}/{If(IsDBNull(r("ERN_BYDOCTOR")), "null", r("ERN_BYDOCTOR"))}").
            OrderBy(Function(s) s).ToList()
    End Function

    ''' <summary>
    ''' Reads op_consult directly rather than through ERDataBLL, to check what Save wrote there.
    ''' Each row renders as "yyyy-MM-dd caller".
    ''' </summary>
    Private Shared Function ConsultRows(visit As String) As List(Of String)
        Using con As New NpgsqlConnection(ConfigurationManager.ConnectionStrings("ERNotes").ConnectionString),
              cmd As New NpgsqlCommand("SELECT opd_visitdate, opc_callfrom FROM op_consult WHERE opc_visitno = @visitno", con)
            cmd.Parameters.AddWithValue("visitno", visit)
            con.Open()
            Dim rows As New List(Of String)
            Using reader As NpgsqlDataReader = cmd.ExecuteReader()
                While reader.Read()
                    rows.Add($"{reader.GetDateTime(0):yyyy-MM-dd} {reader(1)}")
                End While
            End Using
            Return rows
        End Using
    End Function

    ''' <summary>Saves the notes of a new visit (called from ER) and gives the serial of their record.</summary>
    Private Function SaveFirst(soap As ERSOAPDTO) As Integer
        Assert.True(_bll.Save(soap, Consult(soap.VisitSlno), "ER"))
        ' Serial 0 matches any serial, so this finds the one record for P1 and D1, the patient and
        ' doctor every helper uses.
        Return CInt(_bll.GetERData(soap.VisitSlno, "P1", "D1", 0).Rows(0)("ERN_ERSLNO"))
    End Function

    <Fact>
    Public Sub SecondSaveUpdatesTheRecordAndReplacesItsVitals()
        Dim visit As String = NewVisit()
        Dim first As Integer = SaveFirst(Notes(visit, "cough", "Y", {"TEMPERATURE", "39", "38.5"}, {"SPO2", "95", "96"}))

        ' The second save calls from "OP", and ConsultRows must then show "OP" in place of "ER".
        Assert.True(_bll.Save(Notes(visit, "cough and fever", "Y", {"WEIGHT", " ", "70"}), Consult(visit), "OP"))

        Dim rows As DataTable = _bll.GetERData(visit, "P1", "D1", 0)
        Assert.Equal(1, rows.Rows.Count)
        Assert.Equal(first, CInt(rows.Rows(0)("ERN_ERSLNO")))
        Assert.Equal("cough and fever", rows.Rows(0)("ERC_COMPLAINT"))
        Assert.Equal({"WEIGHT=null/70"}, Vitals(first))
        Assert.Equal({"2026-12-15 OP"}, ConsultRows(visit))
    End Sub

    <Fact>
    Public Sub SaveWithAVitalThatIsNotANumberWritesNothing()
        Dim visit As String = NewVisit()
        Dim erSlNo As Integer = SaveFirst(Notes(visit, "headache", "Y", {"PAIN SCORE", "6", ""}))

        ' "severe" fails only after the upsert and delete have run in the transaction. The
        ' assertions below show that the first save's complaint, vitals and consultation survive.
        Assert.False(_bll.Save(Notes(visit, "migraine", "Y", {"PAIN SCORE", "8", "severe"}), Consult(visit), "OP"))

        Assert.Equal("headache", _bll.GetERData(visit, "P1", "D1", 0).Rows(0)("ERC_COMPLAINT"))
        Assert.Equal({"PAIN SCORE=6/null"}, Vitals(erSlNo))
        Assert.Equal({"2026-12-15 ER"}, ConsultRows(visit))
    End Sub

    <Fact>
    Public Sub GetERDataFindsOnlyTheRecordAskedFor()
        Dim visit As String = NewVisit()
        Dim erSlNo As Integer = SaveFirst(Notes(visit, "rash", "N"))

        ' A new visit and another doctor match nothing. The record's own serial finds it; the next
        ' serial does not.
        Assert.Equal(0, _bll.GetERData(NewVisit(), "P1", "D1", 0).Rows.Count)
        Assert.Equal(0, _bll.GetERData(visit, "P1", "D2", 0).Rows.Count)
        Assert.Equal(1, _bll.GetERData(visit, "P1", "D1", erSlNo).Rows.Count)
        Assert.Equal(0, _bll.GetERData(visit, "P1", "D1", erSlNo + 1).Rows.Count)
    End Sub

End Class
