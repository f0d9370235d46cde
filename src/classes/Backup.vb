Namespace Passwordstate

    Public Class Backup

        ' The account of the backup settings, used for backups and upgrades.
        Public Shared Function QueryBackupSettings() As System.Data.DataTable

            Dim BackupDataTable As New System.Data.DataTable
            BackupDataTable.Columns.Add("BackupUserName")
            BackupDataTable.Columns.Add("BackupPassword")

            Dim Args As System.Web.UI.DataSourceSelectArguments = New System.Web.UI.DataSourceSelectArguments(Nothing)
            Dim View As DataView = Nothing
            Dim SqlDataSource1 As New System.Web.UI.WebControls.SqlDataSource
            SqlDataSource1.ConnectionString = System.Configuration.ConfigurationManager.ConnectionStrings("PasswordstateConnectionString").ConnectionString

            SqlDataSource1.SelectCommand = "SELECT [BackupUserName], [BackupPassword] FROM [BackupSettings]"
            View = SqlDataSource1.Select(Args)

            For Each Row As System.Data.DataRowView In View
                BackupDataTable.Rows.Add(Row("BackupUserName").ToString(), _
                                         Row("BackupPassword").ToString())
            Next

            QueryBackupSettings = BackupDataTable

        End Function

    End Class

End Namespace
