''' <summary>
''' A labelled pair of allow and deny checkboxes that keeps at most one of them ticked and reports
''' every change through events. Ticking one box clears the other, and that clearing runs the other
''' box's handler, so switching from deny to allow raises DenyChanged and PermissionChanged before
''' AllowChanged and PermissionChanged. Setting CheckAllow or CheckDeny in code goes through the
''' same handlers and raises the same events.
''' </summary>
Public Class PermissionCheckBoxes

    Public Event AllowChanged()
    Public Event DenyChanged()
    Public Event PermissionChanged()

    Public Property Title() As String
        Get
            Return lblPermissionTitle.Text
        End Get
        Set(Value As String)
            lblPermissionTitle.Text = Value
        End Set
    End Property

    Public Property CheckAllow() As Boolean
        Get
            Return chkAllow.Checked
        End Get
        Set(Value As Boolean)
            chkAllow.Checked = Value
        End Set
    End Property

    Public Property CheckDeny() As Boolean
        Get
            Return chkDeny.Checked
        End Get
        Set(Value As Boolean)
            chkDeny.Checked = Value
        End Set
    End Property

    Private Sub chkAllow_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkAllow.CheckedChanged
        ' Only a tick clears the other box, so unticking leaves both boxes clear.
        If chkAllow.Checked = True Then
            chkDeny.Checked = False
        End If
        ' These are raised after any nested events that clearing chkDeny above caused.
        RaiseEvent AllowChanged()
        RaiseEvent PermissionChanged()
    End Sub

    Private Sub chkDeny_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkDeny.CheckedChanged
        If chkDeny.Checked = True Then
            chkAllow.Checked = False
        End If
        RaiseEvent DenyChanged()
        RaiseEvent PermissionChanged()
    End Sub
End Class
