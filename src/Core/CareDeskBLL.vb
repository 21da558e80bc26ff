Namespace Cylaza.Mediware.CAS.Core

    ''' <summary>
    ''' The care desk logic. The notes page only constructs it.
    ''' </summary>
    Public Class CareDeskBLL
    End Class

End Namespace
