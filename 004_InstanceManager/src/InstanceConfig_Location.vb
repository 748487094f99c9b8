' Collects the instance name, install folder and licence file for one step of a setup wizard,
' validates them, and stores them in RunningConfiguration.oWizardConfiguration. After that it
' hides itself and opens the security step as a modal dialog owned by frmMaster. The path box is
' filled from the instance name until the user browses or types a path, and PathModified tracks
' that. On Windows with major version 5, validation also asks IIS through ADSI whether the name is
' already a site description or a host header.
Imports System.DirectoryServices
Imports System.ComponentModel
Imports System.Xml
Imports System.Xml.XPath
Imports System.IO
Imports System.Text.RegularExpressions

Public Class InstanceConfig_Location
    Private IISLookup As New Specialized.StringDictionary
    ''' <summary>
    ''' Public so it can be set before the form loads; when False, the Load handler leaves the name
    ''' box as it is instead of seeding a default.
    ''' </summary>
    Public NewInstance As Boolean = True
    ''' <summary>
    ''' Set by browsing or by typing in the path box; once True, UpdatePath stops overwriting the
    ''' path. Nothing here sets it back to False.
    ''' </summary>
    Private PathModified As Boolean = False
    Private Sub InstanceConfig_Location_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        If (Environment.OSVersion.Version.Major > 5) Then
            Me.txtInstanceDescription.Text = "The instance will be created as a Virtual Directory on the default web site"
        End If

        If NewInstance Then
            txtInstanceName.Text = "XIAServer"
        End If
        ' Setting the name above can already run UpdatePath through TextChanged; this call makes
        ' sure the path is filled even when the name was not changed.
        UpdatePath()

    End Sub
    Private Sub UpdatePath()
        If PathModified Then
            Return
        End If
        ' The default follows the page's own example, D:\applications\xiaserver: a folder named
        ' after the instance under "applications" on the drive the Instance Manager runs from.
        Me.txtPath.Text = Path.Combine(Path.Combine(Path.GetPathRoot(Application.StartupPath), "applications"), Me.txtInstanceName.Text)
    End Sub

    ''' <summary>
    ''' Runs only when the OS major version is 5. It walks every child of the W3SVC node and throws
    ''' an ApplicationException on the first clash, which btnOK_Click catches and shows. Site
    ''' descriptions are compared trimmed and case-insensitively; host headers are compared
    ''' case-insensitively but untrimmed.
    ''' </summary>
    Private Sub TestInstanceExists(ByVal InstanceName As String)

        If Environment.OSVersion.Version.Major = 5 Then
            Log("Testing for Web Site Existance: """ & InstanceName & """")
            Using WebDirectory As New DirectoryEntry("IIS://" & Environment.MachineName & "/W3SVC")
                Dim WebSite As DirectoryEntry
                Dim Counter As Integer = 0
                For Each WebSite In WebDirectory.Children
                    ' Disposes each child entry after it is checked, including when a clash throws
                    ' out of the loop.
                    Using WebSite
                        If WebSite.SchemaClassName = "IIsWebServer" Then

                            Dim WebSiteName As String = WebSite.Properties("ServerComment").Value.ToString
                            If WebSiteName.ToLower.Trim = InstanceName.ToLower.Trim Then
                                Throw New ApplicationException("The Specified XIAServer Instance Name is already in use")
                            End If
                            ' A single binding comes back as a String and several as an Object
                            ' array, so the branch depends on the runtime type.
                            If WebSite.Properties("ServerBindings").Value.GetType.Name.ToLower = "string" Then
                                ' Bindings have the form IP:port:host, so field 2 is the host
                                ' header; for example ":80:myinst" splits to "", "80", "myinst"
                                ' and matches the name "MyInst".
                                If WebSite.Properties("ServerBindings").Value.ToString.Split(Char.Parse(":"))(2).ToLower = InstanceName.ToLower Then
                                    Throw New ApplicationException("The specified InstanceName """ & InstanceName & """ is already used as a Host Header within the Web Site """ & WebSiteName & """")
                                End If
                            Else
                                For Each Value As Object In CType(WebSite.Properties("ServerBindings").Value, Object())
                                    Dim sbValue As String = CType(Value, String)
                                    If sbValue.Split(Char.Parse(":"))(2).ToLower = InstanceName.ToLower Then
                                        Throw New ApplicationException("The specified InstanceName """ & InstanceName & """ is already used as a Host Header within the Web Site """ & WebSiteName & """")
                                    End If
                                Next
                            End If
                        End If
                    End Using
                Next
            End Using
        End If
    End Sub

    Private Sub btnBrowse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBrowse.Click
        With oFolderDlg
            .Description = "Browse for XIA Instance Path"
            .ShowDialog()
            If Not .SelectedPath = "" Then
                Me.txtPath.Text = .SelectedPath
                PathModified = True
            End If

        End With
    End Sub

    Private Sub btnCancelWizard_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancelWizard.Click
        Dispose()
    End Sub

    ''' <summary>
    ''' Checks run in order: the cheap local fields first, then the IIS query, then loading the
    ''' licence file. The first failure throws and stops the rest.
    ''' </summary>
    Private Sub ValidateSettings()
        ' Or, not OrElse, so ValidateInstanceName also runs for an empty name and shows the
        ' invalid-name label.
        If Me.txtInstanceName.Text = "" Or Not ValidateInstanceName() Then
            Throw New ApplicationException("Please enter a valid Instance Name")
        End If

        If Me.txtPath.Text = "" Then
            Throw New ApplicationException("Please enter a valid path name")
        End If

        ' Rejects relative paths such as "applications\x".
        If Not Path.IsPathRooted(Me.txtPath.Text) Then
            Throw New ApplicationException("Please enter a valid path name, for example D:\applications\xiaserver")
        End If

        If Me.txtLicenceFile.Text = "" Then
            Throw New ApplicationException("Please select a valid licence file")
        End If

        TestInstanceExists(Me.txtInstanceName.Text)

        Try
            Dim oNav As XPathNavigator
            Dim oDoc As New XmlDocument
            ' With no resolver, loading does not fetch external DTDs or entities.
            oDoc.XmlResolver = Nothing
            oDoc.Load(Me.txtLicenceFile.Text)
            oNav = oDoc.CreateNavigator

            Dim oLicenceIter As XPath.XPathNodeIterator = oNav.Select("/LicenseFile/Licenses/License")

            If oLicenceIter.Count = 0 Then
                Throw New ApplicationException("No licences found")
            End If
        Catch ex As Exception
            ' Every failure, including "No licences found", is rethrown with this prefix, for
            ' example "…is invalid: No licences found".
            Throw New ApplicationException("The specified XIA Licence File is invalid: " & ex.Message)
        End Try

    End Sub
    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        Try
            ValidateSettings()
            ' An existing but empty folder passes without a prompt. A non-empty one needs a Yes,
            ' and No returns with the form still open.
            If Directory.Exists(Me.txtPath.Text) Then
                Dim OkToProceed As Boolean = True
                If Directory.GetDirectories(Me.txtPath.Text).Length <> 0 Then OkToProceed = False
                If Directory.GetFiles(Me.txtPath.Text).Length <> 0 Then OkToProceed = False

                If Not OkToProceed Then
                    If MessageBox.Show("WARNING: The specified path already exists - proceeding will remove the existing Directory and its contents" & Environment.NewLine & "Would you like to proceed?", "Directory Exists", MessageBoxButtons.YesNo, MessageBoxIcon.Warning) = Windows.Forms.DialogResult.No Then Return
                End If

            End If
            ' Values reach the shared wizard configuration only after validation and confirmation,
            ' so the next step reads checked input.
            RunningConfiguration.oWizardConfiguration.InstanceName = Me.txtInstanceName.Text
            RunningConfiguration.oWizardConfiguration.Path = Me.txtPath.Text
            RunningConfiguration.oWizardConfiguration.LicenceFile = Me.txtLicenceFile.Text
            Me.Hide()
            ' ShowDialog blocks here until the security step closes.
            InstanceConfig_Security.ShowDialog(frmMaster)

        Catch ex As Exception
            ' Any validation or IO error is logged and shown, and the form stays visible for
            ' correction.
            LogError(ex.Message)
        End Try
    End Sub

    Private Function ValidateInstanceName() As Boolean
        ' Needs one or more ASCII letters, digits, hyphens or underscores. "my-site_1" passes; "my
        ' site" and "" fail.
        Dim bIsValid As Boolean = Regex.IsMatch(txtInstanceName.Text, "^[a-zA-Z0-9-_]+$")
        lblInvalidInstanceName.Visible = Not bIsValid
        Return bIsValid
    End Function
    Private Sub Log(ByVal Message As String)
        My.Application.Log.WriteEntry("Location Form: " & Message)
    End Sub
    Private Sub LogError(ByVal Message As String)
        ' Logs at Error level and also shows a message box, so every caught failure reaches the
        ' user.
        My.Application.Log.WriteEntry("Location Form Exception: " & Message, TraceEventType.Error)
        MessageBox.Show(Message, "Exception Detected", MessageBoxButtons.OK, MessageBoxIcon.Warning)
    End Sub
    Private Sub btnBrowseLicenceFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBrowseLicenceFile.Click
        With Me.oFileDlg
            .Filter = "Licence Files (*.lic)|*.lic"
            .ShowDialog()
            ' An empty FileName leaves the current licence path unchanged.
            If Not .FileName = "" Then Me.txtLicenceFile.Text = .FileName
        End With
    End Sub

    Private Sub txtInstanceName_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtInstanceName.TextChanged
        ' While the name is invalid the path is left alone, keeping the value from the last valid
        ' name.
        If ValidateInstanceName() Then UpdatePath()
    End Sub

    Private Sub txtPath_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtPath.KeyPress
        ' A keystroke in the path box marks the path as chosen by the user, so later name edits no
        ' longer replace it.
        PathModified = True
    End Sub

    Private Sub lnkDownloadTrial_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkDownloadTrial.LinkClicked
        ' Opens the trial download page in the default browser through the shell.
        Process.Start("http://downloads.example/XIAAutomation/download.aspx")
    End Sub

End Class
