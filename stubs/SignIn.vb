' Stand-in for the hospital system's sign-in, which is not part of this project. It takes a user
' code and a hospital code, keeps them in Session ("UserCode", "HoCode") and goes back to the page
' that sent the user here (ReturnUrl). An empty user code shows the form again.
Public Class SignIn
    Implements IHttpHandler, SessionState.IRequiresSessionState

    Public ReadOnly Property IsReusable As Boolean Implements IHttpHandler.IsReusable
        Get
            Return True
        End Get
    End Property

    Public Sub ProcessRequest(context As HttpContext) Implements IHttpHandler.ProcessRequest
        Dim userCode As String = context.Request.Form("UserCode")
        If Not String.IsNullOrEmpty(userCode) Then
            context.Session("UserCode") = userCode
            context.Session("HoCode") = context.Request.Form("HoCode")
            If Not String.IsNullOrEmpty(context.Request.QueryString("ReturnUrl")) Then
                context.Response.Redirect(context.Request.QueryString("ReturnUrl"))
                Return
            End If
        End If
        context.Response.ContentType = "text/html"
        context.Response.Write("<!DOCTYPE html><html><head><title>Sign in</title></head><body><form method=""post"">" +
            "<p>Signed in: " + HttpUtility.HtmlEncode(CStr(context.Session("UserCode"))) + "</p>" +
            "<label>User code <input name=""UserCode"" /></label> <label>Hospital code <input name=""HoCode"" /></label> " +
            "<button type=""submit"">Sign in</button></form></body></html>")
    End Sub
End Class
