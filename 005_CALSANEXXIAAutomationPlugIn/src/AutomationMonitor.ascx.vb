' Shows the progress of automation tasks for the signed-in user and lets the user abort them.
' Page_Load creates the XIAAutomation object on every request. The ComponentArt callback handler
' and both abort handlers then use that object. On each callback the handler reads the current
' status, works out a completion percentage and sends back a script block that rewrites the labels
' in the browser. When the actions finish, that script also stops monitoring and can pop up a
' result message. Load and setup errors hide the control and render through XIAError, while abort
' errors appear in a label.
Imports CALSANEX.XIA.Automation

Imports System.Web
Imports System.DirectoryServices
Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports System.Threading
Imports System.Text


Imports ComponentArt.Web.UI

Partial Class AutomationMonitor
    Inherits System.Web.UI.UserControl

    ''' <summary>
    ''' Created anew in Page_Load on every request, callbacks included, so each handler below
    ''' depends on Page_Load having run first.
    ''' </summary>
    Dim oXIAAutomation As XIAAutomation

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Try
            oXIAAutomation = New XIAAutomation

            'IE6 PNG Fix
            If Request.Browser.Browser = "IE" And Request.Browser.Version().Substring(0, 1) = "6" Then
                ' For IE6 the PNG is drawn through the AlphaImageLoader filter on the wrapper
                ' panel instead of the img tag. ResolveUrl turns the image path into a
                ' browser-usable URL, and the image itself is hidden so it isn't shown twice.
                Dim ImgPath As String = Me.imgMonitor.ResolveUrl(Me.imgMonitor.ImageUrl)
                Me.panelImageWrapper.Attributes.Add("style", "height: 38px; width: 38px; display: inline-block; filter:progid:DXImageTransform.Microsoft.AlphaImageLoader(src='" & ImgPath & "', sizingMethod='scale');")
                Me.imgMonitor.Visible = False
            End If
        Catch ex As Exception
            HandleError(ex, "Error Loading Page")
        End Try

    End Sub

    ''' <summary>
    ''' Puts the display back to its starting state: monitoring checked, abort error cleared, the
    ''' time stamped, and dashes in the account fields.
    ''' </summary>
    Public Sub IntialFormSetup()
        Try
            'initial form values

            chkMonitoring.Checked = True
            lblAbortError.Text = ""
            lblLastUpdate.Text = CStr(Now())

            lblAccount.Text = "-"
            lblServiceAccount.Text = "-"

        Catch ex As Exception
            HandleError(ex, "Error in Monitor Page Initial Form Setup")
        End Try
    End Sub

    Protected Sub XIAStatusCallBack_Callback(ByVal sender As Object, ByVal e As ComponentArt.Web.UI.CallBackEventArgs) Handles XIAStatusCallBack.Callback
        Dim oStatus As AutomationStatus

        oStatus = oXIAAutomation.GET_CurrentAutomationStatus

        ' With no status in progress, a placeholder status for the current user is built so that
        ' the script below still renders.
        If oStatus Is Nothing Then
            oStatus = New AutomationStatus(HttpContext.Current.User.Identity.Name)
            oStatus.CurrentStatus = "There are currently no Automation Task(s) in progress for your Account"
        End If

        Dim PercentComplete As Integer = 0

        ' Equal counts give 100, including 0 of 0. For 3 of 8 the ratio 0.375 becomes 37.5, which
        ' CInt rounds to the even value 38. Zero completed tasks leave 0.
        If oStatus.TasksComplete = oStatus.TasksTotal Then
            PercentComplete = 100
        Else
            If (oStatus.TasksComplete) <> 0 Then
                PercentComplete = CInt((CDbl(oStatus.TasksComplete / oStatus.TasksTotal) * 100))
            End If
        End If

        If PercentComplete < 0 Then PercentComplete = 0

        Dim PercentCompleteString As String = PercentComplete & "%"
        ' With no tasks the text reads n/a, even though the bar width computed above is 100%.
        If oStatus.TasksTotal = 0 Then
            PercentCompleteString = "n/a"
        End If


        If oStatus.ServiceAccount = "" Then
            oStatus.ServiceAccount = "-"
        End If

        Dim jsMessage As String = ""
        ' The Label serves only as a carrier. Its Text holds raw script, which is rendered
        ' straight into the callback output.
        Dim xLiteral As New Label
        xLiteral.ID = "DynamicJavaScript"

        Dim script As New StringBuilder
        With script
            ' Each line targets a label by its server-generated ClientID so the lookup matches the
            ' rendered markup. Text values pass through JavaScriptEncode because they sit inside
            ' single-quoted JavaScript strings.
            .AppendLine("<script language=""javascript"" type=""text/javascript"">")

            'RefreshLastUpdated
            .AppendLine(" document.getElementById('" & lblLastUpdate.ClientID & "').innerHTML='" & Now() & "';")
            'HTML Display Name
            .AppendLine(" document.getElementById('" & lblAccount.ClientID & "').innerHTML='" & AutomationSupport.JavaScriptEncode(oStatus.AccountName) & "';")
            'Account Editing Label
            .AppendLine(" document.getElementById('" & lblServiceAccount.ClientID & "').innerHTML='" & AutomationSupport.JavaScriptEncode(oStatus.ServiceAccount) & "';")
            'InProgress Flag
            .AppendLine(" document.getElementById('" & lblInProgress.ClientID & "').innerHTML='" & (Not oStatus.ActionsComplete).ToString & "';")

            'Current Action
            .AppendLine(" document.getElementById('" & lblCurrentAction.ClientID & "').innerHTML='" & AutomationSupport.JavaScriptEncode(oStatus.CurrentStatus) & "';")

            'TaskTotals
            .AppendLine(" document.getElementById('" & lblTaskTotal.ClientID & "').innerHTML='" & oStatus.TasksTotal.ToString & "';")
            .AppendLine(" document.getElementById('" & lblTaskSuccess.ClientID & "').innerHTML='" & oStatus.TasksSuccess.ToString & "';")
            .AppendLine(" document.getElementById('" & lblTaskFailure.ClientID & "').innerHTML='" & oStatus.TasksFail.ToString & "';")

            'Progress Bar
            .AppendLine(" document.getElementById('XIAProgressBar').style.width='" & PercentComplete & "%';")

            'Progress Percent
            .AppendLine(" document.getElementById('" & lblProgressPercent.ClientID & "').innerHTML='" & PercentCompleteString & "';")

            ' The notify flag is cleared on the status object so that, if the same object comes
            ' back on a later callback, the final notice isn't emitted again.
            If oStatus.ActionsComplete AndAlso oStatus.UserNotifyRequired Then
                oStatus.UserNotifyRequired = False
                'run last cycle
                .AppendLine(" StopMonitoring();")

                ' Only runs with exactly one task get the success or failure popup.
                If oStatus.TasksTotal = 1 Then
                    'show their status
                    If oStatus.TasksSuccess = 1 Then
                        ' The notes are HTML-encoded so they display as text inside ShowHelp, then
                        ' JavaScript-encoded to fit the quoted argument.
                        Dim tmpText As String = " ShowHelp('<strong><img src=""images/common/ok.gif"" align=""absMiddle"" /> Success</strong><br /><br /> " & _
                            AutomationSupport.JavaScriptEncode(System.Web.HttpUtility.HtmlEncode(oStatus.SingleTaskCompleteSuccessNotes)) & "');"
                        tmpText = tmpText.Replace(vbCrLf, "<br />")
                        .AppendLine(tmpText)

                    Else
                        Dim tmpText As String = " ShowHelp('<strong><img src=""images/common/error.gif"" align=""absMiddle"" /> FAILURE</strong><br /><br /> " & _
                        AutomationSupport.JavaScriptEncode(System.Web.HttpUtility.HtmlEncode(oStatus.SingleTaskCompleteFailureNotes)) & "');"
                        tmpText = tmpText.Replace(vbCrLf, "<br />")
                        .AppendLine(tmpText)
                    End If
                End If

            End If

            .AppendLine("</script>")
        End With

        xLiteral.Text = script.ToString
        ' Writing to e.Output is what sends the script back to the client for this callback.
        xLiteral.RenderControl(e.Output)

    End Sub

    Private Sub HandleError(ByVal ex As Exception, ByVal ErrorTitle As String)
        ' The whole control is hidden so that only the rendered error shows.
        panelWrapper.Visible = False
        XIAError.RenderError(ex, ErrorTitle)
    End Sub

    Protected Sub lnkbAbort_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lnkbAbort.Click
        AbortAutomation()
    End Sub

    Protected Sub imgbAbort_Click(ByVal sender As Object, ByVal e As System.Web.UI.ImageClickEventArgs) Handles imgbAbort.Click
        AbortAutomation()
    End Sub

    ''' <summary>
    ''' Shared by the link and image abort buttons. A failure is reported in lblAbortError instead
    ''' of through HandleError, so the monitor stays visible.
    ''' </summary>
    Private Sub AbortAutomation()
        Try
            oXIAAutomation.DO_AbortAutomation()
        Catch ex As Exception
            lblAbortError.Text = "Cannot Abort: " & ex.Message
        End Try
    End Sub

End Class
