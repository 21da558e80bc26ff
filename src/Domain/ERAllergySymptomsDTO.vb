Namespace Cylaza.Mediware.CAS.Domain

    ''' <summary>
    ''' One vitals row: the measure (TEMPERATURE, SPO2, ...), the triage value and the doctor's value,
    ''' as typed; a blank value is stored as null.
    ''' </summary>
    Public Class ERAllergySymptomsDTO
        Public Property ERDescription As String
        Public Property Triage As String
        Public Property byDoctor As String
    End Class

End Namespace
