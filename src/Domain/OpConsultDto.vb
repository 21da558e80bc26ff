Namespace Cylaza.Mediware.CAS.Domain

    ''' <summary>
    ''' The consultation that the ER notes belong to.
    ''' </summary>
    Public Class OpConsultDto
        Public Property VisitSlNo As String
        Public Property VisitDate As Date
        Public Property PatientNo As String
        Public Property DoctorCode As String
    End Class

End Namespace
