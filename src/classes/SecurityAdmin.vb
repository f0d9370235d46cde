Namespace Passwordstate

    Public Class SecurityAdmin

        ' Whether the signed-in user holds the security administrator role.
        Public Shared Function QueryIfSecurityAdminRole(ByVal Role As String) As Boolean

            Dim Args As System.Web.UI.DataSourceSelectArguments = New System.Web.UI.DataSourceSelectArguments(Nothing)
            Dim View As DataView = Nothing
            Dim SqlDataSource1 As New System.Web.UI.WebControls.SqlDataSource
            SqlDataSource1.ConnectionString = System.Configuration.ConfigurationManager.ConnectionStrings("PasswordstateConnectionString").ConnectionString

            SqlDataSource1.SelectCommand = "SELECT [UserID] FROM [SecurityAdministrators] WHERE [UserID] = @UserID AND [Role] = @Role"
            SqlDataSource1.SelectParameters.Add("UserID", System.Web.HttpContext.Current.Session("UserID") & "")
            SqlDataSource1.SelectParameters.Add("Role", Role)
            View = SqlDataSource1.Select(Args)

            QueryIfSecurityAdminRole = View.Count > 0

        End Function

    End Class

End Namespace
