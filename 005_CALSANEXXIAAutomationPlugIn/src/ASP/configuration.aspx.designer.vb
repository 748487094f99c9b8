Option Strict On
Option Explicit On

Imports CALSANEX.XIA.Automation.PlugIn
Imports System.Web.UI
Imports System.Web.UI.HtmlControls
Imports System.Web.UI.WebControls

Namespace Global.ASP

    <System.Runtime.CompilerServices.CompilerGlobalScope()>
    Public Class configuration_aspx
        Inherits configuration

        Private Shared initialized As Boolean
        Private Shared stringResource As Object
        Private Shared fileDependencies As Object
        Private Shared outputCacheSettings As OutputCacheParameters = Nothing

        <DebuggerNonUserCode()>
        Public Sub New()
            Me.AppRelativeVirtualPath = "~/configuration.aspx"
            If Not initialized Then
                stringResource = Me.ReadStringResource()
                Dim dependencies(7) As String
                dependencies(0) = "~/configuration.aspx"
                dependencies(1) = "~/configuration.aspx.vb"
                dependencies(2) = "~/controls/error/error.ascx"
                dependencies(3) = "~/controls/error/error.ascx.vb"
                dependencies(4) = "~/controls/header/header.ascx"
                dependencies(5) = "~/controls/header/header.ascx.vb"
                dependencies(6) = "~/controls/menu/menu.ascx"
                dependencies(7) = "~/controls/menu/menu.ascx.vb"
                fileDependencies = Me.GetWrappedFileDependencies(dependencies)
                initialized = True
            End If
            Me.Server.ScriptTimeout = 30000000
            If outputCacheSettings Is Nothing Then
                Dim cacheSettings As New OutputCacheParameters()
                cacheSettings.Location = OutputCacheLocation.None
                outputCacheSettings = cacheSettings
            End If
        End Sub

        Protected Overrides ReadOnly Property SupportAutoEvents As Boolean
            Get
                Return False
            End Get
        End Property

        <DebuggerNonUserCode()>
        Private Function BuildControlMeta() As HtmlMeta
            Dim meta As New HtmlMeta()
            DirectCast(meta, IAttributeAccessor).SetAttribute("http-equiv", "X-UA-Compatible")
            meta.Content = "IE=EmulateIE7"
            Return meta
        End Function

        <DebuggerNonUserCode()>
        Private Function BuildControlTitle() As HtmlTitle
            Dim pageTitle As New HtmlTitle()
            Dim parser As IParserAccessor = pageTitle
            parser.AddParsedSubObject(New LiteralControl("XIA Server Configuration"))
            Return pageTitle
        End Function

        <DebuggerNonUserCode()>
        Private Function BuildControlStyleLink() As HtmlLink
            Dim link As New HtmlLink()
            link.Href = "css/calsanex.css"
            DirectCast(link, IAttributeAccessor).SetAttribute("rel", "stylesheet")
            DirectCast(link, IAttributeAccessor).SetAttribute("type", "text/css")
            Return link
        End Function

        <DebuggerNonUserCode()>
        Private Function BuildControlTabStyleLink() As HtmlLink
            Dim link As New HtmlLink()
            link.Href = "css/tab.css"
            DirectCast(link, IAttributeAccessor).SetAttribute("rel", "stylesheet")
            DirectCast(link, IAttributeAccessor).SetAttribute("type", "text/css")
            Return link
        End Function

        <DebuggerNonUserCode()>
        Private Function BuildControlHead() As HtmlHead
            Dim head As New HtmlHead("head")
            Dim meta As HtmlMeta = BuildControlMeta()
            Dim parser As IParserAccessor = head
            parser.AddParsedSubObject(meta)
            Dim pageTitle As HtmlTitle = BuildControlTitle()
            parser.AddParsedSubObject(pageTitle)
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(4972, 306, True))
            Dim styleLink As HtmlLink = BuildControlStyleLink()
            parser.AddParsedSubObject(styleLink)
            Dim tabStyleLink As HtmlLink = BuildControlTabStyleLink()
            parser.AddParsedSubObject(tabStyleLink)
            Return head
        End Function

        <DebuggerNonUserCode()>
        Private Function BuildControlXIAHeader() As controls_header_header_ascx
            Dim headerControl As New controls_header_header_ascx()
            Me.XIAHeader = headerControl
            headerControl.InitializeAsUserControl(Me.Page)
            headerControl.ID = "XIAHeader"
            headerControl.ShowMenu = False
            headerControl.CustomInfo = "XIA Configuration"
            Return headerControl
        End Function

        <DebuggerNonUserCode()>
        Private Sub BuildBusyDialogClientEvents(ByVal clientEvents As ComponentArt.Web.UI.DialogClientEvents)
        End Sub

        <DebuggerNonUserCode()>
        Private Function BuildControlContent() As ComponentArt.Web.UI.ClientTemplate
            Dim template As New ComponentArt.Web.UI.ClientTemplate()
            Me.content = template
            DirectCast(template, Control).ID = "content"
            Dim parser As IParserAccessor = template
            parser.AddParsedSubObject(New LiteralControl(vbTab & vbCrLf & "            <div class=""busyContent"">" & vbCrLf & "                XIA is updating its configuration <br />Please wait..." & vbCrLf & "            </div>" & vbCrLf & "            "))
            Return template
        End Function

        <DebuggerNonUserCode()>
        Private Sub BuildBusyDialogClientTemplates(ByVal templates As ComponentArt.Web.UI.ClientTemplateCollection)
            Dim template As ComponentArt.Web.UI.ClientTemplate = BuildControlContent()
            templates.Add(template)
        End Sub

        <DebuggerNonUserCode()>
        Private Function BuildControlBusyDialog() As ComponentArt.Web.UI.Dialog
            Dim dialog As New ComponentArt.Web.UI.Dialog()
            Me.BusyDialog = dialog
            DirectCast(dialog, Control).ApplyStyleSheetSkin(Me)
            DirectCast(dialog, Control).ID = "BusyDialog"
            dialog.ModalMaskImage = "images/common/alpha.png"
            dialog.ContentClientTemplateId = "content"
            dialog.Modal = True
            dialog.HeaderCssClass = "BusyHeader"
            dialog.Alignment = ComponentArt.Web.UI.DialogAlignType.MiddleCentre
            dialog.RenderOverWindowedObjects = True
            DirectCast(dialog, WebControl).Width = New Unit(200.0, UnitType.Pixel)
            BuildBusyDialogClientEvents(dialog.ClientEvents)
            BuildBusyDialogClientTemplates(dialog.ClientTemplates)
            Return dialog
        End Function

        <DebuggerNonUserCode()>
        Private Function BuildControlImgConfig() As Image
            Dim configImage As New Image()
            Me.imgConfig = configImage
            configImage.ApplyStyleSheetSkin(Me)
            configImage.ID = "imgConfig"
            configImage.ImageUrl = "~/images/menu/options.gif"
            DirectCast(configImage, IAttributeAccessor).SetAttribute("align", "absmiddle")
            Return configImage
        End Function

        <DebuggerNonUserCode()>
        Private Function BuildDefaultTabLook() As ComponentArt.Web.UI.ItemLook
            Dim look As New ComponentArt.Web.UI.ItemLook()
            look.LookId = "DefaultTabLook"
            look.CssClass = "DefaultTab"
            look.HoverCssClass = "DefaultTabHover"
            look.LabelPaddingLeft = New Unit(10.0, UnitType.Pixel)
            look.LabelPaddingRight = New Unit(10.0, UnitType.Pixel)
            look.LabelPaddingTop = New Unit(5.0, UnitType.Pixel)
            look.LabelPaddingBottom = New Unit(4.0, UnitType.Pixel)
            look.LeftIconUrl = "tab_left_icon.gif"
            look.RightIconUrl = "tab_right_icon.gif"
            look.HoverLeftIconUrl = "hover_tab_left_icon.gif"
            look.RightIconHeight = New Unit(21.0, UnitType.Pixel)
            look.HoverRightIconUrl = "hover_tab_right_icon.gif"
            look.LeftIconWidth = New Unit(3.0, UnitType.Pixel)
            look.LeftIconHeight = New Unit(21.0, UnitType.Pixel)
            look.RightIconWidth = New Unit(3.0, UnitType.Pixel)
            Return look
        End Function

        <DebuggerNonUserCode()>
        Private Function BuildSelectedTabLook() As ComponentArt.Web.UI.ItemLook
            Dim look As New ComponentArt.Web.UI.ItemLook()
            look.LookId = "SelectedTabLook"
            look.CssClass = "SelectedTab"
            look.LabelPaddingLeft = New Unit(10.0, UnitType.Pixel)
            look.LabelPaddingRight = New Unit(10.0, UnitType.Pixel)
            look.LabelPaddingTop = New Unit(4.0, UnitType.Pixel)
            look.LabelPaddingBottom = New Unit(4.0, UnitType.Pixel)
            look.LeftIconUrl = "selected_tab_left_icon.gif"
            look.RightIconUrl = "selected_tab_right_icon.gif"
            look.LeftIconWidth = New Unit(3.0, UnitType.Pixel)
            look.LeftIconHeight = New Unit(21.0, UnitType.Pixel)
            look.RightIconWidth = New Unit(3.0, UnitType.Pixel)
            look.RightIconHeight = New Unit(21.0, UnitType.Pixel)
            Return look
        End Function

        <DebuggerNonUserCode()>
        Private Sub BuildTabStripItemLooks(ByVal looks As ComponentArt.Web.UI.ItemLookCollection)
            Dim defaultLook As ComponentArt.Web.UI.ItemLook = BuildDefaultTabLook()
            looks.Add(defaultLook)
            Dim selectedLook As ComponentArt.Web.UI.ItemLook = BuildSelectedTabLook()
            looks.Add(selectedLook)
        End Sub

        <DebuggerNonUserCode()>
        Private Function BuildControlTabServerConfig() As ComponentArt.Web.UI.TabStripTab
            Dim tab As New ComponentArt.Web.UI.TabStripTab()
            Me.tabServerConfig = tab
            DirectCast(tab, Control).ApplyStyleSheetSkin(Me)
            DirectCast(tab, ComponentArt.Web.UI.NavigationNode).ID = "tabServerConfig"
            tab.DefaultSubGroupTabSpacing = New Unit(1.0, UnitType.Pixel)
            tab.SubGroupTabSpacing = New Unit(1.0, UnitType.Pixel)
            DirectCast(tab, ComponentArt.Web.UI.NavigationNode).Text = "General"
            Return tab
        End Function

        <DebuggerNonUserCode()>
        Private Function BuildControlTabLicensing() As ComponentArt.Web.UI.TabStripTab
            Dim tab As New ComponentArt.Web.UI.TabStripTab()
            Me.tabLicensing = tab
            DirectCast(tab, Control).ApplyStyleSheetSkin(Me)
            DirectCast(tab, ComponentArt.Web.UI.NavigationNode).ID = "tabLicensing"
            tab.DefaultSubGroupTabSpacing = New Unit(1.0, UnitType.Pixel)
            tab.SubGroupTabSpacing = New Unit(1.0, UnitType.Pixel)
            DirectCast(tab, ComponentArt.Web.UI.NavigationNode).Text = "Licensing"
            Return tab
        End Function

        <DebuggerNonUserCode()>
        Private Function BuildControlTabMailSettings() As ComponentArt.Web.UI.TabStripTab
            Dim tab As New ComponentArt.Web.UI.TabStripTab()
            Me.tabMailSettings = tab
            DirectCast(tab, Control).ApplyStyleSheetSkin(Me)
            DirectCast(tab, ComponentArt.Web.UI.NavigationNode).ID = "tabMailSettings"
            tab.DefaultSubGroupTabSpacing = New Unit(1.0, UnitType.Pixel)
            tab.SubGroupTabSpacing = New Unit(1.0, UnitType.Pixel)
            DirectCast(tab, ComponentArt.Web.UI.NavigationNode).Text = "SMTP Settings"
            Return tab
        End Function

        <DebuggerNonUserCode()>
        Private Function BuildControlTabDebug() As ComponentArt.Web.UI.TabStripTab
            Dim tab As New ComponentArt.Web.UI.TabStripTab()
            Me.tabDebug = tab
            DirectCast(tab, Control).ApplyStyleSheetSkin(Me)
            DirectCast(tab, ComponentArt.Web.UI.NavigationNode).ID = "tabDebug"
            tab.DefaultSubGroupTabSpacing = New Unit(1.0, UnitType.Pixel)
            tab.SubGroupTabSpacing = New Unit(1.0, UnitType.Pixel)
            DirectCast(tab, ComponentArt.Web.UI.NavigationNode).Text = "Troubleshooting"
            Return tab
        End Function

        <DebuggerNonUserCode()>
        Private Sub BuildTabStripTabs(ByVal tabs As ComponentArt.Web.UI.TabStripTabCollection)
            Dim serverConfigTab As ComponentArt.Web.UI.TabStripTab = BuildControlTabServerConfig()
            tabs.Add(serverConfigTab)
            Dim licensingTab As ComponentArt.Web.UI.TabStripTab = BuildControlTabLicensing()
            tabs.Add(licensingTab)
            Dim mailSettingsTab As ComponentArt.Web.UI.TabStripTab = BuildControlTabMailSettings()
            tabs.Add(mailSettingsTab)
            Dim debugTab As ComponentArt.Web.UI.TabStripTab = BuildControlTabDebug()
            tabs.Add(debugTab)
        End Sub

        <DebuggerNonUserCode()>
        Private Function BuildControlTabStripConfig() As ComponentArt.Web.UI.TabStrip
            Dim tabStrip As New ComponentArt.Web.UI.TabStrip()
            Me.tabStrip_config = tabStrip
            DirectCast(tabStrip, Control).ApplyStyleSheetSkin(Me)
            DirectCast(tabStrip, Control).ID = "tabStrip_config"
            DirectCast(tabStrip, WebControl).CssClass = "TopGroup_Tab"
            DirectCast(tabStrip, ComponentArt.Web.UI.BaseMenu).DefaultItemLookId = "DefaultTabLook"
            DirectCast(tabStrip, ComponentArt.Web.UI.BaseMenu).DefaultSelectedItemLookId = "SelectedTabLook"
            DirectCast(tabStrip, ComponentArt.Web.UI.BaseMenu).DefaultDisabledItemLookId = "DisabledTabLook"
            tabStrip.DefaultGroupTabSpacing = New Unit(1.0, UnitType.Pixel)
            DirectCast(tabStrip, ComponentArt.Web.UI.BaseNavigator).ImagesBaseUrl = "images/tabstrip"
            DirectCast(tabStrip, ComponentArt.Web.UI.BaseNavigator).MultiPageId = "mpage_Config"
            DirectCast(tabStrip, ComponentArt.Web.UI.WebControl).ClientTarget = ComponentArt.Web.UI.ClientTargetLevel.Downlevel
            tabStrip.ScrollDownLookId = "DefaultTabLook"
            tabStrip.ScrollLeftLookId = "DefaultTabLook"
            tabStrip.ScrollRightLookId = "DefaultTabLook"
            tabStrip.ScrollUpLookId = "DefaultTabLook"
            tabStrip.TopGroupTabSpacing = New Unit(1.0, UnitType.Pixel)
            BuildTabStripItemLooks(DirectCast(tabStrip, ComponentArt.Web.UI.BaseMenu).ItemLooks)
            BuildTabStripTabs(tabStrip.Tabs)
            Return tabStrip
        End Function

        <DebuggerNonUserCode()>
        Private Function BuildControlTxtXIADescription() As TextBox
            Dim descriptionBox As New TextBox()
            Me.txtXIADescription = descriptionBox
            descriptionBox.ApplyStyleSheetSkin(Me)
            descriptionBox.ID = "txtXIADescription"
            descriptionBox.TextMode = TextBoxMode.MultiLine
            descriptionBox.Width = New Unit(700.0, UnitType.Pixel)
            descriptionBox.Height = New Unit(100.0, UnitType.Pixel)
            Return descriptionBox
        End Function

        <DebuggerNonUserCode()>
        Private Function BuildControlPgGeneral() As ComponentArt.Web.UI.PageView
            Dim pageView As New ComponentArt.Web.UI.PageView()
            Me.pgGeneral = pageView
            DirectCast(pageView, Control).ApplyStyleSheetSkin(Me)
            DirectCast(pageView, Control).ID = "pgGeneral"
            Dim parser As IParserAccessor = pageView
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        XIA Server Description<br />" & vbCrLf & "                        "))
            Dim descriptionBox As TextBox = BuildControlTxtXIADescription()
            parser.AddParsedSubObject(descriptionBox)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    "))
            Return pageView
        End Function

        <DebuggerNonUserCode()>
        Private Function BuildControlImgLicenceStatus() As Image
            Dim statusImage As New Image()
            Me.imgLicenceStatus = statusImage
            statusImage.ApplyStyleSheetSkin(Me)
            statusImage.ID = "imgLicenceStatus"
            statusImage.ImageAlign = ImageAlign.AbsMiddle
            Return statusImage
        End Function

        <DebuggerNonUserCode()>
        Private Function BuildControlLblLicenceStatus() As Label
            Dim statusLabel As New Label()
            Me.lblLicenceStatus = statusLabel
            statusLabel.ApplyStyleSheetSkin(Me)
            statusLabel.ID = "lblLicenceStatus"
            statusLabel.Text = ""
            Return statusLabel
        End Function

        <DebuggerNonUserCode()>
        Private Function BuildControlLblCustomerName() As Label
            Dim customerLabel As New Label()
            Me.lblCustomerName = customerLabel
            customerLabel.ApplyStyleSheetSkin(Me)
            customerLabel.ID = "lblCustomerName"
            customerLabel.Text = "Not Licensed"
            Return customerLabel
        End Function

        <DebuggerNonUserCode()>
        Private Function BuildControlUploadLicence() As FileUpload
            Dim licenceUpload As New FileUpload()
            Me.UploadLicence = licenceUpload
            licenceUpload.ApplyStyleSheetSkin(Me)
            licenceUpload.ID = "UploadLicence"
            DirectCast(licenceUpload, IAttributeAccessor).SetAttribute("size", "60")
            DirectCast(licenceUpload, IAttributeAccessor).SetAttribute("style", "font-family: arial; font-size: 11;")
            Return licenceUpload
        End Function

        <DebuggerNonUserCode()>
        Private Function BuildControlBtnUploadLicence() As Button
            Dim uploadButton As New Button()
            Me.btnUploadLicence = uploadButton
            uploadButton.ApplyStyleSheetSkin(Me)
            uploadButton.ID = "btnUploadLicence"
            uploadButton.Text = "Upload"
            DirectCast(uploadButton, IAttributeAccessor).SetAttribute("style", "height: 20px; font-size: 12px;")
            uploadButton.OnClientClick = "return confirm('Would you like to upload this Licence?\nThis will overwrite any existing Licence file.');"
            Return uploadButton
        End Function

        <DebuggerNonUserCode()>
        Private Function BuildControlLblUploadLicenceError() As Label
            Dim errorLabel As New Label()
            Me.lblUploadLicenceError = errorLabel
            errorLabel.ApplyStyleSheetSkin(Me)
            errorLabel.ID = "lblUploadLicenceError"
            errorLabel.Text = ""
            errorLabel.CssClass = "errortext"
            Return errorLabel
        End Function

        <DebuggerNonUserCode()>
        Private Function BuildControlPanelLicences() As Panel
            Dim licencesPanel As New Panel()
            Me.panelLicences = licencesPanel
            licencesPanel.ApplyStyleSheetSkin(Me)
            licencesPanel.ID = "panelLicences"
            DirectCast(licencesPanel, IAttributeAccessor).SetAttribute("style", "display:block;")
            Dim parser As IParserAccessor = licencesPanel
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        "))
            Return licencesPanel
        End Function

        <DebuggerNonUserCode()>
        Private Function BuildControlPgLicences() As ComponentArt.Web.UI.PageView
            Dim pageView As New ComponentArt.Web.UI.PageView()
            Me.pgLicences = pageView
            DirectCast(pageView, Control).ApplyStyleSheetSkin(Me)
            DirectCast(pageView, Control).ID = "pgLicences"
            Dim parser As IParserAccessor = pageView
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        <br />" & vbCrLf & "                        "))
            Dim statusImage As Image = BuildControlImgLicenceStatus()
            parser.AddParsedSubObject(statusImage)
            parser.AddParsedSubObject(New LiteralControl(" Product Licenced: "))
            Dim statusLabel As Label = BuildControlLblLicenceStatus()
            parser.AddParsedSubObject(statusLabel)
            parser.AddParsedSubObject(New LiteralControl("<p />" & vbCrLf & "                        <strong>Customer Name: </strong>  "))
            Dim customerLabel As Label = BuildControlLblCustomerName()
            parser.AddParsedSubObject(customerLabel)
            parser.AddParsedSubObject(New LiteralControl("<p />" & vbCrLf & "                        " & vbCrLf & "                        Upload New Licence File " & vbCrLf & "                         <br />" & vbCrLf & "                        "))
            Dim licenceUpload As FileUpload = BuildControlUploadLicence()
            parser.AddParsedSubObject(licenceUpload)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        "))
            Dim uploadButton As Button = BuildControlBtnUploadLicence()
            parser.AddParsedSubObject(uploadButton)
            parser.AddParsedSubObject(New LiteralControl("<br />" & vbCrLf & "                        "))
            Dim errorLabel As Label = BuildControlLblUploadLicenceError()
            parser.AddParsedSubObject(errorLabel)
            parser.AddParsedSubObject(New LiteralControl("<p />" & vbCrLf & "                        Installed Licences" & vbCrLf & "                        "))
            Dim licencesPanel As Panel = BuildControlPanelLicences()
            parser.AddParsedSubObject(licencesPanel)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        <p />" & vbCrLf & "            " & vbCrLf & "                        " & vbCrLf & "                        " & vbCrLf & "                    "))
            Return pageView
        End Function

        <DebuggerNonUserCode()>
        Private Function BuildControlTxtMailServer() As TextBox
            Dim serverBox As New TextBox()
            Me.txtMailServer = serverBox
            serverBox.ApplyStyleSheetSkin(Me)
            serverBox.ID = "txtMailServer"
            serverBox.Width = New Unit(400.0, UnitType.Pixel)
            Return serverBox
        End Function

        <DebuggerNonUserCode()>
        Private Function BuildControlTxtMailServerPort() As TextBox
            Dim portBox As New TextBox()
            Me.txtMailServerPort = portBox
            portBox.ApplyStyleSheetSkin(Me)
            portBox.ID = "txtMailServerPort"
            portBox.Text = "25"
            portBox.MaxLength = 5
            portBox.Width = New Unit(50.0, UnitType.Pixel)
            Return portBox
        End Function

        <DebuggerNonUserCode()>
        Private Function BuildControlTxtMailFrom() As TextBox
            Dim fromBox As New TextBox()
            Me.txtMailFrom = fromBox
            fromBox.ApplyStyleSheetSkin(Me)
            fromBox.ID = "txtMailFrom"
            fromBox.Width = New Unit(400.0, UnitType.Pixel)
            Return fromBox
        End Function

        <DebuggerNonUserCode()>
        Private Function BuildControlPgMailSettings() As ComponentArt.Web.UI.PageView
            Dim pageView As New ComponentArt.Web.UI.PageView()
            Me.pgMailSettings = pageView
            DirectCast(pageView, Control).ApplyStyleSheetSkin(Me)
            DirectCast(pageView, Control).ID = "pgMailSettings"
            Dim parser As IParserAccessor = pageView
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        " & vbCrLf & "                        " & vbCrLf & "                    " & vbCrLf & "                        SMTP Server Name or IP Address<br />" & vbCrLf & "                        "))
            Dim serverBox As TextBox = BuildControlTxtMailServer()
            parser.AddParsedSubObject(serverBox)
            parser.AddParsedSubObject(New LiteralControl("<p />" & vbCrLf & "                        " & vbCrLf & "                        SMTP Server Port<br />" & vbCrLf & "                        "))
            Dim portBox As TextBox = BuildControlTxtMailServerPort()
            parser.AddParsedSubObject(portBox)
            parser.AddParsedSubObject(New LiteralControl("<p />" & vbCrLf & "                        " & vbCrLf & "                        Email From<br />" & vbCrLf & "                        "))
            Dim fromBox As TextBox = BuildControlTxtMailFrom()
            parser.AddParsedSubObject(fromBox)
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(5278, 345, True))
            Return pageView
        End Function

        <DebuggerNonUserCode()>
        Private Function BuildControlLblTraceStatus() As Label
            Dim traceLabel As New Label()
            Me.lblTraceStatus = traceLabel
            traceLabel.ApplyStyleSheetSkin(Me)
            traceLabel.ID = "lblTraceStatus"
            traceLabel.Text = "-"
            Return traceLabel
        End Function

        <DebuggerNonUserCode()>
        Private Function BuildControlPanelSupportOptions() As Panel
            Dim supportPanel As New Panel()
            Me.panelSupportOptions = supportPanel
            supportPanel.ApplyStyleSheetSkin(Me)
            supportPanel.ID = "panelSupportOptions"
            supportPanel.GroupingText = "Trace Options"
            DirectCast(supportPanel, IAttributeAccessor).SetAttribute("style", "margin-top: 10px;")
            Dim parser As IParserAccessor = supportPanel
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                            <div style=""padding: 10px;"">" & vbCrLf & "                                "))
            Dim traceLabel As Label = BuildControlLblTraceStatus()
            parser.AddParsedSubObject(traceLabel)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                <br />" & vbCrLf & "                            </div>" & vbCrLf & "                        "))
            Return supportPanel
        End Function

        <DebuggerNonUserCode()>
        Private Function BuildControlPgDebug() As ComponentArt.Web.UI.PageView
            Dim pageView As New ComponentArt.Web.UI.PageView()
            Me.pgDebug = pageView
            DirectCast(pageView, Control).ApplyStyleSheetSkin(Me)
            DirectCast(pageView, Control).ID = "pgDebug"
            Dim parser As IParserAccessor = pageView
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        XIA Server Trouble Shooting Configuration <p />" & vbCrLf & vbCrLf & "                        "))
            Dim supportPanel As Panel = BuildControlPanelSupportOptions()
            parser.AddParsedSubObject(supportPanel)
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(5623, 329, True))
            Return pageView
        End Function

        <DebuggerNonUserCode()>
        Private Sub BuildMultiPageViews(ByVal pageViews As ComponentArt.Web.UI.PageViewCollection)
            Dim generalView As ComponentArt.Web.UI.PageView = BuildControlPgGeneral()
            pageViews.Add(DirectCast(generalView, Control))
            Dim licencesView As ComponentArt.Web.UI.PageView = BuildControlPgLicences()
            pageViews.Add(DirectCast(licencesView, Control))
            Dim mailSettingsView As ComponentArt.Web.UI.PageView = BuildControlPgMailSettings()
            pageViews.Add(DirectCast(mailSettingsView, Control))
            Dim debugView As ComponentArt.Web.UI.PageView = BuildControlPgDebug()
            pageViews.Add(DirectCast(debugView, Control))
        End Sub

        <DebuggerNonUserCode()>
        Private Function BuildControlMpageConfig() As ComponentArt.Web.UI.MultiPage
            Dim multiPage As New ComponentArt.Web.UI.MultiPage()
            Me.mpage_Config = multiPage
            DirectCast(multiPage, Control).ApplyStyleSheetSkin(Me)
            DirectCast(multiPage, Control).ID = "mpage_Config"
            BuildMultiPageViews(multiPage.PageViews)
            Return multiPage
        End Function

        <DebuggerNonUserCode()>
        Private Function BuildControlBtnCancel() As Button
            Dim cancelButton As New Button()
            Me.btnCancel = cancelButton
            cancelButton.ApplyStyleSheetSkin(Me)
            cancelButton.ID = "btnCancel"
            cancelButton.Text = "Cancel"
            cancelButton.OnClientClick = "BusyDialog.show();"
            Return cancelButton
        End Function

        <DebuggerNonUserCode()>
        Private Function BuildControlBtnSave() As Button
            Dim saveButton As New Button()
            Me.btnSave = saveButton
            saveButton.ApplyStyleSheetSkin(Me)
            saveButton.ID = "btnSave"
            saveButton.Text = " Save "
            saveButton.OnClientClick = "BusyDialog.show();"
            Return saveButton
        End Function

        <DebuggerNonUserCode()>
        Private Function BuildControlPanelWrapper() As Panel
            Dim wrapperPanel As New Panel()
            Me.panelWrapper = wrapperPanel
            wrapperPanel.ApplyStyleSheetSkin(Me)
            wrapperPanel.ID = "panelWrapper"
            Dim parser As IParserAccessor = wrapperPanel
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "        <div style=""margin-left: 5px; margin-bottom: 10px;"">" & vbCrLf & "              <!-- Start Configuration Tabs -->" & vbCrLf & "            "))
            Dim tabStrip As ComponentArt.Web.UI.TabStrip = BuildControlTabStripConfig()
            parser.AddParsedSubObject(tabStrip)
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(5952, 280, True))
            Dim multiPage As ComponentArt.Web.UI.MultiPage = BuildControlMpageConfig()
            parser.AddParsedSubObject(multiPage)
            parser.AddParsedSubObject(New LiteralControl(" " & vbCrLf & "            </div> " & vbCrLf & vbCrLf & "            <!-- Control Buttons -->" & vbCrLf & "            <div style=""width: 95%; text-align: right; padding-right: 20px; padding-top: 5px;"">" & vbCrLf & "                "))
            Dim cancelButton As Button = BuildControlBtnCancel()
            parser.AddParsedSubObject(cancelButton)
            parser.AddParsedSubObject(New LiteralControl("                " & vbCrLf & "                "))
            Dim saveButton As Button = BuildControlBtnSave()
            parser.AddParsedSubObject(saveButton)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "            </div> " & vbCrLf & vbCrLf & "        </div>" & vbCrLf & "    "))
            Return wrapperPanel
        End Function

        <DebuggerNonUserCode()>
        Private Function BuildControlXIAError() As controls_error_error_ascx
            Dim errorControl As New controls_error_error_ascx()
            Me.XIAError = errorControl
            errorControl.InitializeAsUserControl(Me.Page)
            errorControl.ID = "XIAError"
            errorControl.Visible = False
            Return errorControl
        End Function

        <DebuggerNonUserCode()>
        Private Function BuildControlFrmMaster() As HtmlForm
            Dim masterForm As New HtmlForm()
            Me.frmMaster = masterForm
            masterForm.ID = "frmMaster"
            Dim parser As IParserAccessor = masterForm
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "   " & vbCrLf & "    <!-- Header Controls -->" & vbCrLf & "    "))
            Dim headerControl As controls_header_header_ascx = BuildControlXIAHeader()
            parser.AddParsedSubObject(headerControl)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & "    <!-- Busy Dialog -->" & vbCrLf & "    "))
            Dim dialog As ComponentArt.Web.UI.Dialog = BuildControlBusyDialog()
            parser.AddParsedSubObject(dialog)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "    " & vbCrLf & "    <!-- The Command Menu -->" & vbCrLf & "    <div style=""background-image: url(images/menu/menubackground.gif); height: 20px; overflow: hidden; margin-bottom: 7px; padding-left: 10px; border-bottom: solid 1px #777777;""> " & vbCrLf & "         "))
            Dim configImage As Image = BuildControlImgConfig()
            parser.AddParsedSubObject(configImage)
            parser.AddParsedSubObject(New LiteralControl(" XIA Server Configuration" & vbCrLf & "    </div>" & vbCrLf & vbCrLf & "    " & vbCrLf & "    <!-- Main Content Starts -->" & vbCrLf & "    "))
            Dim wrapperPanel As Panel = BuildControlPanelWrapper()
            parser.AddParsedSubObject(wrapperPanel)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "    " & vbCrLf & "    <!-- Error Control -->" & vbCrLf & "    "))
            Dim errorControl As controls_error_error_ascx = BuildControlXIAError()
            parser.AddParsedSubObject(errorControl)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & "    "))
            Return masterForm
        End Function

        <DebuggerNonUserCode()>
        Private Function BuildControlXIABody() As HtmlGenericControl
            Dim bodyControl As New HtmlGenericControl("body")
            Me.XIABody = bodyControl
            bodyControl.ID = "XIABody"
            Dim parser As IParserAccessor = bodyControl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "    " & vbCrLf & "    <!-- Used to show that the system is transitioning -->" & vbCrLf & "    <div id=""transitionDiv"" class=""modalBackground"" style=""display: none;"">" & vbCrLf & "    </div>" & vbCrLf & vbCrLf & "    "))
            Dim masterForm As HtmlForm = BuildControlFrmMaster()
            parser.AddParsedSubObject(masterForm)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf))
            Return bodyControl
        End Function

        <DebuggerNonUserCode()>
        Private Sub BuildControlTree(ByVal targetPage As configuration_aspx)
            InitializeCulture()
            Dim parser As IParserAccessor = targetPage
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & "<!DOCTYPE html PUBLIC ""-//W3C//DTD XHTML 1.0 Transitional//EN"" ""http://www.w3.org/TR/xhtml1/DTD/xhtml1-transitional.dtd"">" & vbCrLf & vbCrLf & "<html xmlns=""http://www.w3.org/1999/xhtml"" >" & vbCrLf))
            Dim head As HtmlHead = BuildControlHead()
            parser.AddParsedSubObject(head)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf))
            Dim bodyControl As HtmlGenericControl = BuildControlXIABody()
            parser.AddParsedSubObject(bodyControl)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "</html>" & vbCrLf))
        End Sub

        <DebuggerNonUserCode()>
        Protected Overrides Sub FrameworkInitialize()
            MyBase.FrameworkInitialize()
            Me.SetStringResourcePointer(stringResource, 0)
            BuildControlTree(Me)
            Me.AddWrappedFileDependencies(fileDependencies)
            Me.InitOutputCache(outputCacheSettings)
            Me.Request.ValidateInput()
        End Sub

        <DebuggerNonUserCode()>
        Public Overrides Function GetTypeHashCode() As Integer
            Return 2100747036
        End Function

        <DebuggerNonUserCode()>
        Public Overrides Sub ProcessRequest(ByVal context As System.Web.HttpContext)
            MyBase.ProcessRequest(context)
        End Sub
    End Class
End Namespace
