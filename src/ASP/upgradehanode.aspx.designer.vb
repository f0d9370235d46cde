Imports System.Reflection
Imports System.Web.UI
Imports System.Web.UI.HtmlControls
Imports System.Web.UI.WebControls

Namespace ASP
    <System.Runtime.CompilerServices.CompilerGlobalScope()>
    Public Class admin_highavailability_upgradehanode_aspx
        Inherits Global.admin_highavailability_upgradehanode
        Implements System.Web.SessionState.IRequiresSessionState

        Private Shared __initialized As Boolean
        Private Shared __stringResource As Object
        Private Shared __fileDependencies As Object
        Private Shared __PageInspector_SetTraceDataMethod As MethodInfo = __PageInspector_LoadHelper("SetTraceData")
        Private Shared __PageInspector_BeginRenderTracingMethod As MethodInfo = __PageInspector_LoadHelper("BeginRenderTracing")
        Private Shared __PageInspector_EndRenderTracingMethod As MethodInfo = __PageInspector_LoadHelper("EndRenderTracing")

        <DebuggerNonUserCode()>
        Public Sub New()
            MyBase.New()
            Me.AppRelativeVirtualPath = "~/admin/highavailability/upgradehanode.aspx"
            If Not __initialized Then
                __stringResource = Me.ReadStringResource()
                Dim dependencies As String() = New String() {"~/admin/highavailability/upgradehanode.aspx", "~/admin/highavailability/upgradehanode.aspx.vb"}
                __fileDependencies = Me.GetWrappedFileDependencies(dependencies)
                __initialized = True
            End If
            Me.Server.ScriptTimeout = 30000000
        End Sub

        Protected Overrides ReadOnly Property SupportAutoEvents As Boolean
            Get
                Return False
            End Get
        End Property

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control2() As LiteralControl
            Dim ctrl As New LiteralControl(vbCrLf & vbCrLf & "<!DOCTYPE html>" & vbCrLf & vbCrLf & "<html xmlns=""http://www.w3.org/1999/xhtml"">" & vbCrLf)
            Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 246, 68, True})
            Return ctrl
        End Function

        Private Shared Function __PageInspector_LoadHelper(ByVal helperName As String) As MethodInfo
            Dim helperType As System.Type = System.Type.GetType("Microsoft.VisualStudio.Web.PageInspector.Runtime.WebForms.TraceHelpers, Microsoft.VisualStudio.Web.PageInspector.Tracing, Version=15.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a", False, False)
            If helperType IsNot Nothing Then
                Return helperType.GetMethod(helperName)
            Else
                Return Nothing
            End If
        End Function

        Private Sub __PageInspector_SetTraceData(ByVal parameters As Object())
            If __PageInspector_SetTraceDataMethod IsNot Nothing Then
                __PageInspector_SetTraceDataMethod.Invoke(Nothing, parameters)
            End If
        End Sub

        Private Sub __PageInspector_BeginRenderTracing(ByVal parameters As Object())
            If __PageInspector_BeginRenderTracingMethod IsNot Nothing Then
                __PageInspector_BeginRenderTracingMethod.Invoke(Nothing, parameters)
            End If
        End Sub

        Private Sub __PageInspector_EndRenderTracing(ByVal parameters As Object())
            If __PageInspector_EndRenderTracingMethod IsNot Nothing Then
                __PageInspector_EndRenderTracingMethod.Invoke(Nothing, parameters)
            End If
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control3() As HtmlLink
            Dim ctrl As New HtmlLink()
            CType(ctrl, IAttributeAccessor).SetAttribute("rel", "shortcut icon")
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "image/x-icon")
            ctrl.Href = "~/images/favicon.ico"
            Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 348, 76, False})
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control4() As HtmlLink
            Dim ctrl As New HtmlLink()
            ctrl.Href = "~/App_Themes/stylesheet-8000.css"
            CType(ctrl, IAttributeAccessor).SetAttribute("rel", "stylesheet")
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "text/css")
            Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 426, 81, False})
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control5() As LiteralControl
            Dim ctrl As New LiteralControl(vbCrLf & "<script type=""text/javascript"" src=""/App_JScript/jquery-1.12.4.min.js""></script>" & vbCrLf & "<script type=""text/javascript"" src=""/App_JScript/cs_library-8397.min.js""></script>" & vbCrLf & "    ")
            Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 507, 172, True})
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control6() As HtmlTitle
            Dim ctrl As New HtmlTitle()
            Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 679, 15, False})
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControllitHead() As Literal
            Dim ctrl As New Literal()
            Me.litHead = ctrl
            ctrl.ID = "litHead"
            Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 696, 43, False})
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control7() As LiteralControl
            Dim ctrl As New LiteralControl(vbCrLf & "<style type=""text/css"">" & vbCrLf & "html, body, form " & vbCrLf & "{" & vbCrLf & "height:100%;" & vbCrLf & "margin:0;" & vbCrLf & "padding:0;" & vbCrLf & "overflow:hidden;" & vbCrLf & "}" & vbCrLf & vbCrLf &
                "#wrapper {" & vbCrLf & "width: 100%;" & vbCrLf & "height: 100%;" & vbCrLf & "margin: auto;" & vbCrLf & "position: relative;" & vbCrLf & "}" & vbCrLf & vbCrLf &
                "#header {" & vbCrLf & "height: 72px !important;" & vbCrLf & "}" & vbCrLf & vbCrLf &
                "#headerTable {" & vbCrLf & "    height: 36px !important; /* 36 pixels less than #header  */" & vbCrLf & "}" & vbCrLf & vbCrLf &
                "#content {" & vbCrLf & "position:absolute;" & vbCrLf & "top: 74px !important;" & vbCrLf & "bottom: 40px !important;" & vbCrLf & "width:100%;" & vbCrLf & "overflow: none;" & vbCrLf & "}" & vbCrLf & vbCrLf &
                "#footer {" & vbCrLf & "height: 40px !important;" & vbCrLf & "width:100%;" & vbCrLf & "position:absolute;" & vbCrLf & "bottom:0;" & vbCrLf & "color: #fff;" & vbCrLf & "}      " & vbCrLf & "</style>" & vbCrLf & "     ")
            Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 739, 554, True})
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlRadCodeBlock1() As Telerik.Web.UI.RadCodeBlock
            Dim ctrl As New Telerik.Web.UI.RadCodeBlock()
            Me.RadCodeBlock1 = ctrl
            ctrl.ID = "RadCodeBlock1"
            ctrl.SetRenderMethodDelegate(New RenderMethod(AddressOf Me.__RenderRadCodeBlock1))
            Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 1293, 3559, False})
            Return ctrl
        End Function

        Private Sub __RenderRadCodeBlock1(ByVal __w As HtmlTextWriter, ByVal parameterContainer As System.Web.UI.Control)
            Me.__PageInspector_BeginRenderTracing(New Object() {__w, "/Passwordstate8/admin/highavailability/upgradehanode.aspx", 1349, 763, True})
            Me.WriteUTF8ResourceString(__w, 0, 763, True)
            Me.__PageInspector_EndRenderTracing(New Object() {__w})
            Me.__PageInspector_BeginRenderTracing(New Object() {__w, "/Passwordstate8/admin/highavailability/upgradehanode.aspx", 2112, 26, False})
            __w.Write(Me.UpgradeStage.ClientID)
            Me.__PageInspector_EndRenderTracing(New Object() {__w})
            Me.__PageInspector_BeginRenderTracing(New Object() {__w, "/Passwordstate8/admin/highavailability/upgradehanode.aspx", 2138, 216, True})
            __w.Write("').value;" & vbCrLf & "            $(""#UpgradeProgress"").append(message + ""\n"");" & vbCrLf & vbCrLf & "            //Keep the textbox scrolling so we can see the bottom entries as they are being added" & vbCrLf & "            var x = document.getElementById(""")
            Me.__PageInspector_EndRenderTracing(New Object() {__w})
            Me.__PageInspector_BeginRenderTracing(New Object() {__w, "/Passwordstate8/admin/highavailability/upgradehanode.aspx", 2354, 29, False})
            __w.Write(Me.UpgradeProgress.ClientID)
            Me.__PageInspector_EndRenderTracing(New Object() {__w})
            Me.__PageInspector_BeginRenderTracing(New Object() {__w, "/Passwordstate8/admin/highavailability/upgradehanode.aspx", 2383, 515, True})
            Me.WriteUTF8ResourceString(__w, 763, 515, True)
            Me.__PageInspector_EndRenderTracing(New Object() {__w})
            Me.__PageInspector_BeginRenderTracing(New Object() {__w, "/Passwordstate8/admin/highavailability/upgradehanode.aspx", 2898, 29, False})
            __w.Write(Me.UpgradeProgress.ClientID)
            Me.__PageInspector_EndRenderTracing(New Object() {__w})
            Me.__PageInspector_BeginRenderTracing(New Object() {__w, "/Passwordstate8/admin/highavailability/upgradehanode.aspx", 2927, 533, True})
            Me.WriteUTF8ResourceString(__w, 1278, 533, True)
            Me.__PageInspector_EndRenderTracing(New Object() {__w})
            Me.__PageInspector_BeginRenderTracing(New Object() {__w, "/Passwordstate8/admin/highavailability/upgradehanode.aspx", 3460, 26, False})
            __w.Write(Me.UpgradeError.ClientID)
            Me.__PageInspector_EndRenderTracing(New Object() {__w})
            Me.__PageInspector_BeginRenderTracing(New Object() {__w, "/Passwordstate8/admin/highavailability/upgradehanode.aspx", 3486, 472, True})
            Me.WriteUTF8ResourceString(__w, 1811, 472, True)
            Me.__PageInspector_EndRenderTracing(New Object() {__w})
            Me.__PageInspector_BeginRenderTracing(New Object() {__w, "/Passwordstate8/admin/highavailability/upgradehanode.aspx", 3958, 29, False})
            __w.Write(Me.UpgradeProgress.ClientID)
            Me.__PageInspector_EndRenderTracing(New Object() {__w})
            Me.__PageInspector_BeginRenderTracing(New Object() {__w, "/Passwordstate8/admin/highavailability/upgradehanode.aspx", 3987, 842, True})
            Me.WriteUTF8ResourceString(__w, 2283, 842, True)
            Me.__PageInspector_EndRenderTracing(New Object() {__w})
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControlHead1() As HtmlHead
            Dim ctrl As New HtmlHead("head")
            Me.Head1 = ctrl
            ctrl.ID = "Head1"
            Dim parser As IParserAccessor = CType(ctrl, IParserAccessor)
            parser.AddParsedSubObject(Me.__BuildControl__control3())
            parser.AddParsedSubObject(Me.__BuildControl__control4())
            parser.AddParsedSubObject(Me.__BuildControl__control5())
            parser.AddParsedSubObject(Me.__BuildControl__control6())
            parser.AddParsedSubObject(Me.__BuildControllitHead())
            parser.AddParsedSubObject(Me.__BuildControl__control7())
            parser.AddParsedSubObject(Me.__BuildControlRadCodeBlock1())
            Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 314, 4547, False})
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control8() As LiteralControl
            Dim ctrl As New LiteralControl(vbCrLf & "<body class=""PageBackground"">" & vbCrLf)
            Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 4861, 33, True})
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control9() As LiteralControl
            Dim ctrl As New LiteralControl(vbCrLf & "    ")
            Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 4926, 6, True})
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlRadScriptManager1() As Telerik.Web.UI.RadScriptManager
            Dim ctrl As New Telerik.Web.UI.RadScriptManager()
            Me.RadScriptManager1 = ctrl
            ctrl.ID = "RadScriptManager1"
            ctrl.AsyncPostBackTimeout = 3600
            Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 4932, 119, False})
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control10() As LiteralControl
            Dim ctrl As New LiteralControl(vbCrLf & "    ")
            Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 5051, 6, True})
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control14() As Telerik.Web.UI.AjaxUpdatedControl
            Dim ctrl As New Telerik.Web.UI.AjaxUpdatedControl()
            ctrl.ControlID = "MainPanel"
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control15() As Telerik.Web.UI.AjaxUpdatedControl
            Dim ctrl As New Telerik.Web.UI.AjaxUpdatedControl()
            ctrl.ControlID = "UpgradeStage"
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control13(ByVal __ctrl As Telerik.Web.UI.AjaxUpdatedControlsCollection)
            __ctrl.Add(Me.__BuildControl__control14())
            __ctrl.Add(Me.__BuildControl__control15())
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control12() As Telerik.Web.UI.AjaxSetting
            Dim setting As New Telerik.Web.UI.AjaxSetting()
            setting.AjaxControlID = "BeginUpgradeButton"
            Me.__BuildControl__control13(setting.UpdatedControls)
            Return setting
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control18() As Telerik.Web.UI.AjaxUpdatedControl
            Dim ctrl As New Telerik.Web.UI.AjaxUpdatedControl()
            ctrl.ControlID = "StatusLabel"
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control19() As Telerik.Web.UI.AjaxUpdatedControl
            Dim ctrl As New Telerik.Web.UI.AjaxUpdatedControl()
            ctrl.ControlID = "UpgradeStage"
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control20() As Telerik.Web.UI.AjaxUpdatedControl
            Dim ctrl As New Telerik.Web.UI.AjaxUpdatedControl()
            ctrl.ControlID = "UpgradeError"
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control17(ByVal __ctrl As Telerik.Web.UI.AjaxUpdatedControlsCollection)
            __ctrl.Add(Me.__BuildControl__control18())
            __ctrl.Add(Me.__BuildControl__control19())
            __ctrl.Add(Me.__BuildControl__control20())
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control16() As Telerik.Web.UI.AjaxSetting
            Dim setting As New Telerik.Web.UI.AjaxSetting()
            setting.AjaxControlID = "UpgradeButton"
            Me.__BuildControl__control17(setting.UpdatedControls)
            Return setting
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control11(ByVal __ctrl As Telerik.Web.UI.AjaxSettingsCollection)
            __ctrl.Add(Me.__BuildControl__control12())
            __ctrl.Add(Me.__BuildControl__control16())
        End Sub

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control21(ByVal __ctrl As Telerik.Web.UI.AjaxClientEvents)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControlRadAjaxManager1() As Telerik.Web.UI.RadAjaxManager
            Dim ctrl As New Telerik.Web.UI.RadAjaxManager()
            Me.RadAjaxManager1 = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "RadAjaxManager1"
            CType(ctrl, IAttributeAccessor).SetAttribute("AsyncPostBackTimeout", "3600")
            Me.__BuildControl__control11(ctrl.AjaxSettings)
            Me.__BuildControl__control21(ctrl.ClientEvents)
            Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 5057, 920, False})
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control22() As LiteralControl
            Dim ctrl As New LiteralControl(vbCrLf & "    <div style=""height: 100%;"" class=""PageBackground"">" & vbCrLf & "    <div id=""outerPageContainer"" class=""outerPageContainer"">" & vbCrLf & "        ")
            Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 5977, 128, True})
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control23() As LiteralControl
            Dim ctrl As New LiteralControl(vbCrLf & "        <div id=""innerPageContainer"" class=""innerPageContainer"" style=""overflow: visible;"">" & vbCrLf & "            <div id=""paddingContainer"" class=""paddingContainer"">" & vbCrLf & vbCrLf & "                    <div class=""title"">")
            Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 6205, 202, True})
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlImage2() As System.Web.UI.WebControls.Image
            Dim ctrl As New System.Web.UI.WebControls.Image()
            Me.Image2 = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "Image2"
            ctrl.ImageUrl = "~/images/black-building-16.png"
            ctrl.ImageAlign = System.Web.UI.WebControls.ImageAlign.Baseline
            Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 6407, 104, False})
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control24() As LiteralControl
            Dim ctrl As New LiteralControl("&nbsp;Upgrade High Availability Node</div> " & vbCrLf & "                    <div class=""line"" style=""width: 300px;""></div>" & vbCrLf & "                     To upgrade the High Availability server <strong>'")
            Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 6511, 183, True})
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlServerName() As Label
            Dim ctrl As New Label()
            Me.ServerName = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "ServerName"
            Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 6694, 54, False})
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control25() As LiteralControl
            Dim ctrl As New LiteralControl("'</strong> please click on the <strong>'Start Upgrade'</strong> button at the bottom of the page." & vbCrLf & "                    <br /><br />" & vbCrLf & "            " & vbCrLf & "                    ")
            Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 6748, 167, True})
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control26() As LiteralControl
            Dim ctrl As New LiteralControl(vbCrLf & "                                            " & vbCrLf & "                        ")
            Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 6951, 72, True})
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control28() As Telerik.Web.UI.RadTab
            Dim tab As New Telerik.Web.UI.RadTab()
            tab.ApplyStyleSheetSkin(Me)
            tab.Text = "Upgrade High Availability Node"
            Me.__PageInspector_SetTraceData(New Object() {tab, Nothing, 7273, 71, False})
            Return tab
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control27(ByVal __ctrl As Telerik.Web.UI.RadTabCollection)
            __ctrl.Add(Me.__BuildControl__control28())
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControlRadTabStrip1() As Telerik.Web.UI.RadTabStrip
            Dim ctrl As New Telerik.Web.UI.RadTabStrip()
            Me.RadTabStrip1 = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "RadTabStrip1"
            ctrl.Orientation = Telerik.Web.UI.TabStripOrientation.HorizontalTop
            ctrl.SelectedIndex = 1
            ctrl.MultiPageID = "RadMultiPage1"
            ctrl.Skin = "Metro"
            ctrl.CausesValidation = False
            ctrl.Width = New Unit(822.0R, UnitType.Pixel)
            Me.__BuildControl__control27(ctrl.Tabs)
            Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 7023, 406, False})
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control29() As LiteralControl
            Dim ctrl As New LiteralControl(vbCrLf & "                         <!-- no spaces between the tabstrip and multipage, in order to remove unnecessary whitespace -->" & vbCrLf & "                        ")
            Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 7429, 149, True})
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control30() As LiteralControl
            Dim ctrl As New LiteralControl(vbCrLf & "               " & vbCrLf & "                            <!-- Beginning of Perform Upgrade Tab -->" & vbCrLf & "                            ")
            Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 7687, 118, True})
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control31() As LiteralControl
            Dim ctrl As New LiteralControl(vbCrLf & "                                <div style=""padding: 10px; padding-right: 0px;"">" & vbCrLf & vbCrLf &
                "                                    Each of the six different stages of the upgrade process will be logged below under 'Upgrade Progress'.<br />" & vbCrLf &
                "                                    <br />" & vbCrLf &
                "                                    <fieldset style=""width: 753px; height: 100%;"">" & vbCrLf &
                "                                        <legend>Upgrade Account</legend>" & vbCrLf &
                "                                        <div style=""padding: 10px;"">" & vbCrLf & vbCrLf &
                "                                            ")
            Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 7914, 550, True})
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control32() As LiteralControl
            Dim ctrl As New LiteralControl(vbCrLf & "                                                <img src=""/images/red-info-16.png"" />&nbsp;Note: It appears you do not have an account specified on the screen Administration -> Backups and Upgrades to perform upgrades, so you will need to specify one here." & vbCrLf &
                "                                                <br /><br />" & vbCrLf &
                "                                            ")
            Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 8524, 366, True})
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlNoBackupAccountDiv() As HtmlGenericControl
            Dim ctrl As New HtmlGenericControl("div")
            Me.NoBackupAccountDiv = ctrl
            ctrl.ID = "NoBackupAccountDiv"
            ctrl.Visible = False
            Dim parser As IParserAccessor = CType(ctrl, IParserAccessor)
            parser.AddParsedSubObject(Me.__BuildControl__control32())
            Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 8464, 432, False})
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control33() As LiteralControl
            Dim ctrl As New LiteralControl(vbCrLf & "                                            ")
            Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 8896, 46, True})
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control34() As LiteralControl
            Dim ctrl As New LiteralControl(vbCrLf & "                                                The account below from the Backup Settings screen below will be used for the upgrade." & vbCrLf &
                "                                                <br /><br />" & vbCrLf &
                "                                            ")
            Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 8999, 243, True})
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlBackupAccountDiv() As HtmlGenericControl
            Dim ctrl As New HtmlGenericControl("div")
            Me.BackupAccountDiv = ctrl
            ctrl.ID = "BackupAccountDiv"
            ctrl.Visible = True
            Dim parser As IParserAccessor = CType(ctrl, IParserAccessor)
            parser.AddParsedSubObject(Me.__BuildControl__control34())
            Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 8942, 306, False})
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control35() As LiteralControl
            Dim ctrl As New LiteralControl(vbCrLf & "                                            <table style=""padding: 0px; border: 0px;"">" & vbCrLf &
                "                                                <tr>" & vbCrLf &
                "                                                    <td style=""vertical-align: top;""><strong>Username:</strong><br />" & vbCrLf &
                "                                                        ")
            Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 9248, 319, True})
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlBackupUserName() As TextBox
            Dim ctrl As New TextBox()
            Me.BackupUserName = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "BackupUserName"
            ctrl.Width = New Unit(280.0R, UnitType.Pixel)
            ctrl.MaxLength = 100
            Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 9567, 92, False})
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control36() As LiteralControl
            Dim ctrl As New LiteralControl(vbCrLf & "                                                        <br />" & vbCrLf &
                "                                                        * Specify in the format of &lt;domain&gt;\&lt;username&gt;" & vbCrLf &
                "                                                    </td>" & vbCrLf &
                "                                                    <td style=""vertical-align: top; width: 15px;""></td>" & vbCrLf &
                "                                                    <td style=""vertical-align: top;""><strong>Password:</strong><br />" & vbCrLf &
                "                                                        ")
            Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 9659, 521, True})
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlBackupPassword() As TextBox
            Dim ctrl As New TextBox()
            Me.BackupPassword = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "BackupPassword"
            ctrl.Width = New Unit(280.0R, UnitType.Pixel)
            ctrl.MaxLength = 100
            ctrl.TextMode = TextBoxMode.Password
            Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 10180, 112, False})
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control37() As LiteralControl
            Dim ctrl As New LiteralControl("</td>" & vbCrLf &
                "                                                </tr>" & vbCrLf &
                "                                            </table>" & vbCrLf & vbCrLf &
                "                                        </div>" & vbCrLf &
                "                                    </fieldset>" & vbCrLf &
                "                                                                       " & vbCrLf &
                "                                    <br />" & vbCrLf &
                "                                    <strong>Upgrade Progress</strong><br />" & vbCrLf &
                "                                    ")
            Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 10292, 445, True})
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlUpgradeProgress() As TextBox
            Dim ctrl As New TextBox()
            Me.UpgradeProgress = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "UpgradeProgress"
            ctrl.Width = New Unit(770.0R, UnitType.Pixel)
            ctrl.Height = New Unit(290.0R, UnitType.Pixel)
            ctrl.TextMode = TextBoxMode.MultiLine
            ctrl.Rows = 14
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "line-height: 20px;")
            Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 10737, 181, False})
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control38() As LiteralControl
            Dim ctrl As New LiteralControl(vbCrLf & "                            </div>" & vbCrLf & "                            ")
            Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 10918, 66, True})
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlUpgradePage() As Telerik.Web.UI.RadPageView
            Dim ctrl As New Telerik.Web.UI.RadPageView()
            Me.UpgradePage = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "UpgradePage"
            ctrl.Selected = True
            ctrl.BackColor = System.Drawing.Color.White
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "z-index: 100;")
            Dim parser As IParserAccessor = CType(ctrl, IParserAccessor)
            parser.AddParsedSubObject(Me.__BuildControl__control31())
            parser.AddParsedSubObject(Me.__BuildControlNoBackupAccountDiv())
            parser.AddParsedSubObject(Me.__BuildControl__control33())
            parser.AddParsedSubObject(Me.__BuildControlBackupAccountDiv())
            parser.AddParsedSubObject(Me.__BuildControl__control35())
            parser.AddParsedSubObject(Me.__BuildControlBackupUserName())
            parser.AddParsedSubObject(Me.__BuildControl__control36())
            parser.AddParsedSubObject(Me.__BuildControlBackupPassword())
            parser.AddParsedSubObject(Me.__BuildControl__control37())
            parser.AddParsedSubObject(Me.__BuildControlUpgradeProgress())
            parser.AddParsedSubObject(Me.__BuildControl__control38())
            Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 7805, 3201, False})
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control39() As LiteralControl
            Dim ctrl As New LiteralControl(vbCrLf & "                            <!-- End of Perform Upgrade Tab -->" & vbCrLf & vbCrLf & "                        ")
            Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 11006, 93, True})
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlRadMultiPage1() As Telerik.Web.UI.RadMultiPage
            Dim ctrl As New Telerik.Web.UI.RadMultiPage()
            Me.RadMultiPage1 = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "RadMultiPage1"
            ctrl.SelectedIndex = 0
            ctrl.Width = New Unit(820.0R, UnitType.Pixel)
            ctrl.CssClass = "multiPage"
            Dim literal As LiteralControl = Me.__BuildControl__control30()
            Dim parser As IParserAccessor = CType(ctrl, IParserAccessor)
            parser.AddParsedSubObject(literal)
            parser.AddParsedSubObject(Me.__BuildControlUpgradePage())
            parser.AddParsedSubObject(Me.__BuildControl__control39())
            Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 7578, 3544, False})
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control40() As LiteralControl
            Dim ctrl As New LiteralControl(vbCrLf & "                        <table cellpadding=""0"" cellspacing=""0"" border=""0"" style=""width: 823px; padding-top: 8px;"">" & vbCrLf &
                "                            <tr>" & vbCrLf &
                "                                 <td>" & vbCrLf &
                "                                    ")
            Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 11122, 227, True})
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlStatusLabel() As Label
            Dim ctrl As New Label()
            Me.StatusLabel = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "StatusLabel"
            ctrl.Text = "Status:" & ChrW(160)
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "float: left;")
            Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 11349, 97, False})
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlloadingImage1() As System.Web.UI.WebControls.Image
            Dim ctrl As New System.Web.UI.WebControls.Image()
            Me.loadingImage1 = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "loadingImage1"
            ctrl.ImageUrl = "~/images/loading.gif"
            ctrl.CssClass = ""
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "display: none; padding-left: 10px; padding-top: 4px;")
            Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 11446, 152, False})
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control41() As LiteralControl
            Dim ctrl As New LiteralControl(vbCrLf & "                                </td>" & vbCrLf & "                                <td align=""right"">" & vbCrLf & "                                    ")
            Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 11598, 129, True})
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control42() As LiteralControl
            Dim ctrl As New LiteralControl("Start Upgrade")
            Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 11847, 13, True})
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlBeginUpgradeButton() As LinkButton
            Dim ctrl As New LinkButton()
            Me.BeginUpgradeButton = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "BeginUpgradeButton"
            ctrl.CssClass = "stLink2"
            ctrl.OnClientClick = "StartUpgrade(); return false;"
            Dim parser As IParserAccessor = CType(ctrl, IParserAccessor)
            parser.AddParsedSubObject(Me.__BuildControl__control42())
            Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 11727, 150, False})
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control43() As LiteralControl
            Dim ctrl As New LiteralControl(vbCrLf & "                                </td>" & vbCrLf & "                            </tr>" & vbCrLf & "                        </table>" & vbCrLf & vbCrLf & "                    ")
            Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 11877, 132, True})
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlUpgradeDiv() As HtmlGenericControl
            Dim ctrl As New HtmlGenericControl("div")
            Me.UpgradeDiv = ctrl
            ctrl.ID = "UpgradeDiv"
            Dim literal As LiteralControl = Me.__BuildControl__control26()
            Dim parser As IParserAccessor = CType(ctrl, IParserAccessor)
            parser.AddParsedSubObject(literal)
            parser.AddParsedSubObject(Me.__BuildControlRadTabStrip1())
            parser.AddParsedSubObject(Me.__BuildControl__control29())
            parser.AddParsedSubObject(Me.__BuildControlRadMultiPage1())
            parser.AddParsedSubObject(Me.__BuildControl__control40())
            parser.AddParsedSubObject(Me.__BuildControlStatusLabel())
            parser.AddParsedSubObject(Me.__BuildControlloadingImage1())
            parser.AddParsedSubObject(Me.__BuildControl__control41())
            parser.AddParsedSubObject(Me.__BuildControlBeginUpgradeButton())
            parser.AddParsedSubObject(Me.__BuildControl__control43())
            Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 6915, 5100, False})
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control44() As LiteralControl
            Dim ctrl As New LiteralControl(vbCrLf & "                    <br /><br /><br />" & vbCrLf & vbCrLf & "        </div>" & vbCrLf & "        </div>" & vbCrLf & "    ")
            Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 12015, 80, True})
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlMainPanel() As Telerik.Web.UI.RadAjaxPanel
            Dim ctrl As New Telerik.Web.UI.RadAjaxPanel()
            Me.MainPanel = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "MainPanel"
            ctrl.Width = New Unit(100.0R, UnitType.Percentage)
            ctrl.Height = New Unit(100.0R, UnitType.Percentage)
            ctrl.CssClass = "mainPanel"
            Dim literal As LiteralControl = Me.__BuildControl__control23()
            Dim parser As IParserAccessor = CType(ctrl, IParserAccessor)
            parser.AddParsedSubObject(literal)
            parser.AddParsedSubObject(Me.__BuildControlImage2())
            parser.AddParsedSubObject(Me.__BuildControl__control24())
            parser.AddParsedSubObject(Me.__BuildControlServerName())
            parser.AddParsedSubObject(Me.__BuildControl__control25())
            parser.AddParsedSubObject(Me.__BuildControlUpgradeDiv())
            parser.AddParsedSubObject(Me.__BuildControl__control44())
            Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 6105, 6013, False})
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control45() As LiteralControl
            Dim ctrl As New LiteralControl(vbCrLf & "    </div>" & vbCrLf & vbCrLf & "    ")
            Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 12118, 20, True})
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlUpgradeButton() As LinkButton
            Dim ctrl As New LinkButton()
            Me.UpgradeButton = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "UpgradeButton"
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "display: none;")
            Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 12138, 90, False})
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control46() As LiteralControl
            Dim ctrl As New LiteralControl(vbCrLf & "   ")
            Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 12228, 5, True})
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlUpgradeError() As TextBox
            Dim ctrl As New TextBox()
            Me.UpgradeError = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "UpgradeError"
            ctrl.Text = ""
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "display: none;")
            Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 12233, 91, False})
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control47() As LiteralControl
            Dim ctrl As New LiteralControl(vbCrLf & "    ")
            Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 12324, 6, True})
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlUpgradeStage() As TextBox
            Dim ctrl As New TextBox()
            Me.UpgradeStage = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "UpgradeStage"
            ctrl.Text = ""
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "display: none;")
            ctrl.Text = "0"
            Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 12330, 92, False})
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control48() As LiteralControl
            Dim ctrl As New LiteralControl(vbCrLf & "        ")
            Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 12422, 10, True})
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlPopUpMessage() As HtmlGenericControl
            Dim ctrl As New HtmlGenericControl("div")
            Me.PopUpMessage = ctrl
            ctrl.ID = "PopUpMessage"
            CType(ctrl, IAttributeAccessor).SetAttribute("class", "popupmessage")
            Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 12432, 65, False})
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control49() As LiteralControl
            Dim ctrl As New LiteralControl(" <!-- This is needed here, because the top.PopUpMessage() is not available from this screen  -->" & vbCrLf)
            Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 12497, 98, True})
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlform1() As HtmlForm
            Dim ctrl As New HtmlForm()
            Me.form1 = ctrl
            ctrl.ID = "form1"
            Dim literal As LiteralControl = Me.__BuildControl__control9()
            Dim parser As IParserAccessor = CType(ctrl, IParserAccessor)
            parser.AddParsedSubObject(literal)
            parser.AddParsedSubObject(Me.__BuildControlRadScriptManager1())
            parser.AddParsedSubObject(Me.__BuildControl__control10())
            parser.AddParsedSubObject(Me.__BuildControlRadAjaxManager1())
            parser.AddParsedSubObject(Me.__BuildControl__control22())
            parser.AddParsedSubObject(Me.__BuildControlMainPanel())
            parser.AddParsedSubObject(Me.__BuildControl__control45())
            parser.AddParsedSubObject(Me.__BuildControlUpgradeButton())
            parser.AddParsedSubObject(Me.__BuildControl__control46())
            parser.AddParsedSubObject(Me.__BuildControlUpgradeError())
            parser.AddParsedSubObject(Me.__BuildControl__control47())
            parser.AddParsedSubObject(Me.__BuildControlUpgradeStage())
            parser.AddParsedSubObject(Me.__BuildControl__control48())
            parser.AddParsedSubObject(Me.__BuildControlPopUpMessage())
            parser.AddParsedSubObject(Me.__BuildControl__control49())
            Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 4894, 7708, False})
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control50() As LiteralControl
            Dim ctrl As New LiteralControl("            " & vbCrLf & "</body>" & vbCrLf & "</html>" & vbCrLf & vbCrLf)
            Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 12602, 34, True})
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControlTree(ByVal __ctrl As admin_highavailability_upgradehanode_aspx)
            __ctrl.ViewStateEncryptionMode = System.Web.UI.ViewStateEncryptionMode.Always
            Me.InitializeCulture()
            Dim literal As LiteralControl = Me.__BuildControl__control2()
            Dim parser As IParserAccessor = CType(__ctrl, IParserAccessor)
            parser.AddParsedSubObject(literal)
            parser.AddParsedSubObject(Me.__BuildControlHead1())
            parser.AddParsedSubObject(Me.__BuildControl__control8())
            parser.AddParsedSubObject(Me.__BuildControlform1())
            parser.AddParsedSubObject(Me.__BuildControl__control50())
        End Sub

        <DebuggerNonUserCode()>
        Protected Overrides Sub FrameworkInitialize()
            MyBase.FrameworkInitialize()
            Me.SetStringResourcePointer(__stringResource, 0)
            Me.__BuildControlTree(Me)
            Me.AddWrappedFileDependencies(__fileDependencies)
        End Sub

        <DebuggerNonUserCode()>
        Public Overrides Function GetTypeHashCode() As Integer
            Return -1062485784
        End Function

        <DebuggerNonUserCode()>
        Public Overrides Sub ProcessRequest(ByVal context As System.Web.HttpContext)
            MyBase.ProcessRequest(context)
        End Sub
    End Class
End Namespace
