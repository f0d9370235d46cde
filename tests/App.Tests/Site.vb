' Test helpers: a browser on the started site, and the rows of the site's database (through the SQL Server
' stand-in, with the connection string of src/web.config).
<CollectionDefinition("Site", DisableParallelization:=True)>
Public Class SiteCollection
End Class

Public Class Browser

    Public Shared ReadOnly BaseUrl As String = "http://127.0.0.1:" & If(Environment.GetEnvironmentVariable("PORT"), "8080")
    Public Const PagePath As String = "/admin/highavailability/upgradehanode.aspx"

    Private Client As New HttpClient(New HttpClientHandler With {.AllowAutoRedirect = False})
    Private Url As Uri
    Public Status As Integer
    Public Location As String
    Public Body As String

    Public Sub Open(ByVal Path As String)
        Answer(Client.GetAsync(BaseUrl & Path).Result)
    End Sub

    Public Sub SignIn(ByVal UserName As String)
        Open("/signin.aspx?UserName=" & Uri.EscapeDataString(UserName) & "&ReturnUrl=/")
    End Sub

    ' Posts the form of the last answer back, as __doPostBack(Target, '') does
    Public Sub PostBack(ByVal Target As String)
        Dim Fields As New Dictionary(Of String, String)
        For Each Input As Match In Regex.Matches(Body, "<input[^>]*>")
            Dim Name As Match = Regex.Match(Input.Value, "name=""([^""]*)""")
            If Name.Success Then Fields(Name.Groups(1).Value) = Field(Name.Groups(1).Value)
        Next
        For Each TextArea As Match In Regex.Matches(Body, "<textarea[^>]*name=""([^""]*)""")
            Fields(TextArea.Groups(1).Value) = Field(TextArea.Groups(1).Value)
        Next
        Fields("__EVENTTARGET") = Target
        Dim Action As String = System.Web.HttpUtility.HtmlDecode(Regex.Match(Body, "<form[^>]*action=""([^""]*)""").Groups(1).Value)
        Answer(Client.PostAsync(New Uri(Url, Action), New FormUrlEncodedContent(Fields)).Result)
    End Sub

    ' The value of the named input or textarea in the last answer
    Public Function Field(ByVal Name As String) As String
        Dim Input As Match = Regex.Match(Body, "<input[^>]*name=""" & Name & """[^>]*>")
        If Input.Success Then Return System.Web.HttpUtility.HtmlDecode(Regex.Match(Input.Value, "value=""([^""]*)""").Groups(1).Value)
        Return System.Web.HttpUtility.HtmlDecode(Regex.Match(Body, "<textarea[^>]*name=""" & Name & """[^>]*>\r?\n?([^<]*)</textarea>").Groups(1).Value)
    End Function

    ' The script that the server registered to run when the answer loads
    Public Function StartupScript() As String
        Return Regex.Match(Body, "(NextUpgradeStep\('[^']*'\)|UpgradeComplete\(\)|UpgradeError\(\)|ClearUpgradeStatus\(\));").Groups(1).Value
    End Function

    Private Sub Answer(ByVal Response As HttpResponseMessage)
        Url = Response.RequestMessage.RequestUri
        Status = Response.StatusCode
        Location = If(Response.Headers.Location Is Nothing, "", Response.Headers.Location.OriginalString)
        Body = Response.Content.ReadAsStringAsync().Result
    End Sub

End Class

Public Class Database

    Public Shared Function Query(ByVal Sql As String, ByVal ParamArray Values As Object()) As DataTable
        Dim Config As XElement = XDocument.Load(Path.Combine(Root, "src", "web.config")).Root
        Dim ConnectionString As String = Config.Element("connectionStrings").Element("add").Attribute("connectionString").Value
        Using Connection As New SqlClient.SqlConnection(ConnectionString), Command As New SqlClient.SqlCommand(Sql, Connection)
            For i As Integer = 0 To Values.Length - 1
                Command.Parameters.AddWithValue("@p" & i, Values(i))
            Next
            Dim Table As New DataTable
            Connection.Open()
            Table.Load(Command.ExecuteReader())
            Return Table
        End Using
    End Function

    ' The rows that each test sets for itself: no licence rows, a user without roles, no node, no backup account
    Public Shared Sub Clear()
        Query("DELETE FROM [Licenses]; DELETE FROM [SecurityAdministrators]; DELETE FROM [HANodes]; DELETE FROM [BackupSettings]")
    End Sub

    Public Shared Sub AddNode(ByVal HANodeID As Integer, ByVal ServerName As String, ByVal InstallPath As String)
        Query("INSERT INTO [HANodes] ([HANodeID], [ServerName], [InstallPath], [BuildNo]) VALUES (@p0, @p1, @p2, @p3)", HANodeID, ServerName, InstallPath, 1)
    End Sub

    Public Shared Sub AddSecurityAdministrator(ByVal UserID As String)
        Query("INSERT INTO [SecurityAdministrators] ([UserID], [Role]) VALUES (@p0, @p1)", UserID, "PS High Availability Nodes")
    End Sub

    Public Shared Sub SetBackupAccount(ByVal UserName As String, ByVal Password As String)
        Query("INSERT INTO [BackupSettings] ([BackupUserName], [BackupPassword]) VALUES (@p0, @p1)", UserName, Password)
    End Sub

    ' The repository's root, above the test's output folder
    Public Shared ReadOnly Property Root As String
        Get
            Dim Folder As New DirectoryInfo(AppDomain.CurrentDomain.BaseDirectory)
            Do Until File.Exists(Path.Combine(Folder.FullName, "src", "web.config"))
                Folder = Folder.Parent
            Loop
            Return Folder.FullName
        End Get
    End Property

End Class
