''' <summary>
''' Collects a logon name and a UPN logon name and exposes both as read-only properties; OK is
''' accepted only when the logon name is filled in.
''' </summary>
Public Class frmAccountName

    Public ReadOnly Property LogonName() As String
        Get
            Return Me.txtLogonName.Text
        End Get
    End Property

    Public ReadOnly Property UPNLogonName() As String
        Get
            Return Me.txtUPNLogonName.Text
        End Get
    End Property

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        If Me.txtLogonName.Text = "" Then
            MessageBox.Show("Please enter a valid Logon Name", "Input Validation", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Me.txtLogonName.Focus()
        Else
            ' Setting DialogResult closes the modal form, while empty input keeps it open.
            Me.DialogResult = Windows.Forms.DialogResult.OK
        End If
    End Sub

End Class
