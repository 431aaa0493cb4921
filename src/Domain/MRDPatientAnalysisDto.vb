Namespace Cylaza.Mediware.CAS.Domain

    ''' <summary>
    ''' One grid row's reported and consulted times, with the keys of its chart-out row. A time
    ''' left Nothing is stored as NULL.
    ''' </summary>
    Public Class MRDPatientAnalysisDto
        Public Property ReportTime As Date
        Public Property ConsultTime As Date
        Public Property ChdOutDate As Date
        Public Property PT_NO As String
        Public Property VSC_SLNO As String
        Public Property DO_CODE As String
        Public Property CHC_TYPE As String
    End Class

End Namespace
