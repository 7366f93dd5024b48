Namespace Cylaza.Mediware.CAS.Domain

    Public Class UserProfileDto
        ''' <summary>
        ''' Empty, not Nothing, means no user matched.
        ''' </summary>
        Public Property UserCode As String = ""
    End Class

End Namespace
