' Running the upgrade, posting back UpgradeButton stage after stage as the page script does.
<Collection("Site")>
Public Class UpgradeTests

    Private ReadOnly NodeFolder As String = Path.Combine(Path.GetTempPath(), "hanode-" & Guid.NewGuid().ToString())
    Private ReadOnly User As New Browser

    Public Sub New()
        Database.Clear()
        Database.AddSecurityAdministrator("admin")
        ' A password with a quote and a "<", as passwords have
        Database.SetBackupAccount("corp\upgrader", "it's<secret")
        User.SignIn("admin")
    End Sub

    Private Sub OpenNode(ByVal InstallPath As String)
        Database.AddNode(1, "HANODE01", InstallPath)
        User.Open(Browser.PagePath & "?HANodeID=1")
    End Sub

    <Fact>
    Public Sub UpgradeRunsAllStagesAndGivesTheNodeThePrimarysBuild()
        Directory.CreateDirectory(NodeFolder)
        File.WriteAllText(Path.Combine(NodeFolder, "web.config"), "<configuration>node's own</configuration>")
        File.WriteAllText(Path.Combine(NodeFolder, "old.txt"), "old build")
        OpenNode(NodeFolder)

        Dim Steps As New List(Of String)
        For Stage As Integer = 1 To 7
            User.PostBack("UpgradeButton")
            Assert.Equal(200, User.Status)
            Assert.Equal(CStr(Stage), User.Field("UpgradeStage"))
            Steps.Add(User.StartupScript())
        Next

        Assert.Equal({"NextUpgradeStep('- Stopping Passwordstate Windows Services.....')",
                      "NextUpgradeStep('- Backing up configuration files.....')",
                      "NextUpgradeStep('- Deleting old files.....')",
                      "NextUpgradeStep('- Copying updated files files.....')",
                      "NextUpgradeStep('- Restoring configuration files.....')",
                      "NextUpgradeStep('- Starting Passwordstate Windows Services.....')",
                      "UpgradeComplete()"}, Steps)
        Assert.Equal("<configuration>node's own</configuration>", File.ReadAllText(Path.Combine(NodeFolder, "web.config")))
        Assert.False(File.Exists(Path.Combine(NodeFolder, "old.txt")))
        Assert.True(File.Exists(Path.Combine(NodeFolder, "bin", "App.dll")))
        Assert.True(File.Exists(Path.Combine(NodeFolder, "setup", "scripts", "HA-Upgrade-CopyFiles.ps1")))
        Assert.False(Directory.Exists(Path.Combine(NodeFolder, "hanodebackup")))
        Assert.Equal(Database.Query("SELECT [BuildNo] FROM [SystemSettings]").Rows(0)(0),
                     Database.Query("SELECT [BuildNo] FROM [HANodes] WHERE [HANodeID] = @p0", 1).Rows(0)(0))
        Directory.Delete(NodeFolder, True)
    End Sub

    <Fact>
    Public Sub EmptyAccountClearsTheStatusAndRunsNoStage()
        OpenNode(NodeFolder)
        User.Body = User.Body.Replace("value=""corp\upgrader""", "value=""""")

        User.PostBack("UpgradeButton")

        Assert.Equal("ClearUpgradeStatus()", User.StartupScript())
        Assert.Equal("0", User.Field("UpgradeStage"))
    End Sub

    <Fact>
    Public Sub FailingStageShowsItsError()
        OpenNode(NodeFolder)

        User.PostBack("UpgradeButton")
        User.PostBack("UpgradeButton")
        Assert.Equal("NextUpgradeStep('- Backing up configuration files.....')", User.StartupScript())
        User.PostBack("UpgradeButton")

        Assert.Equal("UpgradeError()", User.StartupScript())
        Assert.Contains(NodeFolder, User.Field("UpgradeError"))
    End Sub

End Class
