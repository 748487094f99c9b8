Imports CALSANEX.XIA.Web.Controls
Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports System.Xml.XPath

Partial Class controls_AuditViewer_AuditViewer
    Inherits System.Web.UI.UserControl

    Dim XIACore As New XIACore
    Dim AuditDirectory As String

#Region "Properties"
    ''' <summary>
    ''' Returns the current ASP.NET profile
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Protected ReadOnly Property Profile() As System.Web.Profile.DefaultProfile
        Get
            Return CType(Context.Profile, System.Web.Profile.DefaultProfile)
        End Get
    End Property

    ''' <summary>
    ''' Returns the current application instance
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Protected ReadOnly Property ApplicationInstance() As ASP.global_asax
        Get
            Return CType(Context.ApplicationInstance, ASP.global_asax)
        End Get
    End Property

#End Region

#Region "Page-Specific Events"
    ''' <summary>
    ''' Populates the starting data on the page
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        AuditDirectory = Server.MapPath("~") & "\app_data\audit"

        'set the css for the folder image based on the browser type. This is done because IE 6 has a problem with the png transparency
        'used in the icon. IE7 & FF work very well, though.
        If Request.Browser.Browser = "IE" And Request.Browser.Version.Substring(0, 1) = "6" Then
            panelImageWrapper.Attributes.Add("style", "height: 38px; width: 38px; display: inline-block; filter:progid:DXImageTransform.Microsoft.AlphaImageLoader(src='" & imgFolder.ResolveUrl(imgFolder.ImageUrl) & "', sizingMethod='scale');")
            imgFolder.Visible = False
        End If
    End Sub
#End Region

#Region "User-Defined Functions"

    ''' <summary>
    ''' Creates the audit view of a specific Audit file
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub GenerateForm()
        Dim cboData As ListItem         'contains the file information for the auditfile dropdown

        'reset the user dropdown
        cboUserAccount.Items.Clear()

        'determine the editing options based on the current user's admin level
        If XIACore.GET_ISXIAAdmin = True Then
            cboUserAccount.Enabled = True
        Else
            cboUserAccount.Enabled = False
        End If

        'reset the error label
        lblAuditLogError.Text = ""
        lblAutomationCount.Text = "-"
        lblAutomationSummary.Text = "-"
        lblUserAccount.Text = "-"

        'only xia administrators can view all audit logs for all users
        If XIACore.GET_ISXIAAdmin = True Then

            'load up the user accounts for the XIA admin
            'get all the domain directories
            For Each dirDomain As String In If(System.IO.Directory.Exists(AuditDirectory), System.IO.Directory.GetDirectories(AuditDirectory), New String() {})

                'get all the user directories
                For Each dirUser As String In System.IO.Directory.GetDirectories(dirDomain)

                    Dim strDomain As String = System.IO.Path.GetFileName(dirDomain)
                    Dim strUser As String = System.IO.Path.GetFileName(dirUser)

                    'add the users and domains to the drop down - format domain\username
                    cboData = New ListItem(strDomain & "\" & strUser)
                    cboUserAccount.Items.Add(cboData)

                    'if this is the current user's list item, select it in the combo box by default
                    If cboData.Text = System.Web.HttpContext.Current.User.Identity.Name Then
                        cboUserAccount.SelectedIndex = cboUserAccount.Items.IndexOf(cboData)
                    End If

                Next
            Next

            'means no users are available.  show current user name.
            If cboUserAccount.Items.Count = 0 Then
                cboUserAccount.Items.Add(System.Web.HttpContext.Current.User.Identity.Name)
            End If

        Else
            'add the current user to the dropdown
            cboUserAccount.Items.Add(System.Web.HttpContext.Current.User.Identity.Name)
        End If


        'load up the audit files currently for the current user
        ShowAuditFiles()
    End Sub

    ''' <summary>
    ''' Displays the audit files
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub ShowAuditFiles()
        'set the form defaults
        cboAuditFile.Enabled = True

        'default user is the current user
        Dim strUserAccount As String = System.Web.HttpContext.Current.User.Identity.Name

        'if the user accessing this section is XIA Admin, then he can change the user view
        If XIACore.GET_ISXIAAdmin = True Then
            strUserAccount = cboUserAccount.Text
        End If

        'get the audit information
        cboAuditFile.Items.Clear()  'reset the audit file list

        'check the path for the audits to make sure it exists for this user
        If IsInsideAuditDirectory(AuditDirectory & "\" & strUserAccount) = False OrElse System.IO.Directory.Exists(AuditDirectory & "\" & strUserAccount) = False Then
            cboAuditFile.Items.Add("[No Audit Files Found]")
            cboAuditFile.Enabled = False
            lblAutomationCount.Text = "-"
            lblAutomationSummary.Text = "-"
            lblUserAccount.Text = "-"
        Else

            Dim newSelection As New ListItem()
            For Each strAuditFile As String In IO.Directory.GetFiles(AuditDirectory & "\" & strUserAccount, "A*.xml")
                newSelection = New ListItem(IO.Path.GetFileNameWithoutExtension(strAuditFile))
                cboAuditFile.Items.Add(newSelection)
            Next

            'set the selection to the last item in the dropdown as that contains the newest date
            cboAuditFile.SelectedIndex = cboAuditFile.Items.IndexOf(newSelection)

            'and show the audit file
            DisplaySelectedAudit()
        End If
    End Sub

    ''' <summary>
    ''' Displays the selected audit file in the control
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub DisplaySelectedAudit()
        Dim XMLfilename As String = ""
        Dim xpathAuditData As XPathDocument     'XML data to be loaded to view the audit file information

        'get the xml file for the audit file 
        Try

            'does not have any items selected, then exit the routine
            If cboAuditFile.Text = "" Then Exit Sub

            'default user is the current user; only XIA Admin can view other users' audit files
            Dim strUserAccount As String = System.Web.HttpContext.Current.User.Identity.Name
            If XIACore.GET_ISXIAAdmin = True Then
                strUserAccount = cboUserAccount.Text
            End If

            'set the path to the file to be loaded
            XMLfilename = AuditDirectory & "\" & strUserAccount & "\" & cboAuditFile.Text & ".xml"

            'the file must be located within the audit directory
            If IsInsideAuditDirectory(XMLfilename) = False Then
                Throw New ArgumentException("Invalid audit file path.")
            End If

            'loads the XML file as an xPath object
            xpathAuditData = New XPathDocument(XMLfilename)
            Dim xpthNavigateData As XPathNavigator = xpathAuditData.CreateNavigator()
            Dim xPathNodeData As XPathNodeIterator
            Dim strAutomationID As String, strResult As String

            'get the audit level info
            xPathNodeData = xpthNavigateData.Select("XIA-AUDITLOG")
            xPathNodeData.MoveNext()
            lblUserAccount.Text = strUserAccount
            lblAutomationSummary.Text = xPathNodeData.Current.GetAttribute("RESULT", "")

            'get the audit section info
            xPathNodeData = xpthNavigateData.Select("XIA-AUDITLOG/AUDIT-SECTION")
            lblAutomationCount.Text = CStr(xPathNodeData.Count)

            'process each automation run found.
            While xPathNodeData.MoveNext()
                strAutomationID = xPathNodeData.Current.GetAttribute("AutomationID", "")
                strResult = Server.HtmlEncode(xPathNodeData.Current.GetAttribute("RESULT", ""))

                'load all audit entries 
                Dim xpathEntryData As XPathNodeIterator = xpthNavigateData.Select("XIA-AUDITLOG/AUDIT-SECTION[@AutomationID='" & strAutomationID & "']/AUDIT-ENTRY")

                Dim autoTable As New XIATable
                autoTable.CssClass = "xiatable"
                autoTable.Style("margin-bottom") = "15px;"
                autoTable.AddRow(New String() {"Time", "Type", "Source", "Message"}, True)

                'holder variables for the entries
                Dim entryTime As String, entryType As String, entrySource As String, entryMessage As String

                While xpathEntryData.MoveNext
                    entryTime = xpathEntryData.Current.GetAttribute("Time", "")
                    entryType = xpathEntryData.Current.GetAttribute("Type", "")
                    entrySource = xpathEntryData.Current.GetAttribute("Source", "")
                    entryMessage = xpathEntryData.Current.GetAttribute("Message", "")

                    'show the entry info
                    autoTable.AddRow(New String() {entryTime, entryType, entrySource, entryMessage})
                End While

                Dim resultImage As New Image
                resultImage.AlternateText = "Automation Status"
                resultImage.ImageAlign = System.Web.UI.WebControls.ImageAlign.AbsMiddle
                resultImage.Style("margin-right") = "5px;"

                Select Case strResult
                    Case "Success"
                        resultImage.ImageUrl = "~/images/common/ok.gif"
                    Case Else
                        resultImage.ImageUrl = "~/images/common/error.gif"
                End Select

                panelAuditData.Controls.Add(resultImage)

                panelAuditData.Controls.Add(New LiteralControl("<strong>Automation Task: " & strAutomationID.PadLeft(4, "0"c) & "</strong>  [" & strResult & "]"))

                'add the table to the panel
                panelAuditData.Controls.Add(autoTable)
            End While
            lblAuditLogError.Text = ""

        Catch ex As Exception
            panelAuditData.Controls.Clear()

            lblUserAccount.Text = "Error Loading Audit Log"
            lblAutomationSummary.Text = "Error Loading Audit Log"
            lblAutomationCount.Text = "Error Loading Audit Log"
            lblAuditLogError.Text = "Error loading Audit Log: " & ex.Message
        End Try


    End Sub

#End Region

#Region "Auxiliary Events"

    ''' <summary>
    ''' Reloads the form with the current audit configuration
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Protected Sub imgbRefresh_Click(ByVal sender As Object, ByVal e As System.Web.UI.ImageClickEventArgs) Handles imgbRefresh.Click
        'reload the data
        GenerateForm()

    End Sub

    ''' <summary>
    ''' Shows the audit files of the selected user account
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Protected Sub cboUserAccount_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboUserAccount.SelectedIndexChanged
        ShowAuditFiles()


    End Sub

    ''' <summary>
    ''' Displays the selected audit file in the control
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Protected Sub cboAuditFile_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboAuditFile.SelectedIndexChanged
        DisplaySelectedAudit()
    End Sub

#End Region

#Region "Error Handling"

    Private Function IsInsideAuditDirectory(ByVal path As String) As Boolean
        Try
            Dim basePath As String = IO.Path.GetFullPath(AuditDirectory).TrimEnd(IO.Path.DirectorySeparatorChar) & IO.Path.DirectorySeparatorChar
            Return IO.Path.GetFullPath(path).StartsWith(basePath, StringComparison.OrdinalIgnoreCase)
        Catch ex As Exception
            Return False
        End Try
    End Function

    Private Sub HandleError(ByVal ex As Exception)
        panelWrapper.Visible = False

        'set the message text
        XIAError.RenderError(ex, "Error in Audit Viewer")

    End Sub
#End Region

End Class
