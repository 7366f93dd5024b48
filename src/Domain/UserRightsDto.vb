Namespace Cylaza.Mediware.CAS.Domain

    Public Class UserRightsDto
    End Class

End Namespace
