' The look-up of the entry page's clsDictList boxes: the items (?type=Item) or the doctors (?type=Doctor)
' whose names contain ?text=, as JSON [{Code, Name, Verify}]
Public Class DictionaryList
    Implements IHttpHandler

    Public ReadOnly Property IsReusable As Boolean Implements IHttpHandler.IsReusable
        Get
            Return True
        End Get
    End Property

    Public Sub ProcessRequest(ByVal context As HttpContext) Implements IHttpHandler.ProcessRequest
        Dim objDictionaryBLL As New DictionaryBLL
        Dim dt As DataTable
        If context.Request("type") = "Doctor" Then
            dt = objDictionaryBLL.GetDoctors(context.Request("text"))
        Else
            dt = objDictionaryBLL.GetItems(context.Request("text"))
        End If
        Dim list = dt.Rows.Cast(Of DataRow).Select(Function(dr) New With {.Code = dr("Code"), .Name = dr("Name"), .Verify = dr("Verify")})
        context.Response.ContentType = "application/json"
        context.Response.Write(New Script.Serialization.JavaScriptSerializer().Serialize(list))
    End Sub

End Class
