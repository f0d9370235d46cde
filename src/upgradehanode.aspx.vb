Imports System.IO
Imports System.Web.Configuration
Imports System.Web
Imports System.Web.UI
Imports System.Object
Imports System.Web.UI.WebControls
Imports System.Web.UI.HtmlControls
Imports System.Web.Mail
Imports Passwordstate

Partial Class admin_highavailability_upgradehanode
    Inherits System.Web.UI.Page

#Region "Events"
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        If Not IsPostBack
            Common.QuerySessionStatus(Page.Request.Url.AbsolutePath)

            litHead.Text = Environment.NewLine & Common.ReturnCSSStyling()

            CheckValidAnnualSupportLicense()
            
            If Not SecurityAdmin.QueryIfSecurityAdminRole("PS High Availability Nodes")
                Response.Redirect("/error/nonsecurityadmin.aspx", True)
            End If
            
            GetHAServerDetails()

            QueryBackupAccountDetails()

            BackupUserName.Focus()

            Server.ScriptTimeout = "3600"
            Dim rts As HttpRuntimeSection = New HttpRuntimeSection
            rts.ExecutionTimeout = TimeSpan.FromMinutes(60)
        Else
            BackupPassword.Attributes.Add("value", BackupPassword.Text)

            Server.ScriptTimeout = "3600"
            Dim rts As HttpRuntimeSection = New HttpRuntimeSection
            rts.ExecutionTimeout = TimeSpan.FromMinutes(60)
        End If

    End Sub
    
    
    Public Sub CheckValidAnnualSupportLicense()
        
        Dim tempSQL As String = ""
        
        Dim LicenseDataTable As New System.Data.DataTable 
            LicenseDataTable.Columns.Add("LicenseID")
            LicenseDataTable.Columns.Add("LicenseType")
            LicenseDataTable.Columns.Add("RegistrationName")
            LicenseDataTable.Columns.Add("NoLicenses")
            LicenseDataTable.Columns.Add("SupportExpires")
            LicenseDataTable.Columns.Add("RegistrationKey")
            
        Dim LicenseDataTable2 As New System.Data.DataTable 
            LicenseDataTable2.Columns.Add("LicenseID")
            LicenseDataTable2.Columns.Add("LicenseType")
            LicenseDataTable2.Columns.Add("RegistrationName")
            LicenseDataTable2.Columns.Add("NoLicenses")
            LicenseDataTable2.Columns.Add("SupportExpires")
            LicenseDataTable2.Columns.Add("RegistrationKey")
            
        Dim Args As System.Web.UI.DataSourceSelectArguments = New System.Web.UI.DataSourceSelectArguments(Nothing)
        Dim View As DataView = Nothing
        Dim SqlDataSource1 As New System.Web.UI.WebControls.SqlDataSource 
        SqlDataSource1.ConnectionString = System.Configuration.ConfigurationManager.ConnectionStrings("PasswordstateConnectionString").ConnectionString
                
        tempSQL = "SELECT * FROM [Licenses] " 
        tempSQL = tempSQL & "WHERE LicenseType = 'Client Access Licenses'" 
        SqlDataSource1.SelectCommand = tempSQL

        View = SqlDataSource1.Select(Args)
        
        For Each Row As System.Data.DataRowView In View
            LicenseDataTable.Rows.Add(Row("LicenseID"), _
                              Row("LicenseType"), _
                              Row("RegistrationName").ToString(), _
                              Row("NoLicenses").ToString(), _
                              Row("SupportExpires"), _
                              Row("RegistrationKey").ToString())
        Next

        If LicenseDataTable.Rows.Count = 0
            System.Web.HttpContext.Current.Session("FunctionCall") = "Page = " & Page.Request.Url.AbsolutePath & ", Method = " & System.Reflection.MethodBase.GetCurrentMethod().Name.ToString()
            Response.Redirect("/error/recordnotfound.aspx", False)
        Else
            For Each Row As System.Data.DataRow In LicenseDataTable.Rows
                If Not Row("NoLicenses").ToString() = 5 And Not Row("NoLicenses").ToString() = 10 Then
                
                    tempSQL = "SELECT * FROM [Licenses] " 
                    tempSQL = tempSQL & "WHERE LicenseType = 'Annual Support'" 
                    SqlDataSource1.SelectCommand = tempSQL
                
                    View = SqlDataSource1.Select(Args)
        
                    For Each Row2 As System.Data.DataRowView In View
                        LicenseDataTable2.Rows.Add(Row2("LicenseID"), _
                                                  Row2("LicenseType"), _
                                                  Row2("RegistrationName").ToString(), _
                                                  Row2("NoLicenses").ToString(), _
                                                  Row2("SupportExpires"), _
                                                  Row2("RegistrationKey").ToString())
                    Next

                    If LicenseDataTable2.Rows.Count = 0
                        Response.Redirect("/error/annualsupportexpired.aspx")
                    Else
                        For Each Row2 As System.Data.DataRow In LicenseDataTable2.Rows
                            If LicenseDataTable2.Rows.Count = 0
                                System.Web.HttpContext.Current.Session("FunctionCall") = "Page = " & Page.Request.Url.AbsolutePath & ", Method = " & System.Reflection.MethodBase.GetCurrentMethod().Name.ToString()
                                Response.Redirect("/error/recordnotfound.aspx", False)
                                
                            ElseIf Row2("SupportExpires").ToString() = ""
                                Response.Redirect("/error/annualsupportexpired.aspx")
                                
                            ElseIf CDate(Row2("SupportExpires")) < Common.GetCurrentDateTime
                                Response.Redirect("/error/annualsupportexpired.aspx")
                            End If
                        Next
                    End If
                    
                End If
            Next
        End If

        LicenseDataTable.Dispose()
        LicenseDataTable2.Dispose()
        
    End Sub
    
    
    Public Sub QueryBackupAccountDetails()
    
        Dim BackupUserName As String = ""
        Dim BackupPassword As String = ""
        
        Dim BackupDataTable As New System.Data.DataTable 
        BackupDataTable = Backup.QueryBackupSettings()
        
        For Each Row As System.Data.DataRow In BackupDataTable.Rows
            BackupUserName = Row("BackupUserName").ToString()
            BackupPassword = Row("BackupPassword")
            Me.BackupUserName.Text = Row("BackupUserName").ToString()
            Me.BackupPassword.Attributes.Add("value", Row("BackupPassword").ToString())
            Me.BackupPassword.Text = Row("BackupPassword")
        Next

        If BackupUserName = "" Or BackupPassword = ""
            NoBackupAccountDiv.Visible = True
            BackupAccountDiv.Visible = False
        Else
            NoBackupAccountDiv.Visible = False
            BackupAccountDiv.Visible = True             
        End If
        
        BackupDataTable.Dispose
    
    End Sub
    
    
    Public Sub GetHAServerDetails ()

        Dim serverDataTable As New System.Data.DataTable 
        serverDataTable = HighAvailability.QueryHANodes(Request.QueryString("HANodeID"))

        If serverDataTable.Rows.Count = 0
            System.Web.HttpContext.Current.Session("FunctionCall") = "Page = " & Page.Request.Url.AbsolutePath & ", Method = " & System.Reflection.MethodBase.GetCurrentMethod().Name.ToString()
            Response.Redirect("/error/recordnotfound.aspx", False)
        Else
            For Each row As System.Data.DataRow In serverDataTable.Rows
                ServerName.Text = row("ServerName").ToString() 
                Session("HANodeID") = row("HANodeID").ToString() 
                Session("ServerName") = row("ServerName").ToString() 
                Session("HANodeInstallPath") = row("InstallPath").ToString().ToLower()
                Session("PrimaryNodeInstallPath") = Request.PhysicalApplicationPath.ToLower()
            Next
        End If 

        serverDataTable.Dispose
    
    End Sub


    Protected Sub UpgradeButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles UpgradeButton.Click

        Dim TempUpgradeStage As String = ""
        Dim StartupScript As String
        Dim returnValue As String = ""
        Dim PowerShellScriptPath As String = ""
        Dim ScriptsFolder As String = System.Web.HttpContext.Current.Server.MapPath("/setup/scripts/")
        Dim myStreamReader As StreamReader
        Dim clearPSScript As String = ""

        TempUpgradeStage = UpgradeStage.Text

        If Me.BackupUserName.Text = "" or Me.BackupPassword.Text = "" 
            StartupScript = "ClearUpgradeStatus();"
            ScriptManager.RegisterStartupScript(Me, Me.GetType(), "myJavascript", StartupScript, True)
            Exit Sub
        End If

        System.Threading.Thread.Sleep(500)

        If Not TempUpgradeStage = ""
            Select Case TempUpgradeStage
                Case Is < 1
                    UpgradeStage.Text = "1"
                    StartupScript = "NextUpgradeStep('- Stopping Passwordstate Windows Services.....');"
                    ScriptManager.RegisterStartupScript(Me, Me.GetType(), "myJavascript", StartupScript, True)
                    
                Case Is < 2
                    UpgradeStage.Text = "2"
                    
                    PowerShellScriptPath = ScriptsFolder & "HA-Upgrade-StopServices.ps1"
                    If File.Exists(PowerShellScriptPath)
                        myStreamReader = File.OpenText(PowerShellScriptPath)
                        clearPSScript = myStreamReader.ReadToEnd()
                        myStreamReader.Close()
                        myStreamReader.Dispose()
                    End If
                    clearPSScript = ReplaceScriptVariables(clearPSScript, Session("ServerName"), "", "", Me.BackupUserName.Text, Me.BackupPassword.Text)
                    returnValue = Common.RunPowerShellScript(clearPSScript)
                    
                    If returnValue = "Success"
                        StartupScript = "NextUpgradeStep('- Backing up configuration files.....');"
                        ScriptManager.RegisterStartupScript(Me, Me.GetType(), "myJavascript", StartupScript, True)
                    Else
                        UpgradeError.Text = returnValue
                        StartupScript = "UpgradeError();"
                        ScriptManager.RegisterStartupScript(Me, Me.GetType(), "myJavascript", StartupScript, True)
                    End If
                    
                Case Is < 3
                    UpgradeStage.Text = "3"
                    
                    PowerShellScriptPath = ScriptsFolder & "HA-Upgrade-BackupConfigFiles.ps1"
                    If File.Exists(PowerShellScriptPath)
                        myStreamReader = File.OpenText(PowerShellScriptPath)
                        clearPSScript = myStreamReader.ReadToEnd()
                        myStreamReader.Close()
                        myStreamReader.Dispose()
                    End If
                    clearPSScript = ReplaceScriptVariables(clearPSScript, Session("ServerName"), Session("HANodeInstallPath"), Session("PrimaryNodeInstallPath"), Me.BackupUserName.Text, Me.BackupPassword.Text)
                    returnValue = Common.RunPowerShellScript(clearPSScript)
                    
                    If returnValue = "Success"
                        StartupScript = "NextUpgradeStep('- Deleting old files.....');"
                        ScriptManager.RegisterStartupScript(Me, Me.GetType(), "myJavascript", StartupScript, True)
                    Else
                        UpgradeError.Text = returnValue
                        StartupScript = "UpgradeError();"
                        ScriptManager.RegisterStartupScript(Me, Me.GetType(), "myJavascript", StartupScript, True)
                    End If
                
                Case Is < 4
                    UpgradeStage.Text = "4"
                    
                    PowerShellScriptPath = ScriptsFolder & "HA-Upgrade-DeleteFiles.ps1"
                    If File.Exists(PowerShellScriptPath)
                        myStreamReader = File.OpenText(PowerShellScriptPath)
                        clearPSScript = myStreamReader.ReadToEnd()
                        myStreamReader.Close()
                        myStreamReader.Dispose()
                    End If
                    clearPSScript = ReplaceScriptVariables(clearPSScript, Session("ServerName"), Session("HANodeInstallPath"), "", Me.BackupUserName.Text, Me.BackupPassword.Text)
                    returnValue = Common.RunPowerShellScript(clearPSScript)
                    
                    If returnValue = "Success"
                        StartupScript = "NextUpgradeStep('- Copying updated files files.....');"
                        ScriptManager.RegisterStartupScript(Me, Me.GetType(), "myJavascript", StartupScript, True)
                    Else
                        UpgradeError.Text = returnValue
                        StartupScript = "UpgradeError();"
                        ScriptManager.RegisterStartupScript(Me, Me.GetType(), "myJavascript", StartupScript, True)
                    End If
                
                Case Is < 5
                    UpgradeStage.Text = "5"
                    
                    PowerShellScriptPath = ScriptsFolder & "HA-Upgrade-CopyFiles.ps1"
                    If File.Exists(PowerShellScriptPath)
                        myStreamReader = File.OpenText(PowerShellScriptPath)
                        clearPSScript = myStreamReader.ReadToEnd()
                        myStreamReader.Close()
                        myStreamReader.Dispose()
                    End If
                    clearPSScript = ReplaceScriptVariables(clearPSScript, Session("ServerName"), Session("PrimaryNodeInstallPath"), Session("HANodeInstallPath"), Me.BackupUserName.Text, Me.BackupPassword.Text)
                    returnValue = Common.RunPowerShellScript(clearPSScript)
                    
                    If returnValue = "Success"
                        StartupScript = "NextUpgradeStep('- Restoring configuration files.....');"
                        ScriptManager.RegisterStartupScript(Me, Me.GetType(), "myJavascript", StartupScript, True)
                    Else
                        UpgradeError.Text = returnValue
                        StartupScript = "UpgradeError();"
                        ScriptManager.RegisterStartupScript(Me, Me.GetType(), "myJavascript", StartupScript, True)
                    End If
                
                Case Is < 6
                    UpgradeStage.Text = "6"
                    
                    PowerShellScriptPath = ScriptsFolder & "HA-Upgrade-RestoreConfigFiles.ps1"
                    If File.Exists(PowerShellScriptPath)
                        myStreamReader = File.OpenText(PowerShellScriptPath)
                        clearPSScript = myStreamReader.ReadToEnd()
                        myStreamReader.Close()
                        myStreamReader.Dispose()
                    End If
                    clearPSScript = ReplaceScriptVariables(clearPSScript, Session("ServerName"), Session("PrimaryNodeInstallPath"), Session("HANodeInstallPath"), Me.BackupUserName.Text, Me.BackupPassword.Text)
                    returnValue = Common.RunPowerShellScript(clearPSScript)
                    
                    If returnValue = "Success"
                        StartupScript = "NextUpgradeStep('- Starting Passwordstate Windows Services.....');"
                        ScriptManager.RegisterStartupScript(Me, Me.GetType(), "myJavascript", StartupScript, True)
                    Else
                        UpgradeError.Text = returnValue
                        StartupScript = "UpgradeError();"
                        ScriptManager.RegisterStartupScript(Me, Me.GetType(), "myJavascript", StartupScript, True)
                    End If
                
                Case Is < 7
                    UpgradeStage.Text = "7"
                    
                    PowerShellScriptPath = ScriptsFolder & "HA-Upgrade-StartServices.ps1"
                    If File.Exists(PowerShellScriptPath)
                        myStreamReader = File.OpenText(PowerShellScriptPath)
                        clearPSScript = myStreamReader.ReadToEnd()
                        myStreamReader.Close()
                        myStreamReader.Dispose()
                    End If
                    clearPSScript = ReplaceScriptVariables(clearPSScript, Session("ServerName"), "", "", Me.BackupUserName.Text, Me.BackupPassword.Text)
                    returnValue = Common.RunPowerShellScript(clearPSScript)
                    
                    If returnValue = "Success"
                        HighAvailability.UpdateHANodeBuildNo(Session("HANodeID"))
                        StartupScript = "UpgradeComplete();"
                        ScriptManager.RegisterStartupScript(Me, Me.GetType(), "myJavascript", StartupScript, True)
                    Else
                        UpgradeError.Text = returnValue
                        StartupScript = "UpgradeError();"
                        ScriptManager.RegisterStartupScript(Me, Me.GetType(), "myJavascript", StartupScript, True)
                    End If
            
            End Select 
        End If

    End Sub


    Function ReplaceScriptVariables(ByVal Script As String, ByVal HostName As String, ByVal SourceFolder As String, ByVal DestinationFolder As String, ByVal PrivilegedAccountUserName As String, ByVal PrivilegedAccountPassword As String) As String

        Dim tempScript As String = Script

        tempScript = Replace(tempScript, "[HostName]", QuoteScriptValue(HostName))
        tempScript = Replace(tempScript, "[SourceFolder]", QuoteScriptValue(SourceFolder))
        tempScript = Replace(tempScript, "[DestinationFolder]", QuoteScriptValue(DestinationFolder))
        tempScript = Replace(tempScript, "[PrivilegedAccountUserName]", QuoteScriptValue(PrivilegedAccountUserName))
        tempScript = Replace(tempScript, "[PrivilegedAccountPassword]", QuoteScriptValue(PrivilegedAccountPassword))

        ReplaceScriptVariables = tempScript

    End Function


    ' A value as it stands in the scripts' single-quoted strings: each of PowerShell's single quotes is doubled
    Function QuoteScriptValue(ByVal Value As String) As String

        QuoteScriptValue = Regex.Replace(Value & "", "['\u2018-\u201B]", "$0$0")

    End Function


#End Region


End Class
