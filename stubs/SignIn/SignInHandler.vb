' Stand-in for the parts of the larger program that come before the alert popup: its sign-in
' page, and its Add Host page, which keeps the full name of a host that is already recorded in
' the session and then opens the popup. Answers ~/signin.aspx?UserName=...&FullHostName=...&ReturnUrl=...
Public Class SignInHandler
    Implements System.Web.IHttpHandler, System.Web.SessionState.IRequiresSessionState

    Public ReadOnly Property IsReusable As Boolean Implements System.Web.IHttpHandler.IsReusable
        Get
            Return True
        End Get
    End Property

    Public Sub ProcessRequest(ByVal context As System.Web.HttpContext) Implements System.Web.IHttpHandler.ProcessRequest
        Dim query As System.Collections.Specialized.NameValueCollection = context.Request.Unvalidated.QueryString
        If String.IsNullOrEmpty(query("UserName")) Then
            context.Response.StatusCode = 400
            Return
        End If
        context.Session("UserID") = query("UserName")
        If query("FullHostName") IsNot Nothing Then context.Session("FullHostName") = query("FullHostName")
        context.Response.Redirect(If(query("ReturnUrl"), "~/hosts/hosts/hostexistsalert.aspx"), False)
    End Sub
End Class
