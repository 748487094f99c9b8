' Lets the user pick accounts from the local computer, a named domain or a directory search, and
' returns the choice as a list of names. ShowDialog sets the starting source and fills the list
' through EnumerateAccounts, which chooses among the fixed entries, EnumerateNT and
' EnumerateActiveDirectory by looking at the source text. Double-clicking a row appends the name
' to the selection box. AccountsSelected then splits that box back into names. The ShowGroups,
' ShowUsers and SingleAccount fields must be set before ShowDialog, because it reads them when it
' builds the object types label and fills the list.
Imports System.Collections.Specialized
Imports System.Web.Services.Protocols
Imports System.DirectoryServices

Public Class frmAccountSelector
    Public ShowGroups As Boolean = True
    Public ShowUsers As Boolean = True
    Public SingleAccount As Boolean = False
    
    ''' <summary>
    ''' Rebuilt on every read from the selection box text, so whatever the user typed by hand is
    ''' included too; for example "A; B; ;" gives the two entries "A" and "B", because blank pieces
    ''' are dropped after trimming.
    ''' </summary>
    Public ReadOnly Property AccountsSelected() As StringCollection
        Get
            AccountsSelected = New StringCollection
            Dim SelectedEntries As String = txtSelectedAccounts.Text
            For Each Account As String In SelectedEntries.Split(Char.Parse(";"))
                Account = Account.Trim
                If Account <> "" Then
                    AccountsSelected.Add(Account)
                End If
            Next
        End Get
    End Property

    ''' <summary>
    ''' Passes straight through to the selection box, so no value is kept on the form.
    ''' </summary>
    Public Property ShowVariableButton() As Boolean
        Get
            Return txtSelectedAccounts.ShowVariableButton
        End Get
        Set(ByVal value As Boolean)
            txtSelectedAccounts.ShowVariableButton = value
        End Set
    End Property

    ''' <summary>
    ''' The search box and Find Now only make sense for directory sources, which are filled on
    ''' demand rather than as soon as the source is chosen.
    ''' </summary>
    Private Sub EnableFilter(ByVal Enable As Boolean)
        txtSearchFilter.Enabled = Enable
        btnFindNow.Enabled = Enable
    End Sub

    ''' <summary>
    ''' Always starts at the local computer and clears any earlier selection, so reusing the form
    ''' does not carry old names into a new call.
    ''' </summary>
    Public Overloads Function ShowDialog() As StringCollection
        txtObjectTypes.Text = ""
        If ShowGroups Then txtObjectTypes.Text &= "Groups; "
        If ShowUsers Then txtObjectTypes.Text &= "Users; "
        txtAccountSource.Text = My.Computer.Name & " (Local Computer)"
        EnumerateAccounts()
        txtSelectedAccounts.Text = ""
        ' Cancel or closing the window selects nothing.
        If MyBase.ShowDialog() <> DialogResult.OK Then Return New StringCollection
        Return AccountsSelected
    End Function

    Public Sub EnumerateAccounts()
        Try
            Dim NewItem As ListViewItem = Nothing
            Cursor = Cursors.WaitCursor
            lstvAccounts.Items.Clear()
            ' The source text decides the method: the local computer suffix goes to the computer
            ' container, text with no dot is treated as a domain name, and text with a dot is
            ' searched as a directory.
            If txtAccountSource.Text.Contains("Local Computer") Then
                ' These three fixed entries use the group icon and are listed whether or not
                ' ShowGroups or ShowUsers is set.
                AddAccount("NT AUTHORITY\SYSTEM", "BUILTIN", 1)
                AddAccount("Everyone", "BUILTIN", 1)
                AddAccount("Authenticated Users", "BUILTIN", 1)
                EnumerateNT(txtAccountSource.Text.Replace(" (Local Computer)", ""), "computer")
            ElseIf Not txtAccountSource.Text.Contains(".") Then
                EnumerateNT(txtAccountSource.Text, "Domain")
            Else
                Dim SearchFilter As String = "*"
                If txtSearchFilter.Text <> "" Then
                    ' Backslash is escaped first so that the backslashes added for the brackets
                    ' are not escaped again; typing a(b gives the filter *a\28b*.
                    SearchFilter = "*" & txtSearchFilter.Text.Replace("\", "\5c").Replace("(", "\28").Replace(")", "\29") & "*"
                End If
                EnumerateActiveDirectory("(&(objectClass=user)(objectClass=person)(samAccountName=" & SearchFilter & "))", "User")
                EnumerateActiveDirectory("(&(objectClass=group)(samAccountName=" & SearchFilter & "))", "Group")
            End If
            ' Sorts on the name text only after every source has added its rows.
            lstvAccounts.Sort()
        Catch ex As Exception
            ShowError("Error showing User Accounts", "XIA was unable to display the user accounts", ex, Nothing)
        Finally
            Cursor = Cursors.Arrow
        End Try
    End Sub

    Private Sub AddAccount(ByVal AccountName As String, ByVal AccountType As String, ByVal IconIndex As Integer)
        Dim NewItem As ListViewItem
        NewItem = lstvAccounts.Items.Add(AccountName, IconIndex)
        NewItem.SubItems.Add(AccountType)
    End Sub


    Public Sub EnumerateNT(ByVal DomainName As String, ByVal AccountType As String)
        Dim WindowsNT As New DirectoryEntry("WinNT://" & DomainName & "," & AccountType)
        Dim NewItem As ListViewItem
        If ShowUsers Then
            WindowsNT.Children.SchemaFilter.Add("user")
            For Each ADChild As DirectoryEntry In WindowsNT.Children
                NewItem = lstvAccounts.Items.Add(ADChild.Name, 0)
                NewItem.SubItems.Add("User")
            Next
            ' The filter is removed so the group pass below lists only groups and not users as
            ' well.
            WindowsNT.Children.SchemaFilter.Remove("user")
        End If

        If ShowGroups Then
            WindowsNT.Children.SchemaFilter.Add("group")
            For Each ADChild As DirectoryEntry In WindowsNT.Children
                ' Icon 1 marks groups and icon 0 marks users, matching the fixed built-in rows.
                NewItem = lstvAccounts.Items.Add(ADChild.Name, 1)
                NewItem.SubItems.Add("Group")
            Next
            WindowsNT.Children.SchemaFilter.Remove("group")
        End If
    End Sub

    Public Sub EnumerateActiveDirectory(ByVal SearcherFilter As String, ByVal AccountType As String)
        Dim AD As New DirectorySearcher("LDAP://" & txtAccountSource.Text)

        ' A nonzero page size makes the searcher fetch results in pages of 500.
        AD.PageSize = 500
        AD.Filter = SearcherFilter
        AD.SearchScope = SearchScope.Subtree

        With AD
            .PropertiesToLoad.AddRange(New String() {"sAMAccountName", "displayName", "cn", "sn"})
        End With

        Dim SearchResults As SearchResultCollection = AD.FindAll
        Dim SearchResult As SearchResult
        Dim ItemCount As Long = 0
        Dim UserDisplayName As String
        Dim NewItem As ListViewItem

        For Each SearchResult In SearchResults

            ItemCount += 1
            UserDisplayName = ""

            ' Only the first sAMAccountName value is shown; every row gets icon 0, even in the
            ' group pass.
            NewItem = lstvAccounts.Items.Add(SearchResult.Properties("sAMAccountName").Item(0).ToString & UserDisplayName, 0)
            NewItem.SubItems.Add(AccountType)
            ' Every 100 rows the form repaints and pending events are handled, so a long search
            ' still redraws while the list fills.
            If ItemCount = 100 Then
                ItemCount = 0
                Me.Update()
                Me.Refresh()
                Application.DoEvents()
            End If
        Next

        If SearchResults.Count > 999 Then
            MessageBox.Show("There are more than a 1000 entries found, only the first 1000 entries will be shown. ", "Results", MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
        End If
    End Sub


    Private Sub lstvAccounts_ColumnClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs) Handles lstvAccounts.ColumnClick

        ' The order flips on any column click, whichever column was clicked.
        If lstvAccounts.Sorting = SortOrder.Ascending Then
            lstvAccounts.Sorting = SortOrder.Descending
        Else
            lstvAccounts.Sorting = SortOrder.Ascending
        End If

    End Sub

    Private Sub lstvAccounts_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstvAccounts.DoubleClick
        If lstvAccounts.SelectedItems.Count <> 0 Then

            ' A "; " separator is added only when the box has text that does not already end with
            ' a semicolon, so names never run together.
            If (txtSelectedAccounts.Text.Trim() <> "" AndAlso txtSelectedAccounts.Text.Trim().Substring(txtSelectedAccounts.Text.Trim().Length - 1, 1) <> ";") Then
                txtSelectedAccounts.Text = txtSelectedAccounts.Text & "; "
            End If

            Dim Location As String = ""

            ' Names from a domain or directory are prefixed with the source and a backslash, as in
            ' source\name; local names are left bare.
            If Not txtAccountSource.Text.Contains(" (Local Computer)") Then Location = txtAccountSource.Text & "\"

            If Not SingleAccount Then
                txtSelectedAccounts.Text = txtSelectedAccounts.Text & Location & lstvAccounts.SelectedItems.Item(0).Text & "; "
            Else
                txtSelectedAccounts.Text = Location & lstvAccounts.SelectedItems.Item(0).Text & "; "
            End If
        End If

        Me.txtSelectedAccounts.ScrollToCaret()
    End Sub


    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        Me.Close()
    End Sub

    Private Sub btnSelectLocation_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSelectLocation.Click
        Dim NewLocation As String
        NewLocation = My.Forms.frmAccountLocations.ShowDialog()
        ' Nothing means the location dialog was cancelled, so the current source and list stay as
        ' they are.
        If Not NewLocation Is Nothing Then
            txtAccountSource.Text = NewLocation
            ' Directory sources clear the list and wait for Find Now; other sources are listed at
            ' once.
            If txtAccountSource.Text.Contains(".") Then
                lstvAccounts.Items.Clear()
                EnableFilter(True)
                txtSearchFilter.Focus()
            Else
                EnableFilter(False)
                EnumerateAccounts()
            End If
        End If

    End Sub

    Private Sub btnFindNow_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFindNow.Click
        ' An empty filter becomes a * match in EnumerateAccounts, so the user is asked before the
        ' whole directory is listed.
        If txtSearchFilter.Text = "" Then
            If MessageBox.Show("You are not filtering your search, this may take some time to return results on a large network" & Environment.NewLine & Environment.NewLine & "Would you like to Proceed?", "Search without Filter", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then
                Exit Sub
            End If
        End If
        EnumerateAccounts()

    End Sub

    Private Sub txtSelectedAccounts_Load(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub lstvAccounts_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lstvAccounts.SelectedIndexChanged

    End Sub
End Class
