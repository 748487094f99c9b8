' Serves the server configuration page, where an administrator edits general and mail settings and
' installs a licence file. Page_Load, the upload handler and the save handler each call
' DemandXIAAdmin, which throws for non-admins so that the caller's catch handles the refusal.
' Stored settings are copied into the text boxes only on the first request, so values typed before
' a postback are not overwritten. The licence table is rebuilt on every request and again after an
' upload. Saving reloads the stored configuration, overwrites four fields from the form and
' redirects to default.aspx.
Imports CALSANEX.XIA.Web.Controls

Imports System.IO
Imports ComponentArt.Web.UI

Partial Class configuration
    Inherits System.Web.UI.Page

    ' Common Used Variables
    Private XIACore As New XIACore()

    Protected ReadOnly Property Profile() As System.Web.Profile.DefaultProfile
        Get
            Return CType(Context.Profile, System.Web.Profile.DefaultProfile)
        End Get
    End Property

    Protected ReadOnly Property ApplicationInstance() As ASP.global_asax
        Get
            Return CType(Context.ApplicationInstance, ASP.global_asax)
        End Get
    End Property

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Try
            ' A tab=licensing query value, compared case-insensitively, opens the licence tab
            ' directly, but only on the first request so a tab the user picks later is kept.
            If Not IsPostBack Then
                If Not Request.Params("tab") Is Nothing Then
                    If Request.Params("tab").ToLower() = "licensing" Then
                        tabStrip_config.SelectedTab = tabLicensing
                        mpage_Config.SelectPageById(pgLicences.ID)
                    End If
                End If
            End If
            ' Cleared on each request so an upload error shows only on the postback that caused
            ' it, since the click handler runs after Page_Load.
            lblUploadLicenceError.Text = ""
            DemandXIAAdmin()
            If Not IsPostBack Then
                LoadSettings()
            End If

            ' Runs on every request because the table is made of dynamic controls, which are not
            ' kept across postbacks.
            RenderLicences()
        Catch ex As Exception
            HandleError(ex)
        End Try
    End Sub


#Region " Data Load/Render Functions "

    Public Sub LoadSettings()

        Dim serverConfiguration As New XIAServerConfiguration()

        serverConfiguration.LoadConfiguration()

        txtXIADescription.Text = serverConfiguration.XIAGeneralSettings.XIADescription
        txtMailServer.Text = serverConfiguration.XIAGeneralSettings.MailServer
        txtMailFrom.Text = serverConfiguration.XIAGeneralSettings.MailServerFrom
        txtMailServerPort.Text = CStr(serverConfiguration.XIAGeneralSettings.MailServerPort)

        RenderTraceStatus()
    End Sub

    Public Sub RenderTraceStatus()
        XIAShared.Trace("Render Trace Status")

        ' Any registered trace listener counts as logging on, and the path shown is fixed rather
        ' than read from the listener.
        If System.Diagnostics.Trace.Listeners.Count <> 0 Then
            Dim TraceLogFilePath As String = Server.MapPath("~\app_data\xiatrace.log")
            lblTraceStatus.Text = "Logging to " & TraceLogFilePath
        Else
            lblTraceStatus.Text = "Logging disabled"
        End If
    End Sub

    Private Sub RenderLicences()
        Dim XIALicensing As New XIALicensing()

        lblCustomerName.Text = XIALicensing.LicenseFile.CustomerName

        panelLicences.Controls.Clear()


        Dim XIALicencesTable As New XIATable()
        XIALicencesTable.CssClass = "xiatable"
        XIALicencesTable.AddRow(New String() {"Product Name", "Generation Date", "Licence Type", "Coverage Type", "Coverage", "Expiry Date", "Maximum Version", "Status"}, True)

        For Each lic As License In XIALicensing.LicenseFile.Licenses

            ' Full licences show Never Expires in place of their stored date.
            Dim strExpiry As String = lic.ExpiryDate.ToShortDateString

            If lic.LicenseType = LicenseType.Full Then
                strExpiry = "Never Expires"
            End If

            ' The version column joins major and minor, so 3 and 1 give 3.1, and the final
            ' argument flags rows whose licence is not valid.
            XIALicencesTable.AddRow(New String() {lic.ProductLine.ToString, lic.GeneratedDate.ToShortDateString, _
                lic.LicenseType.ToString, lic.CoverageType.ToString, lic.CoverageValue, strExpiry, _
                lic.MaxMajorVersion.ToString & "." & lic.MaxMinorVersion.ToString, lic.LicenseMessage _
            }, False, Not lic.LicenseValid)
        Next

        If XIALicensing.ProductLicenced Then
            imgLicenceStatus.ImageUrl = "~/images/common/ok.gif"
        Else
            imgLicenceStatus.ImageUrl = "~/images/common/error.gif"
        End If
        lblLicenceStatus.Text = CStr(XIALicensing.ProductLicenced)

        ' The header row is always present, so a count of one means the licence file held no
        ' licences.
        If XIALicencesTable.Rows.Count = 1 Then
            panelLicences.Controls.Add(New LiteralControl("<span class=""errortext"">" & "No Licences installed</span>"))
        Else
            panelLicences.Controls.Add(XIALicencesTable)
        End If

    End Sub

    Protected Sub btnUploadLicence_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnUploadLicence.Click
        Try
            XIAShared.Trace("Uploading license")

            DemandXIAAdmin()

            If Not UploadLicence.HasFile Then
                Throw New ApplicationException("No Licence File was supplied")
            End If

            ' CreateDirectory does nothing when the folder already exists, so the upload always
            ' has a place to be saved.
            System.IO.Directory.CreateDirectory(Server.MapPath("~/app_data/licences"))

            Dim UploadPath As String = Server.MapPath("~/app_data/licences/upload.lic")
            UploadLicence.SaveAs(UploadPath)
            Try
                ' Parsing the upload before touching xia.lic means a file that fails to load
                ' leaves the current licence in place. The catch removes the rejected upload and
                ' rethrows so the outer handler reports it.
                Dim newLicenceFile As LicenseFile = LicenseFile.LoadFromDisk(UploadPath)

                ' The old file is deleted first because File.Move fails when the target exists,
                ' and deleting a missing xia.lic raises no error.
                System.IO.File.Delete(Server.MapPath("~/app_data/licences/xia.lic"))
                System.IO.File.Move(UploadPath, Server.MapPath("~/app_data/licences/xia.lic"))
            Catch ex As Exception
                ' Invalid licence file
                System.IO.File.Delete(UploadPath)
                Throw
            End Try
            ' Refreshes the cached licence check so the new file takes effect, and is skipped when
            ' any step above throws.
            XIACore.CacheLicenceCheck()

        Catch ex As Exception
            XIAShared.Trace("Error uploading license: " + ex.Message + Environment.NewLine + ex.ToString)
            lblUploadLicenceError.Text = ex.Message
        Finally
            ' Finally rebuilds the table from whichever licence file is now on disk, whether the
            ' upload succeeded or failed.
            RenderLicences()

        End Try

    End Sub

#End Region

#Region " Data Save Functions "

    Protected Sub btnSave_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSave.Click
        Try
            DemandXIAAdmin()

            SaveSettings()

            Response.Redirect("default.aspx")
        Catch ex As System.Threading.ThreadAbortException
            ' Response.Redirect ends the response this way; the abort carries on by itself.
        Catch ex As Exception
            HandleError(ex)
        End Try
    End Sub

    Protected Sub btnCancel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Response.Redirect("default.aspx")
    End Sub

    Public Sub SaveSettings()
        Dim serverConfiguration As New XIAServerConfiguration()

        serverConfiguration.LoadConfiguration()

        serverConfiguration.XIAGeneralSettings.XIADescription = txtXIADescription.Text
        serverConfiguration.XIAGeneralSettings.MailServer = txtMailServer.Text
        serverConfiguration.XIAGeneralSettings.MailServerFrom = txtMailFrom.Text
        ' A non-numeric port such as abc makes CType throw before SaveConfiguration runs, so
        ' nothing is saved and btnSave_Click shows the error page.
        serverConfiguration.XIAGeneralSettings.MailServerPort = CType(txtMailServerPort.Text, Integer)

        serverConfiguration.SaveConfiguration()

    End Sub

#End Region

#Region " Support Functions "

    Public Sub HandleError(ByVal ex As Exception)
        ' Hides the page content so only the rendered error is shown.
        panelWrapper.Visible = False
        XIAError.RenderError(ex, "XIA Server Error")
    End Sub

    Private Sub DemandXIAAdmin()
        ' Throwing routes refusals through each caller's catch, which is HandleError on load and
        ' save and the error label on upload.
        If Not XIACore.GET_ISXIAAdmin() Then
            Throw New ApplicationException("Only XIA Admins can access the configuration page.")
        End If
    End Sub

#End Region
End Class
