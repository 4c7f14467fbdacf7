Namespace Cylaza.Sysatro.CAS.Domain

    ''' <summary>
    ''' One row of the mandatory fields list as the page saves it: the field's key (module, screen,
    ''' field), its flag ("Y" or "N") and the code of the user who saved it.
    ''' </summary>
    Public Class MandatoryfieldDTO
        Public Property MDC_FIELD As String
        Public Property MDC_SCREEN As String
        Public Property MDC_MODULE As String
        Public Property US_CODE As String
        Public Property MDC_REQ As String
    End Class

End Namespace
