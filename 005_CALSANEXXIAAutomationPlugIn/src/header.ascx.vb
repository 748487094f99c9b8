' Code-behind for the header: it fills the account label and lets hosting pages hide the menu or
' disable the home link.
Imports System.Web.UI
Imports System.Web.UI.WebControls

Imports System.Web.Security

Partial Public Class HeaderControl
    Inherits System.Web.UI.UserControl

    Private _CustomInfo As String

    Protected ReadOnly Property Profile() As System.Web.Profile.DefaultProfile
        Get
            Return Context.Profile
        End Get
    End Property

    Protected ReadOnly Property ApplicationInstance() As ASP.global_asax
        Get
            Return Context.ApplicationInstance
        End Get
    End Property

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' In VB an empty-string comparison also matches Nothing, so any unset CustomInfo falls
        ' back to identity and server name, e.g. CORP\ops on WEB01 shows CORP\ops@WEB01.
        If _CustomInfo = "" OrElse _CustomInfo Is Nothing Then
            Me.lblAccountInfo.Text = System.Web.HttpContext.Current.User.Identity.Name & "@" & System.Environment.MachineName
        Else
            lblAccountInfo.Text = _CustomInfo
        End If

    End Sub

    Public Property ShowMenu() As Boolean
        Get
            Return Me.mnuMaster.Visible
        End Get
        Set(ByVal value As Boolean)
            Me.mnuMaster.Visible = value
        End Set
    End Property

    Public Property CustomInfo() As String
        Get
            Return _CustomInfo
        End Get
        Set(ByVal value As String)
            _CustomInfo = value
            ' Writes the label at once so a value set after Load still shows; if set earlier,
            ' Page_Load applies it again.
            lblAccountInfo.Text = _CustomInfo
        End Set
    End Property

    Public WriteOnly Property EnableXIAHyperlink() As Boolean
        Set(ByVal value As Boolean)
            hypXIAHome.Enabled = value
        End Set
    End Property

End Class
