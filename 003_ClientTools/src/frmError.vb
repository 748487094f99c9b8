''' <summary>
''' Error dialog that records its loaded height and button-group position on load, and disposes
''' itself when closed.
''' </summary>
Public Class frmError

    Public ShowMoreInformation As Boolean = False
    ''' <summary>
    ''' Holds zero until the Load handler runs and sets it.
    ''' </summary>
    Public InitialHeight As Integer
    Public InitialGroupTop As Integer

    Private Sub TextBox1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub btnShowHide_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub frmError_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        InitialHeight = Me.Height
        InitialGroupTop = grpbButtons.Top
    End Sub

    Private Sub tabcMaster_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles tabcMaster.SelectedIndexChanged

    End Sub

    ''' <summary>
    ''' Disposing rather than hiding frees the form, so this instance cannot be shown again.
    ''' </summary>
    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Dispose()
    End Sub
End Class
