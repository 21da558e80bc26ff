Namespace Cylaza.Mediware.CAS.Domain

    ''' <summary>
    ''' The ER doctor's notes (SOAP) of one visit, patient and doctor, with the vitals rows.
    ''' </summary>
    Public Class ERSOAPDTO
        Public Property VisitSlno As String
        Public Property PtNo As String
        Public Property DoCode As String
        Public Property Complaint As String
        Public Property PresentIll As String
        Public Property PastHistory As String
        ''' <summary>"Y" or "N".</summary>
        Public Property IsAllergic As String
        Public Property Systemic As String
        Public Property LocalExm As String
        Public Property Impression As String
        Public Property Treatment As String
        Public Property plan As String
        Public Property Consultation As String
        Public Property Reason As String
        Public Property ProgressNotes As String
        Public Property DocConsultation As String
        Public Property ConsultationNotes As String
        Public Property lstAllergySymptoms As New List(Of ERAllergySymptomsDTO)
    End Class

End Namespace
