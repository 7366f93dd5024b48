Namespace Cylaza.Mediware.CAS.Core

    Public Class UserProfileBLL

        ' The user of that name and password; UserCode is "" where there is none
        Public Function GetUsersbyPage(ByVal sUserName As String, ByVal sPassword As String) As UserProfileDto
            Dim dt As DataTable = GetDataTable("SELECT us_code FROM users WHERE us_name = @p0 AND us_password = @p1", sUserName, sPassword)
            Return New UserProfileDto With {.UserCode = If(dt.Rows.Count > 0, dt.Rows(0)("us_code").ToString(), "")}
        End Function

    End Class

End Namespace
