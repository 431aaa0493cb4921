Namespace Cylaza.Mediware.CAS.Core

    ''' <summary>
    ''' Patient business layer. The page only creates it.
    ''' </summary>
    Public Class PatientBLL
    End Class

End Namespace
