' Stand-in for the back office's sign-in page, which this project does not hold. It is served
' at ~/Login.aspx, asks for a store counter code (no password), puts it in
' Session("StoreCounter") and opens the reorder page.
Public Class LoginStandIn
    Implements IHttpHandler, System.Web.SessionState.IRequiresSessionState

    Public ReadOnly Property IsReusable As Boolean Implements IHttpHandler.IsReusable
        Get
            Return False
        End Get
    End Property

    Public Sub ProcessRequest(ByVal context As HttpContext) Implements IHttpHandler.ProcessRequest
        Dim _counter As String = Trim(context.Request.Form("counter"))
        If _counter <> "" Then
            context.Session("StoreCounter") = _counter
            context.Response.Redirect("~/PharmacyStore/StoreReorderUpdation.aspx", False)
            Return
        End If
        context.Response.ContentType = "text/html"
        context.Response.Write("<!DOCTYPE html><html><head><title>Sign in</title></head><body><form method=""post"">" &
            "Store counter <input name=""counter"" autofocus=""autofocus"" /> <input type=""submit"" value=""Sign in"" /></form></body></html>")
    End Sub

End Class
