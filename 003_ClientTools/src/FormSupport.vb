''' <summary>
''' Shared helpers for Windows Forms screens: the Check methods validate one field and, on failure,
''' switch the enclosing TabControl to the tab holding that field, focus it and throw
''' ApplicationException with a message naming it. Further helpers select a combo entry by its
''' ComboItem tag, enable context-menu entries from a list view's selection, and open the help file.
''' </summary>
Public Class FormSupport

    ''' <summary>
    ''' With no tab given, only the picker's direct parent is tried as the tab to select.
    ''' </summary>
    Public Shared Sub CheckControl(ByVal oPicker As FieldWithPicker)
        Call CheckControl(oPicker, Nothing)
    End Sub

    ''' <summary>
    ''' A disabled picker is blanked and never fails, and an enabled empty one fails. An explicit
    ''' oParentTab wins over the picker's parent, and with neither there is no tab switch, only
    ''' focus and throw. oParentTab.Parent must be a TabControl, or DirectCast throws
    ''' InvalidCastException.
    ''' </summary>
    Public Shared Sub CheckControl(ByVal oPicker As FieldWithPicker, ByVal oParentTab As TabPage)
        If oPicker.TextBoxControl.Enabled = False Then
            oPicker.TextBoxControl.Text = ""
        ElseIf oPicker.TextBoxControl.Text = "" Then
            If Not oParentTab Is Nothing Then
                DirectCast(oParentTab.Parent, TabControl).SelectedTab = oParentTab
            ElseIf TypeOf oPicker.Parent Is TabPage Then
                ' Only the immediate parent is tested, so a picker inside a panel on a tab page
                ' causes no tab switch.
                DirectCast(DirectCast(oPicker.Parent, TabPage).Parent, TabControl).SelectedTab = DirectCast(oPicker.Parent, TabPage)
            End If
            oPicker.TextBoxControl.Focus()
            Throw New ApplicationException("Please enter a value for " & oPicker.lblPickerTitle.Text)
        End If
    End Sub

    Public Shared Sub CheckControl(ByVal oTextBox As TextBox, ByVal DisplayName As String)
        Call CheckControl(oTextBox, DisplayName, Nothing)
    End Sub

    ''' <summary>
    ''' Same rules as the picker overload, except the message uses DisplayName rather than a label
    ''' caption.
    ''' </summary>
    Public Shared Sub CheckControl(ByVal oTextBox As TextBox, ByVal DisplayName As String, ByVal oParentTab As TabPage)
        If oTextBox.Enabled = False Then
            oTextBox.Text = ""
        ElseIf oTextBox.Text = "" Then
            If Not oParentTab Is Nothing Then
                DirectCast(oParentTab.Parent, TabControl).SelectedTab = oParentTab
            ElseIf TypeOf oTextBox.Parent Is TabPage Then
                DirectCast(oTextBox.Parent.Parent, TabControl).SelectedTab = DirectCast(oTextBox.Parent, TabPage)
            End If
            oTextBox.Focus()
            Throw New ApplicationException("Please enter a value for " & DisplayName)
        End If
    End Sub

    Public Shared Sub CheckControlNumeric(ByVal oTextBox As TextBox, ByVal DisplayName As String)
        Call CheckControlNumeric(oTextBox, DisplayName, Nothing)
    End Sub

    ''' <summary>
    ''' Unlike CheckControl, a disabled box is neither skipped nor cleared. Integer.TryParse rejects
    ''' "" , "1.5" and "3000000000" (beyond Int32), so each of these selects the tab, focuses and
    ''' throws. " 42 " passes, because surrounding whitespace is allowed.
    ''' </summary>
    Public Shared Sub CheckControlNumeric(ByVal oTextBox As TextBox, ByVal DisplayName As String, ByVal oParentTab As TabPage)
        Dim oTabPage As TabPage
        Dim sText As String = oTextBox.Text
        Dim lValue As Integer = 0

        If Integer.TryParse(sText, lValue) = False Then
            If Not oParentTab Is Nothing Then
                DirectCast(oParentTab.Parent, TabControl).SelectedTab = oParentTab
            ElseIf TypeOf oTextBox.Parent Is TabPage Then
                oTabPage = DirectCast(oTextBox.Parent, TabPage)
                DirectCast(oTabPage.Parent, TabControl).SelectedTab = oTabPage
            End If
            oTextBox.Focus()
            Throw New ApplicationException("The value for " & DisplayName & " must be numeric")
        End If
    End Sub

    ''' <summary>
    ''' Compares Tag.ToString on both sides, so an Integer tag 5 matches ItemTag "5". Every item
    ''' must be a ComboItem or the For Each cast fails. A null tag throws NullReferenceException,
    ''' and the first match wins.
    ''' </summary>
    Public Shared Sub SelectComboItem(ByVal oCombo As ComboBox, ByVal ItemTag As Object)
        ' For Each gives no index, so Ctr counts positions to feed SelectedIndex.
        Dim Ctr As Integer = 0
        For Each oItem As ComboItem In oCombo.Items
            If oItem.Tag.ToString = ItemTag.ToString Then
                oCombo.SelectedIndex = Ctr
                Exit Sub
            End If
            Ctr = Ctr + 1
        Next
        ' Reached only when nothing matched; the current selection is left unchanged.
        Throw New ApplicationException("The requested item was not found")
    End Sub

    Public Shared Sub ConfigureContextMenu(ByVal oMenu As System.Windows.Forms.ContextMenuStrip, ByVal oListView As ListView)

        Dim bEnable As Boolean = False

        If oListView.SelectedItems.Count <> 0 Then
            bEnable = True
        End If

        ' The menu needs at least four entries. Entries 1 and 3 follow the selection, and the
        ' others are untouched.
        oMenu.Items.Item(1).Enabled = bEnable
        oMenu.Items.Item(3).Enabled = bEnable

    End Sub

    Shared Sub ShowHelp()
        ' The help file is looked for in the startup folder; Process.Start opens it with the
        ' shell's associated viewer.
        If IO.File.Exists(Application.StartupPath & "\XIAServer.chm") = False Then
            MessageBox.Show("The XIA Help file was not found in " & Application.StartupPath & "\XIAServer.chm", "Help File Not Found", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Else
            System.Diagnostics.Process.Start(Application.StartupPath & "\XIAServer.chm")
        End If
    End Sub

End Class
