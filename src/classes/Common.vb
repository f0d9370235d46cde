Namespace Passwordstate

    Public Class Common

        ' Sends a browser that is not signed in to sign in, coming back to ReturnPath afterwards.
        Public Shared Sub QuerySessionStatus(ByVal ReturnPath As String)

            If System.Web.HttpContext.Current.Session("UserID") & "" = ""
                System.Web.HttpContext.Current.Response.Redirect("/signin.aspx?ReturnUrl=" & System.Web.HttpUtility.UrlEncode(ReturnPath), True)
            End If

        End Sub


        Public Shared Function ReturnCSSStyling() As String

            Dim CSSStyling As String = ""
            Dim Args As System.Web.UI.DataSourceSelectArguments = New System.Web.UI.DataSourceSelectArguments(Nothing)
            Dim View As DataView = Nothing
            Dim SqlDataSource1 As New System.Web.UI.WebControls.SqlDataSource
            SqlDataSource1.ConnectionString = System.Configuration.ConfigurationManager.ConnectionStrings("PasswordstateConnectionString").ConnectionString

            SqlDataSource1.SelectCommand = "SELECT [CSSStyling] FROM [SystemSettings]"
            View = SqlDataSource1.Select(Args)

            For Each Row As System.Data.DataRowView In View
                CSSStyling = Row("CSSStyling").ToString()
            Next

            ReturnCSSStyling = "<style type=""text/css"">" & Environment.NewLine & CSSStyling & Environment.NewLine & "</style>"

        End Function


        Public Shared Function GetCurrentDateTime() As DateTime

            GetCurrentDateTime = DateTime.Now

        End Function


        ' Runs the script in PowerShell and returns what it wrote, trimmed: "Success", or the error.
        ' The script goes in an environment variable, which other users can't read, not in the command line.
        Public Shared Function RunPowerShellScript(ByVal Script As String) As String

            Dim PowerShell As New Process
            PowerShell.StartInfo.FileName = "pwsh"
            PowerShell.StartInfo.Arguments = "-NoLogo -NonInteractive -Command Invoke-Expression $env:HAUpgradeScript"
            PowerShell.StartInfo.EnvironmentVariables("HAUpgradeScript") = Script
            PowerShell.StartInfo.UseShellExecute = False
            PowerShell.StartInfo.RedirectStandardOutput = True
            PowerShell.StartInfo.RedirectStandardError = True
            PowerShell.Start()

            Dim ErrorOutput As System.Threading.Tasks.Task(Of String) = PowerShell.StandardError.ReadToEndAsync()
            Dim Output As String = PowerShell.StandardOutput.ReadToEnd()
            PowerShell.WaitForExit()
            PowerShell.Dispose()

            RunPowerShellScript = (Output & ErrorOutput.Result).Trim()

        End Function

    End Class

End Namespace
