' Lets the user pick an account location from a tree built when the form is shown. The tree holds
' the local computer, an "Entire Directory" node with every domain of the current forest, and each
' trusted domain in sorted order. The Shown handler fills the tree from Active Directory.
' ShowDialog wraps the base dialog and returns the selected node's text when the result is OK,
' otherwise Nothing.
Imports System.DirectoryServices.ActiveDirectory

Public Class frmAccountLocations

    Public ReadOnly Property SelectedLocation() As String
        Get
            Return Me.tvLocations.SelectedNode.Text
        End Get
    End Property

    ''' <summary>
    ''' Displays the form.
    ''' </summary>
    Public Shadows Function ShowDialog() As String
        ' Because this method shadows the base ShowDialog, the string result comes back only when
        ' it is called through a frmAccountLocations reference; the wait cursor covers the
        ' directory lookup run by the Shown event.
        Me.Cursor = Cursors.WaitCursor
        Me.tvLocations.Focus()
        If MyBase.ShowDialog() = Windows.Forms.DialogResult.OK Then
            Return Me.SelectedLocation
        End If
        Return Nothing
    End Function

    Private Sub tvLocations_AfterSelect(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles tvLocations.AfterSelect
        e.Node.EnsureVisible()
        ' The "Entire Directory" node only groups the forest domains, so OK stays disabled while
        ' it is selected.
        Me.btnOK.Enabled = (e.Node.Text <> "Entire Directory")
    End Sub

    Private Sub btnOK_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnOK.Click
        If Me.tvLocations.SelectedNode Is Nothing Then
            MessageBox.Show("Please select a location to use", "XIA Server", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Else
            Me.Close()
        End If
    End Sub

    Private Sub btnCancel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.Close()

    End Sub

    Private Sub frmAccountLocations_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Shown
        Me.Cursor = Cursors.WaitCursor
        Me.Update()
        Me.Cursor = Cursors.WaitCursor
        Dim oDom As System.DirectoryServices.ActiveDirectory.Domain = Nothing
        Dim oForest As Forest = Nothing
        Try
            'Add the items to the treeview.
            Me.tvLocations.Nodes.Clear()

            'Parent node
            Dim pnode As TreeNode
            Dim tnode As TreeNode

            pnode = Me.tvLocations.Nodes.Add(My.Computer.Name & " (Local Computer)")
            pnode.ImageIndex = 1
            pnode.SelectedImageIndex = 1
            ' The local computer is preselected, so a selection exists even if the directory
            ' lookup below fails.
            Me.tvLocations.SelectedNode = pnode

            tnode = Me.tvLocations.Nodes.Add("Entire Directory")
            tnode.ImageIndex = 3
            tnode.SelectedImageIndex = 3

            'Internal network node
            oDom = Domain.GetCurrentDomain
            ' A failure in the domain, forest or trust queries jumps to the Catch and leaves any
            ' nodes already added in place.
            oForest = oDom.Forest
            Dim internalNode As TreeNode
            'Add internal network first
            For Each oDomain As Domain In oForest.Domains
                internalNode = tnode.Nodes.Add(oDomain.Name)
                internalNode.ImageIndex = 2
                internalNode.SelectedImageIndex = 2
            Next

            'Add trusted domains

            Dim alDomains As New ArrayList
            For Each oTrust As System.DirectoryServices.ActiveDirectory.TrustRelationshipInformation In oDom.GetAllTrustRelationships()
                alDomains.Add(oTrust.TargetName)

            Next

            Dim sDomain As String
            ' Trust target names are sorted alphabetically, then added as top-level nodes after
            ' the grouping node.
            alDomains.Sort()
            For Each sDomain In alDomains
                pnode = Me.tvLocations.Nodes.Add(sDomain)
                pnode.ImageIndex = 2
                pnode.SelectedImageIndex = 2
            Next

            ' The grouping node is removed when the forest yields no domains, so it never appears
            ' empty.
            If tnode.Nodes.Count = 0 Then
                Me.tvLocations.Nodes.Remove(tnode)
            End If
            Me.tvLocations.Visible = True
            Me.tvLocations.Focus()

        Catch ex As Exception
            Dim sMessage As String
            sMessage = "Error enumerating Account locations: " & Environment.NewLine & ex.Message
            MessageBox.Show(sMessage, "XIA Server", MessageBoxButtons.OK, MessageBoxIcon.Error)
            LogEvent(sMessage, Diagnostics.TraceEventType.Error)
        Finally
            ' This runs on success and failure alike, restoring the cursor and disposing whichever
            ' directory objects were obtained.
            Me.Cursor = Windows.Forms.Cursors.Default
            Me.lblFindingLocations.Visible = False
            If oForest IsNot Nothing Then oForest.Dispose()
            If oDom IsNot Nothing Then oDom.Dispose()
        End Try
    End Sub

End Class
