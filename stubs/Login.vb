' STAND-IN for the wider system's sign-in page, which is not part of this module.
' It asks for a user code and a head-office code, keeps them in Session("UserCode") and
' Session("HoCode") and sends the user back to ReturnUrl. It checks no password.
Public Class LoginStub
    Implements IHttpHandler, IRequiresSessionState

    Public ReadOnly Property IsReusable As Boolean Implements IHttpHandler.IsReusable
        Get
            Return True
        End Get
    End Property

    Public Sub ProcessRequest(ByVal context As HttpContext) Implements IHttpHandler.ProcessRequest
        Dim returnUrl As String = If(context.Request("ReturnUrl"), "")
        If Not returnUrl.StartsWith("/") Then returnUrl = VirtualPathUtility.ToAbsolute("~/Laundry/UniformIssueList.aspx")
        If context.Request.HttpMethod = "POST" AndAlso context.Request.Form("UserCode") <> "" Then
            context.Session("UserCode") = context.Request.Form("UserCode")
            context.Session("HoCode") = context.Request.Form("HoCode")
            context.Response.Redirect(returnUrl, False)
            Return
        End If
        context.Response.ContentType = "text/html"
        context.Response.Write("<!DOCTYPE html><html><head><title>Sign in</title></head><body><h3>Sign in (stand-in)</h3>" &
            "<form method=""post"" action=""?ReturnUrl=" & HttpUtility.UrlEncode(returnUrl) & """>" &
            "<p>User code <input name=""UserCode"" /></p><p>Head office <input name=""HoCode"" value=""HO1"" /></p>" &
            "<p><input type=""submit"" value=""Sign in"" /></p></form></body></html>")
    End Sub
End Class
