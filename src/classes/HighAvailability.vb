Namespace Passwordstate

    Public Class HighAvailability

        Public Shared Function QueryHANodes(ByVal HANodeID As String) As System.Data.DataTable

            Dim serverDataTable As New System.Data.DataTable
            serverDataTable.Columns.Add("HANodeID")
            serverDataTable.Columns.Add("ServerName")
            serverDataTable.Columns.Add("InstallPath")

            If Not Integer.TryParse(HANodeID, Nothing)
                Return serverDataTable
            End If

            Dim Args As System.Web.UI.DataSourceSelectArguments = New System.Web.UI.DataSourceSelectArguments(Nothing)
            Dim View As DataView = Nothing
            Dim SqlDataSource1 As New System.Web.UI.WebControls.SqlDataSource
            SqlDataSource1.ConnectionString = System.Configuration.ConfigurationManager.ConnectionStrings("PasswordstateConnectionString").ConnectionString

            SqlDataSource1.SelectCommand = "SELECT [HANodeID], [ServerName], [InstallPath] FROM [HANodes] WHERE [HANodeID] = @HANodeID"
            SqlDataSource1.SelectParameters.Add("HANodeID", TypeCode.Int32, HANodeID)
            View = SqlDataSource1.Select(Args)

            For Each Row As System.Data.DataRowView In View
                serverDataTable.Rows.Add(Row("HANodeID").ToString(), _
                                         Row("ServerName").ToString(), _
                                         Row("InstallPath").ToString())
            Next

            QueryHANodes = serverDataTable

        End Function


        ' The node now runs the primary's build: the build number of the system settings.
        Public Shared Sub UpdateHANodeBuildNo(ByVal HANodeID As String)

            Dim SqlDataSource1 As New System.Web.UI.WebControls.SqlDataSource
            SqlDataSource1.ConnectionString = System.Configuration.ConfigurationManager.ConnectionStrings("PasswordstateConnectionString").ConnectionString

            SqlDataSource1.UpdateCommand = "UPDATE [HANodes] SET [BuildNo] = (SELECT [BuildNo] FROM [SystemSettings]) WHERE [HANodeID] = @HANodeID"
            SqlDataSource1.UpdateParameters.Add("HANodeID", TypeCode.Int32, HANodeID)
            SqlDataSource1.Update()

        End Sub

    End Class

End Namespace
