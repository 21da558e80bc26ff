Namespace Cylaza.Mediware.CAS.Core

    ''' <summary>
    ''' The outpatient consultation logic. The notes page only constructs it; ERDataBLL.Save writes
    ''' the consultation the notes belong to.
    ''' </summary>
    Public Class OpConsultBLL
    End Class

End Namespace
