''' <summary>
''' Modal text-entry dialog: ShowInputBox focuses the text box and opens the form modally. OK copies
''' the text into InputResult and then clears the box, while Cancel only clears it, so InputResult
''' keeps any earlier value after a cancel. OK stays disabled while the box is empty.
''' </summary>
Public Class XIAInputBox
    Public InputResult As String
    Private Sub txtInputBox_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtInputBox.TextChanged
        If txtInputBox.Text = "" Then
            Me.btnOK.Enabled = False
        Else
            Me.btnOK.Enabled = True
        End If
    End Sub

    Private Sub XIAInputBox_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Shown
        ' Disable the OK button to start with
        Me.btnOK.Enabled = False
        txtInputBox.Focus()
        ' Puts the caret after any text already in the box.
        Me.txtInputBox.SelectionStart = Me.txtInputBox.Text.Length
    End Sub
    Public Sub ShowInputBox()
        Me.txtInputBox.Focus()
        Me.ShowDialog()
    End Sub
    Public Property InputTitle() As String
        Get
            Return Me.lblInputTitle.Text
        End Get
        Set(ByVal value As String)
            Me.lblInputTitle.Text = value
        End Set
    End Property

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        ' The text must be copied before it is cleared below.
        Me.InputResult = Me.txtInputBox.Text
        'Reset the input box
        Me.txtInputBox.Text = ""
        Me.Close()
    End Sub


    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.txtInputBox.Text = ""
        Me.Close()
    End Sub
End Class
