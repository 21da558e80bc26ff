''' <summary>
''' Notes for a visit of the tests' own, so that each test starts from no record.
''' </summary>
Module TestData

    Public Function NewVisit() As String
        Return "T" & Guid.NewGuid().ToString("N").Substring(0, 20)
    End Function

    ''' <summary>Notes of the visit for patient P1 and doctor D1; vitals as (measure, triage, by doctor).</summary>
    Public Function Notes(visit As String, complaint As String, allergic As String, ParamArray vitals As String()()) As ERSOAPDTO
        Dim soap As New ERSOAPDTO With {.VisitSlno = visit, .PtNo = "P1", .DoCode = "D1", .Complaint = complaint,
                                        .IsAllergic = allergic, .Impression = "impression of " & complaint}
        For Each vital As String() In vitals
            soap.lstAllergySymptoms.Add(New ERAllergySymptomsDTO With {.ERDescription = vital(0), .Triage = vital(1), .byDoctor = vital(2)})
        Next
        Return soap
    End Function

    Public Function Consult(visit As String) As OpConsultDto
        Return New OpConsultDto With {.VisitSlNo = visit, .VisitDate = #12/15/2026#, .PatientNo = "P1", .DoctorCode = "D1"}
    End Function

End Module
