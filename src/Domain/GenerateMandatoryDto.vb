Namespace Cylaza.Sysatro.CAS.Domain

    ''' <summary>
    ''' A field generated from the field master. The page only creates it.
    ''' </summary>
    Public Class GenerateMandatoryDto
    End Class

End Namespace
