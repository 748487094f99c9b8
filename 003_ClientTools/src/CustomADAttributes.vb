' User control that lists the entries of a CustomDirectoryAttributesCollection in a two-column
' list view and lets the user add, edit and remove them through a context menu or a double-click,
' using the CustomADAttibute dialog. The collection passed to RenderCustomADAttributes is held by
' reference, so every change goes straight into the caller's collection. After each change the
' list is rebuilt from the collection and ControlEdited is raised so the host can react. List rows
' are matched to collection entries by index, which holds because each render rebuilds every row
' in collection order.
Imports CALSANEX.XIA.Automation


Public Class CustomADAttributes
    Private oAttributesCollection As CustomDirectoryAttributesCollection


    Public Event ControlEdited()

    Public Sub RenderCustomADAttributes(ByVal oAttributesCollection As CustomDirectoryAttributesCollection)
        Me.oAttributesCollection = oAttributesCollection
        RenderAttributes()
    End Sub


    Private Sub RenderAttributes()
        ' Rows are cleared first so a re-render does not duplicate them; rows are then added in
        ' collection order, and Edit and Delete rely on that order.
        lvADAttributes.Items.Clear()
        For Each oAttribute As CustomDirectoryAttribute In oAttributesCollection
            With lvADAttributes.Items.Add(oAttribute.AttributeName)
                .SubItems.Add(oAttribute.Value)
            End With
        Next
    End Sub

    Private Sub CustomADAttributes_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        ' The value column takes the remaining width, less 5 pixels: a 300-pixel list with a
        ' 100-pixel name column gives 195.
        lvADAttributes.Columns(1).Width = lvADAttributes.Width - lvADAttributes.Columns(0).Width - 5
    End Sub
    
    Private Sub ctxmCustomADAttributes_Opening(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles ctxmCustomADAttributes.Opening
        ' Delete and Properties need a selected row; New stays enabled.
        Dim bState As Boolean = lvADAttributes.SelectedItems.Count <> 0
        ctxADAttributes_Delete.Enabled = bState
        ctxADAttributes_Properties.Enabled = bState
    End Sub

    Private Sub ctxADAttributes_New_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ctxADAttributes_New.Click

        Try
            Using oAttributeDialog As New CustomADAttibute
                Dim oAttribute As CustomDirectoryAttribute = oAttributeDialog.NewCustomAttribute
                If Not oAttribute Is Nothing Then
                    ' The dialog has already rejected an empty name, so AddEntry always receives a
                    ' non-empty name.
                    oAttributesCollection.AddEntry(oAttribute.AttributeName, oAttribute.Value)
                    RenderAttributes()

                    'Raise Control Edited Event
                    RaiseEvent ControlEdited()

                End If
            End Using

        Catch ex As Exception
            MessageBox.Show("Cannot Create Directory Attribute: " & ex.Message, "Cannot Create Attribute", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Sub

    Private Sub lvADAttributes_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles lvADAttributes.DoubleClick
        EditAttribute()
    End Sub

    Private Sub ctxADAttributes_Properties_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ctxADAttributes_Properties.Click
        EditAttribute()
    End Sub

    Private Sub EditAttribute()
        Try
            If lvADAttributes.SelectedItems.Count = 0 Then Return

            Dim oAttributeDialog As New CustomADAttibute
            ' The selected row's index picks the same object in the collection, and the dialog
            ' edits that object in place.
            Dim oAttribute As CustomDirectoryAttribute = oAttributesCollection.Item(lvADAttributes.SelectedItems(0).Index)
            oAttributeDialog.EditCustomADAttribute(oAttribute)

            ' The list is rebuilt and the event raised whether the dialog returned OK or not,
            ' since its result is not checked.
            RenderAttributes()

            'Raise Control Edited Event
            RaiseEvent ControlEdited()

            oAttributeDialog.Dispose()

        Catch ex As Exception
            MessageBox.Show("Cannot edit Directory Attribute: " & ex.Message, "Cannot Edit Attribute", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Sub

    Private Sub ctxADAttributes_Delete_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ctxADAttributes_Delete.Click
        Try
            If lvADAttributes.SelectedItems.Count = 0 Then Return
            ' Only the first selected row is removed, after the user answers Yes.
            If MessageBox.Show("Remove attribute """ & lvADAttributes.SelectedItems(0).Text & """?", "Remove Attribute", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then Return

            ' Removing by index and then re-rendering keeps row indexes aligned with the
            ' collection.
            oAttributesCollection.RemoveAt(lvADAttributes.SelectedItems(0).Index)
            RenderAttributes()

            'Raise Control Edited Event
            RaiseEvent ControlEdited()

        Catch ex As Exception
            MessageBox.Show("Cannot Delete Directory Attribute: " & ex.Message, "Cannot Delete Attribute", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Sub
    

End Class
