' Dialog for entering a directory attribute's name and value, either creating a new
' CustomDirectoryAttribute or changing an existing one. Both entry points fill the text boxes,
' show the form modally, and copy the text back only when it closes with OK; otherwise they return
' Nothing. The OK button refuses an empty name and keeps the dialog open.
Imports CALSANEX.XIA.Automation

Public Class CustomADAttibute

    Public Function NewCustomAttribute() As CustomDirectoryAttribute
        ' Both boxes are cleared so a reused dialog instance does not show earlier entries.
        Me.txtAttributeName.Text = ""
        Me.txtAttributeValue.Text = ""

        If Me.ShowDialog() = Windows.Forms.DialogResult.OK Then
            Dim oAttribute As New CustomDirectoryAttribute
            oAttribute.AttributeName = Me.txtAttributeName.Text
            oAttribute.Value = Me.txtAttributeValue.Text

            Return oAttribute
        End If

        Return Nothing
    End Function

    Public Function EditCustomADAttribute(ByVal oAttribute As CustomDirectoryAttribute) As CustomDirectoryAttribute
        Me.txtAttributeName.Text = oAttribute.AttributeName
        ' The name is locked while editing, so only the value can change and the name is written
        ' back unchanged.
        Me.txtAttributeName.Enabled = False
        Me.txtAttributeValue.Text = oAttribute.Value

        If Me.ShowDialog() = Windows.Forms.DialogResult.OK Then

            ' The caller's object is updated in place, so the change is visible through it even if
            ' the return value is ignored.
            oAttribute.AttributeName = Me.txtAttributeName.Text
            oAttribute.Value = Me.txtAttributeValue.Text

            Return oAttribute
        End If

        Return Nothing
    End Function

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        If txtAttributeName.Text = "" Then
            MessageBox.Show("Please enter an Active Directory Attribute Name", "Invalid Entry", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            txtAttributeName.Focus()
            ' Returning without setting DialogResult leaves the modal dialog open for correction.
            Return
        End If

        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub


End Class
