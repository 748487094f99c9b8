''' <summary>
''' Exposes a combo box choice of how a field is set as a SetAction, and shows matching help text
''' whenever the choice changes.
''' </summary>
Public Class FieldAction
    Public Property CurrentAction() As SetAction
        Get
            ' The combo position is cast straight to the enum, so the item order must match the
            ' SetAction values.
            Return CType(cboFieldAction.SelectedIndex, SetAction)
        End Get
        Set(ByVal Value As SetAction)
            cboFieldAction.SelectedIndex = Value
            ' Setting the same index raises no change event, so the help text is refreshed here
            ' directly.
            ShowHelpText()
        End Set
    End Property

    Private Sub ShowHelpText()
        ' Any other index, such as -1 when nothing is selected, leaves the earlier text in place.
        Select Case cboFieldAction.SelectedIndex
            Case 0
                txtActionHelp.Text = "Sets the value of this field to the value that you input"
            Case 1
                txtActionHelp.Text = "Clears this field, setting the value to blank"
            Case 2
                txtActionHelp.Text = "Does not set this field, if this field is already configured this will remain otherwise the system defaults will apply."
        End Select
    End Sub

    Private Sub cboFieldAction_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboFieldAction.SelectedIndexChanged
        ShowHelpText()
    End Sub
End Class
