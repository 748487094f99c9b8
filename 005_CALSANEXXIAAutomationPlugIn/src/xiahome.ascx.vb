' Renders the XIA Server home page by showing the main panel, working around PNG transparency on
' IE6 and writing the current automation status into a label. Page_Load builds the automation
' object before UpdateStatus reads it. Any exception during loading hides the main panel and
' passes the exception to the embedded error control.
Option Strict On
Option Explicit On

Imports System.Web.UI.WebControls

''' <summary>
''' Control that renders the XIA Server homepage
''' </summary>
Public Class XIAHome
    Inherits System.Web.UI.UserControl

    Protected WithEvents imgInfo As Image
    Protected WithEvents panelImageWrapper As Panel
    Protected WithEvents panelGettingStarted As Panel
    Protected WithEvents lblXIAAutomationActions As Label
    Protected WithEvents ImageButton1 As ImageButton
    Protected WithEvents lnkRefreshStatus As LinkButton
    Protected WithEvents panelAutomationTasks As Panel
    Protected WithEvents imgActionPoint As Image
    Protected WithEvents panelWrapper As Panel
    Protected WithEvents XIAError As Global.ASP.controls_error_error_ascx

    Private XIACore As New XIACore()
    ''' <summary>
    ''' Assigned in Page_Load; UpdateStatus reads it, so calling UpdateStatus before the load has
    ''' run fails on a null reference.
    ''' </summary>
    Private oXIAAutomation As XIAAutomation

    Protected ReadOnly Property Profile() As System.Web.Profile.DefaultProfile
        Get
            Return CType(Me.Context.Profile, System.Web.Profile.DefaultProfile)
        End Get
    End Property

    Protected ReadOnly Property ApplicationInstance() As Global.ASP.global_asax
        Get
            Return CType(Me.Context.ApplicationInstance, Global.ASP.global_asax)
        End Get
    End Property

#Region " Page_Load and UpdateStatus "

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Try
            oXIAAutomation = New XIAAutomation()

            'Make the main panel visible
            panelWrapper.Visible = True

            'Get the XIA Automation Instance to retrieve data
            oXIAAutomation = New XIAAutomation()

            'Some extra code for IE6 which doesn't do transparent PNGs
            If Request.Browser.Browser = "IE" And Request.Browser.Version.Substring(0, 1) = "6" Then
                ' IE6 cannot render PNG transparency, so the panel draws the same image through
                ' the AlphaImageLoader filter, scaled into a 38 by 38 box.
                Me.panelImageWrapper.Attributes.Add("style", "height: 38px; width: 38px; " & _
                                                    "display: inline-block; filter:progid:DXImageTransform." & _
                                                    "Microsoft.AlphaImageLoader(src='" & _
                                                    Me.imgInfo.ResolveUrl(Me.imgInfo.ImageUrl) & "', sizingMethod='scale');")
                ' The real image is hidden so it is not shown twice.
                Me.imgInfo.Visible = False
            End If

            'Update the staus
            UpdateStatus()
            ' Only reached when loading and the status update both succeed.
            XIAShared.Trace("XIA Server Home Page Loaded")
        Catch ex As Exception
            ' This also catches failures thrown by UpdateStatus.
            HandleError(ex, "Error loading XIA Home Page")
        End Try

    End Sub

    Public Sub UpdateStatus()

        'Update the status
        Dim objAutomationStatus As AutomationStatus
        objAutomationStatus = Me.oXIAAutomation.GET_CurrentAutomationStatus

        ' Nothing means there is no task in progress or recently completed.
        If objAutomationStatus Is Nothing Then
            Me.lblXIAAutomationActions.Text = "You have no Automation Tasks in progress or that have recently completed"
        Else
            ' The text reads "Status at", then the server's current time in its default culture
            ' format, then the task's CurrentStatus.
            Me.lblXIAAutomationActions.Text = "Status at " & Date.Now.ToString & " - " & _
                                               objAutomationStatus.CurrentStatus
        End If

    End Sub

#End Region

#Region " HandleError "

    Private Sub HandleError(ByVal ex As Exception)
        ' Passes Nothing, so the error control gets no title.
        HandleError(ex, Nothing)
    End Sub

    Private Sub HandleError(ByVal ex As Exception, ByVal ErrorTitle As String)

        'Make the main panel not visible
        Me.panelWrapper.Visible = False

        'Render the error in the ErrorPlaceholder
        Me.XIAError.RenderError(ex, ErrorTitle)

    End Sub

#End Region

End Class
