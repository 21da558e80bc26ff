Namespace Cylaza.Mediware.CAS.Core

    ''' <summary>
    ''' Reads and writes the ER doctor's notes in PostgreSQL (the tables of schema.sql), through the
    ''' ERNotes connection string.
    ''' </summary>
    Public Class ERDataBLL

        ''' <summary>
        ''' The logger that Save's catch writes to; nothing else in the class uses it.
        ''' </summary>
        Private ReadOnly _genFun As New GenFunction

        ''' <summary>
        ''' The notes record of the visit, patient and doctor; with an erSlNo other than 0, only the
        ''' record with that serial. No record gives no rows.
        ''' </summary>
        Public Function GetERData(visitNo As String, ptNo As String, doCode As String, erSlNo As Integer) As DataTable
            ' Each call opens its own connection, and the Using closes it once the table is
            ' filled, so no connection stays open between calls.
            Using con As NpgsqlConnection = OpenConnection()
                ' The (@erslno = 0 OR ern_erslno = @erslno) test makes 0 match any serial: with 0
                ' the visit, patient and doctor alone decide, and with 5 only serial 5 can match.
                ' The column names are unquoted, so PostgreSQL returns them in lower case. The
                ' tests read ERN_ERSLNO anyway, and a DataTable finds a column by name whatever
                ' its case.
                Dim cmd As New NpgsqlCommand("SELECT * FROM er_doctors_notes WHERE erc_visitno = @visitno AND erc_ptno = @ptno" &
                                             " AND erc_docode = @docode AND (@erslno = 0 OR ern_erslno = @erslno)", con)
                AddParameter(cmd, "visitno", visitNo)
                AddParameter(cmd, "ptno", ptNo)
                AddParameter(cmd, "docode", doCode)
                AddParameter(cmd, "erslno", erSlNo)
                Return Fill(cmd)
            End Using
        End Function

        ''' <summary>
        ''' The vitals rows of a notes record: ERC_DESC, ERN_TRIAGE, ERN_BYDOCTOR.
        ''' </summary>
        Public Function GetERAllergyData(erSlNo As Integer) As DataTable
            Using con As NpgsqlConnection = OpenConnection()
                ' Only the serial selects the rows, so this returns what Save last wrote for that
                ' record. The query sets no order, so callers that compare lists sort them first.
                Dim cmd As New NpgsqlCommand("SELECT erc_desc, ern_triage, ern_bydoctor FROM er_vitals WHERE ern_erslno = @erslno", con)
                AddParameter(cmd, "erslno", erSlNo)
                Return Fill(cmd)
            End Using
        End Function

        ''' <summary>
        ''' Writes, in one transaction, the notes record of the visit, patient and doctor, its vitals
        ''' (replaced by the DTO's list) and the consultation. True when committed; False, with
        ''' nothing written and the failure logged, when anything fails.
        ''' </summary>
        Public Function Save(soap As ERSOAPDTO, opConsult As OpConsultDto, callFrom As String) As Boolean
            ' Any failure, from opening the connection to the commit, ends in the catch, so
            ' callers only ever see True or False.
            Try
                ' If an exception leaves this block before Commit, the transaction is disposed
                ' uncommitted and the connection closes. The upsert and delete below then leave no
                ' trace.
                Using con As NpgsqlConnection = OpenConnection(), tran As NpgsqlTransaction = con.BeginTransaction()
                    ' Upsert keyed on visit, patient and doctor. A first save inserts a row; a
                    ' later save with the same three keys overwrites every text column but keeps
                    ' the row and its ern_erslno. RETURNING gives that serial in both cases. ON
                    ' CONFLICT with this column list needs a unique constraint on those three
                    ' columns.
                    Dim notes As New NpgsqlCommand(
                        "INSERT INTO er_doctors_notes (erc_visitno, erc_ptno, erc_docode, erc_complaint, erc_presillingness," &
                        " erc_pasthistory, erc_allergic, erc_systeicexam, erc_localexam, erc_impression, erc_treatment, erc_plan," &
                        " erc_consultation, erc_cnsltreason, erc_progressnotes, erc_docconsultn, erc_consltnnotes)" &
                        " VALUES (@visitno, @ptno, @docode, @complaint, @presillingness, @pasthistory, @allergic, @systeicexam," &
                        " @localexam, @impression, @treatment, @plan, @consultation, @cnsltreason, @progressnotes, @docconsultn," &
                        " @consltnnotes)" &
                        " ON CONFLICT (erc_visitno, erc_ptno, erc_docode) DO UPDATE SET erc_complaint = EXCLUDED.erc_complaint," &
                        " erc_presillingness = EXCLUDED.erc_presillingness, erc_pasthistory = EXCLUDED.erc_pasthistory," &
                        " erc_allergic = EXCLUDED.erc_allergic, erc_systeicexam = EXCLUDED.erc_systeicexam," &
                        " erc_localexam = EXCLUDED.erc_localexam, erc_impression = EXCLUDED.erc_impression," &
                        " erc_treatment = EXCLUDED.erc_treatment, erc_plan = EXCLUDED.erc_plan," &
                        " erc_consultation = EXCLUDED.erc_consultation, erc_cnsltreason = EXCLUDED.erc_cnsltreason," &
                        " erc_progressnotes = EXCLUDED.erc_progressnotes, erc_docconsultn = EXCLUDED.erc_docconsultn," &
                        " erc_consltnnotes = EXCLUDED.erc_consltnnotes" &
                        " RETURNING ern_erslno", con, tran)
                    ' DTO properties left as Nothing go in as null. On an update, a field the
                    ' caller did not set therefore clears the stored column.
                    With soap
                        AddParameter(notes, "visitno", .VisitSlno)
                        AddParameter(notes, "ptno", .PtNo)
                        AddParameter(notes, "docode", .DoCode)
                        AddParameter(notes, "complaint", .Complaint)
                        AddParameter(notes, "presillingness", .PresentIll)
                        AddParameter(notes, "pasthistory", .PastHistory)
                        AddParameter(notes, "allergic", .IsAllergic)
                        AddParameter(notes, "systeicexam", .Systemic)
                        AddParameter(notes, "localexam", .LocalExm)
                        AddParameter(notes, "impression", .Impression)
                        AddParameter(notes, "treatment", .Treatment)
                        AddParameter(notes, "plan", .plan)
                        AddParameter(notes, "consultation", .Consultation)
                        AddParameter(notes, "cnsltreason", .Reason)
                        AddParameter(notes, "progressnotes", .ProgressNotes)
                        AddParameter(notes, "docconsultn", .DocConsultation)
                        AddParameter(notes, "consltnnotes", .ConsultationNotes)
                    End With
                    ' The serial of the inserted or updated row. The tests save a visit twice and
                    ' get the same number both times.
                    Dim erSlNo As Integer = CInt(notes.ExecuteScalar())

                    ' Vitals are replaced, not merged: every row of the serial is deleted, then
                    ' the DTO's list is inserted. Saving TEMPERATURE and SPO2, then WEIGHT alone,
                    ' leaves only WEIGHT. An empty list leaves the record with no vitals.
                    Dim clear As New NpgsqlCommand("DELETE FROM er_vitals WHERE ern_erslno = @erslno", con, tran)
                    AddParameter(clear, "erslno", erSlNo)
                    clear.ExecuteNonQuery()
                    For Each vital As ERAllergySymptomsDTO In soap.lstAllergySymptoms
                        Dim row As New NpgsqlCommand("INSERT INTO er_vitals (ern_erslno, erc_desc, ern_triage, ern_bydoctor)" &
                                                     " VALUES (@erslno, @desc, @triage, @bydoctor)", con, tran)
                        AddParameter(row, "erslno", erSlNo)
                        AddParameter(row, "desc", vital.ERDescription)
                        ' A value such as "severe" makes ToNumber throw a FormatException here.
                        ' That happens after the upsert and delete have run in this transaction,
                        ' and since it is never committed, the previous complaint and vitals stay.
                        AddParameter(row, "triage", ToNumber(vital.Triage))
                        AddParameter(row, "bydoctor", ToNumber(vital.byDoctor))
                        row.ExecuteNonQuery()
                    Next

                    ' Keyed on visit and doctor only. A second save overwrites the date, patient
                    ' and callFrom, so the row holds the last caller: "ER" after the first save,
                    ' "OP" after the next.
                    Dim consult As New NpgsqlCommand("INSERT INTO op_consult (opc_visitno, opd_visitdate, opc_ptno, opc_docode, opc_callfrom)" &
                                                     " VALUES (@visitno, @visitdate, @ptno, @docode, @callfrom)" &
                                                     " ON CONFLICT (opc_visitno, opc_docode) DO UPDATE SET opd_visitdate = EXCLUDED.opd_visitdate," &
                                                     " opc_ptno = EXCLUDED.opc_ptno, opc_callfrom = EXCLUDED.opc_callfrom", con, tran)
                    AddParameter(consult, "visitno", opConsult.VisitSlNo)
                    AddParameter(consult, "visitdate", opConsult.VisitDate)
                    AddParameter(consult, "ptno", opConsult.PatientNo)
                    AddParameter(consult, "docode", opConsult.DoctorCode)
                    AddParameter(consult, "callfrom", callFrom)
                    consult.ExecuteNonQuery()

                    ' The commit comes last, so the notes, vitals and consultation are written
                    ' together or not at all.
                    tran.Commit()
                End Using
                Return True
            Catch ex As Exception
                ' The entry holds the message, the whole exception, the visit and the caller. Save
                ' then reports False.
                _genFun.AddToLogFile("Method : ERDataBLL.Save , Exception: " & ex.Message, ex, soap.VisitSlno, callFrom)
                Return False
            End Try
        End Function

        Private Shared Function OpenConnection() As NpgsqlConnection
            ' Reads the connection string named ERNotes from the configuration. In the two Get
            ' methods an open failure propagates; in Save the catch handles it.
            Dim con As New NpgsqlConnection(ConfigurationManager.ConnectionStrings("ERNotes").ConnectionString)
            con.Open()
            Return con
        End Function

        ''' <summary>Nothing goes to the database as null.</summary>
        Private Shared Sub AddParameter(cmd As NpgsqlCommand, name As String, value As Object)
            ' Nothing becomes DBNull. Integers and dates are never Nothing, so they pass through
            ' unchanged, and Npgsql infers each parameter's type from the value's .NET type.
            cmd.Parameters.AddWithValue(name, If(value, DBNull.Value))
        End Sub

        ''' <summary>A blank vital is null; anything else must be a number.</summary>
        Private Shared Function ToNumber(text As String) As Object
            ' Empty or whitespace-only text, such as the " " triage of a WEIGHT row, is stored as
            ' null.
            If String.IsNullOrWhiteSpace(text) Then Return DBNull.Value
            ' Under the invariant culture '.' is the decimal point, so "38.5" gives 38.5 and
            ' "severe" throws. Decimal.Parse with a provider also accepts group separators, so
            ' "38,5" gives 385.
            Return Decimal.Parse(text, CultureInfo.InvariantCulture)
        End Function

        ''' <summary>
        ''' The command's connection is already open. The adapter uses it and leaves it open, and
        ''' the caller's Using closes it.
        ''' </summary>
        Private Shared Function Fill(cmd As NpgsqlCommand) As DataTable
            Dim dt As New DataTable
            Using adapter As New NpgsqlDataAdapter(cmd)
                adapter.Fill(dt)
            End Using
            Return dt
        End Function

    End Class

End Namespace
