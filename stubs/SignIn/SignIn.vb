' Stand-in for the product's sign-in page, which is not in this code (web.config serves it as /signin.aspx).
' It checks no password: /signin.aspx?UserName=NAME&ReturnUrl=PATH signs NAME into the session that
' Common.QuerySessionStatus checks, then goes back to PATH. Without a name it shows a form that asks for one.
Public Class SignIn
    Implements IHttpHandler, System.Web.SessionState.IRequiresSessionState

    Public ReadOnly Property IsReusable As Boolean Implements IHttpHandler.IsReusable
        Get
            Return True
        End Get
    End Property

    Public Sub ProcessRequest(ByVal context As HttpContext) Implements IHttpHandler.ProcessRequest

        Dim UserName As String = context.Request.QueryString("UserName") & ""
        Dim ReturnUrl As String = context.Request.QueryString("ReturnUrl") & ""

        If UserName = ""
            context.Response.Write("<form method=""get"">User name: <input name=""UserName"" />" & _
                                   "<input type=""hidden"" name=""ReturnUrl"" value=""" & HttpUtility.HtmlAttributeEncode(ReturnUrl) & """ />" & _
                                   "<input type=""submit"" value=""Sign in"" /></form>")
        Else
            context.Session("UserID") = UserName
            context.Response.Redirect(If(ReturnUrl = "", "/", ReturnUrl), False)
        End If

    End Sub

End Class
