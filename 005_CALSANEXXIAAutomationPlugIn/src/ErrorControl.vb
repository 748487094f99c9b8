' Shows an exception to the user: RenderError writes a trace warning, makes the control visible
' and fills the title, the HTML-encoded messages, the current time and the user name. Page_Load
' turns view state off, so label text set by RenderError is not kept across postbacks.
Imports System.Web.UI

Public Class ErrorControl        
    Inherits System.Web.UI.UserControl


    Protected WithEvents imgError As Global.System.Web.UI.WebControls.Image

    Protected WithEvents panelImageWrapper As Global.System.Web.UI.WebControls.Panel

    Protected WithEvents lblErrorTitle As Global.System.Web.UI.WebControls.Label

    Protected WithEvents lblErrorMessage As Global.System.Web.UI.WebControls.Label

    Protected WithEvents lblNow As Global.System.Web.UI.WebControls.Label

    Protected WithEvents lblUserAccount As Global.System.Web.UI.WebControls.Label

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
        EnableViewState = "False"

        ' Set IE6-compliant styles
        If (Request.Browser.Browser = "IE") And (Request.Browser.Version.Substring(0, 1) = "6") Then
            panelImageWrapper.Attributes.Add("style", "height: 38px; width: 38px; filter:progid:DXImageTransform.Microsoft.AlphaImageLoader(src='" & imgError.ResolveUrl(imgError.ImageUrl) & "', sizingMethod='scale');") ' fixes PNG issue
            imgError.Visible = False
        End If
    End Sub

    Public Sub RenderError(ByVal ex As Exception)
        RenderError(ex, "")
    End Sub
    ''' <summary>
    ''' An empty title shows "Unexpected Error" on the page, though the trace line then begins with
    ''' "[]".
    ''' </summary>
    Public Sub RenderError(ByVal ex As Exception, ByVal RenderTitle As String)
        System.Diagnostics.Trace.TraceWarning("[" & RenderTitle & "] " & ex.Message)
        Visible = True

        If RenderTitle <> "" Then
            lblErrorTitle.Text = RenderTitle
        Else
            lblErrorTitle.Text = "Unexpected Error"
        End If
        ' Encoding keeps exception text from being read as markup, while the "<br />" added next
        ' stays real markup; only one level of inner exception is shown.
        lblErrorMessage.Text = Server.HtmlEncode(ex.Message)
        If Not ex.InnerException Is Nothing Then lblErrorMessage.Text &= "<br />" & Server.HtmlEncode(ex.InnerException.Message)
        lblNow.Text = Now
        lblUserAccount.Text = My.User.Name
    End Sub

End Class
