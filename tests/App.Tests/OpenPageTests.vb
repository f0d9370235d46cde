' Opening the page for an HA node. No licence rows: the page redirects to /error/recordnotfound.aspx
' without ending the response, so these tests read the page rendered behind that redirect.
<Collection("Site")>
Public Class OpenPageTests

    Public Sub New()
        Database.Clear()
    End Sub

    <Fact>
    Public Sub SecurityAdministratorSeesNodeAndBackupAccount()
        Database.AddSecurityAdministrator("admin")
        Database.AddNode(1, "HANODE01", "/tmp/hanode01")
        Database.SetBackupAccount("corp\upgrader", "secret")
        Dim User As New Browser
        User.SignIn("admin")

        User.Open(Browser.PagePath & "?HANodeID=1")

        Assert.Contains("<span id=""ServerName"">HANODE01</span>", User.Body)
        Assert.Equal("corp\upgrader", User.Field("BackupUserName"))
        Assert.Equal("secret", User.Field("BackupPassword"))
        Assert.DoesNotContain("do not have an account", User.Body)
    End Sub

    <Fact>
    Public Sub SessionAndRoleAreRequired()
        Database.AddNode(1, "HANODE01", "/tmp/hanode01")
        Dim User As New Browser

        User.Open(Browser.PagePath & "?HANodeID=1")
        Assert.Equal(302, User.Status)
        Assert.Equal("/signin.aspx?ReturnUrl=%2fadmin%2fhighavailability%2fupgradehanode.aspx", User.Location)

        User.SignIn("someone")
        User.Open(Browser.PagePath & "?HANodeID=1")
        Assert.Equal("/error/nonsecurityadmin.aspx", User.Location)
        Assert.DoesNotContain("HANODE01", User.Body)
    End Sub

    <Fact>
    Public Sub UnknownOrMalformedNodeIsNotFound()
        Database.AddSecurityAdministrator("admin")
        Database.AddNode(1, "HANODE01", "/tmp/hanode01")
        Dim User As New Browser
        User.SignIn("admin")

        For Each HANodeID As String In {"2", "abc"}
            User.Open(Browser.PagePath & "?HANodeID=" & HANodeID)
            Assert.Equal(302, User.Status)
            Assert.Equal("/error/recordnotfound.aspx", User.Location)
            Assert.Contains("<span id=""ServerName""></span>", User.Body)
        Next
    End Sub

    <Fact>
    Public Sub NoBackupAccountShowsTheNote()
        Database.AddSecurityAdministrator("admin")
        Database.AddNode(1, "HANODE01", "/tmp/hanode01")
        Database.SetBackupAccount("corp\upgrader", "")
        Dim User As New Browser
        User.SignIn("admin")

        User.Open(Browser.PagePath & "?HANodeID=1")

        Assert.Contains("do not have an account", User.Body)
        Assert.DoesNotContain("id=""BackupAccountDiv""", User.Body)
        Assert.Equal("", User.Field("BackupPassword"))
    End Sub

    <Fact>
    Public Sub ClientAccessLicencesNeedCurrentAnnualSupport()
        Database.AddSecurityAdministrator("admin")
        Database.AddNode(1, "HANODE01", "/tmp/hanode01")
        Dim AddLicense As String = "INSERT INTO [Licenses] ([LicenseID], [LicenseType], [NoLicenses], [SupportExpires]) VALUES (@p0, @p1, @p2, @p3)"
        Database.Query(AddLicense, 1, "Client Access Licenses", 25, DBNull.Value)
        Dim User As New Browser
        User.SignIn("admin")

        ' No annual support, then an expired one: the page ends at the redirect
        For Each AnnualSupport As Boolean In {False, True}
            If AnnualSupport Then Database.Query(AddLicense, 2, "Annual Support", 25, "2020-01-01")
            User.Open(Browser.PagePath & "?HANodeID=1")
            Assert.Equal("/error/annualsupportexpired.aspx", User.Location)
            Assert.DoesNotContain("HANODE01", User.Body)
        Next
    End Sub

End Class
