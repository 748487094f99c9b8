Public Class frmVariableSelector
    ''' <summary>
    ''' Stores an internal lookup used to retrieve the variable description
    ''' Indexed by VariableName.
    ''' </summary>
    Private VariableLookup As New Collections.Specialized.StringDictionary

    ''' <summary>
    ''' These defaults are overwritten by every ShowDialog call.
    ''' </summary>
    Private _ShowSystemVariables As Boolean = False
    Private _ShowHiddenVariables As Boolean = True
    Private _ShowUserVariables As Boolean = True

    ''' <summary>
    ''' Returns the selection wrapped in brackets, for example "[$AutomationDate]", unlike
    ''' ShowDialog, which returns the bare name. Returns Nothing when nothing is selected.
    ''' </summary>
    Public ReadOnly Property SelectedVariable() As String
        Get
            If lstvVariableSelection.SelectedItems.Count = 0 Then
                Return Nothing
            Else
                Return "[" & lstvVariableSelection.SelectedItems(0).Text & "]"
            End If
        End Get
    End Property

    ''' <summary>
    ''' Opens the dialog and displays the requested categories of variables
    ''' </summary>
    ''' <returns>The Name of the selected variable or Nothing if cancel is pressed or no variable selected. System variables are returned with their "$", for example $AutomationDate.</returns>
    ''' <remarks>The return value should therefore have "[" and "]" pre and appended</remarks>
    Public Function ShowDialog(ByVal ShowHiddenVariables As Boolean, ByVal ShowUserVariables As Boolean, ByVal ShowSystemVariables As Boolean) As String
        'Set the HelpNamespace
        XIAHelp.HelpNamespace = XIAHelpFile

        'Populate the list of variables etc....
        'Clear the internal lookup
        Me.VariableLookup.Clear()
        Me.lstvVariableSelection.Items.Clear()
        Me.lstvVariableSelection.Groups.Clear()
        'Set the variable visibility flags
        Me._ShowHiddenVariables = ShowHiddenVariables
        Me._ShowUserVariables = ShowUserVariables
        Me._ShowSystemVariables = ShowSystemVariables

        'VariableGroups
        Dim UserGroup As ListViewGroup = Me.lstvVariableSelection.Groups.Add("UserVariables", "User Variables")
        Dim HiddenGroup As ListViewGroup = Me.lstvVariableSelection.Groups.Add("HiddenVariables", "Hidden Variables")
        Dim SystemGroup As ListViewGroup = Me.lstvVariableSelection.Groups.Add("SystemVariables", "System Variables")

        'Get the list of variables from the current AutomationProfile
        For Each AV As CALSANEX.XIA.Automation.AutomationVariable In CurrentProfile.AutomationVariables
            ' Each profile variable goes into exactly one group by HiddenVariable. A variable
            ' whose group is switched off is left out entirely.
            If AV.HiddenVariable = False Then
                If Me._ShowUserVariables Then
                    'Add the User Variables
                    Me.AddListItem(AV.VariableName, AV.VariableHelpText, UserGroup)
                End If
            Else
                If Me._ShowHiddenVariables Then
                    'Add the Hidden Variables
                    Me.AddListItem(AV.VariableName, AV.VariableHelpText, HiddenGroup)
                End If
            End If
        Next
        'Get the list of system variables
        If Me._ShowSystemVariables Then
            ' System names keep their "$" prefix and are returned unchanged.
            Me.AddListItem("$AutomationDate", "The system date at the time of Automation in the format dd MMMM yyyy - for example 18 February 2010.", SystemGroup)
            Me.AddListItem("$AutomationTime", "The system time at the time of Automation in the format HH:MM:SS - for example 14:10:30.", SystemGroup)
            Me.AddListItem("$AutomationDateShort", "The date at the time of Automation in short date format. The actual display is dependant on the regional settings of the XIA Server.", SystemGroup)
            Me.AddListItem("$AutomationTimeShort", "The system time at the time of Automation in short time format. The actual display is dependant on the regional settings of the XIA Server.", SystemGroup)
            Me.AddListItem("$AutomationDateLong", "The date at the time of Automation in long date format. The actual display is dependant on the regional settings of the XIA Server.", SystemGroup)
            Me.AddListItem("$AutomationTimeLong", "The system time at the time of Automation in long time format. The actual display is dependant on the regional settings of the XIA Server.", SystemGroup)
            Me.AddListItem("$XIAServer", "The system name of the XIA Server running the Automation", SystemGroup)
            Me.AddListItem("$XIAServerVersion", "The Version number of the XIA Server performing the Automation", SystemGroup)
            Me.AddListItem("$XIAUserName", "The name of the Authenticated Account performing the Automation in the format domainname\username", SystemGroup)
            Me.AddListItem("$XIAServiceAccount", "The name of the Service Account under which XIA is running and performing the Automation - in the format domainname\username", SystemGroup)
            Me.AddListItem("$DefaultADDomain", "Provides the Active Directory domain name to which the XIA Server running the Automation is a member of - for example domainname.int", SystemGroup)
            Me.AddListItem("$AutomationProfileName", "Provides the name of the Automation Profile that is running.", SystemGroup)
        End If
        'Run the child form and get the dialog result
        Dim DialogResult As Windows.Forms.DialogResult = MyBase.ShowDialog()

        If DialogResult = Windows.Forms.DialogResult.OK Then
            If Me.lstvVariableSelection.SelectedItems.Count <> 0 Then
                'Return the Variable Name of the selected item
                Return lstvVariableSelection.SelectedItems(0).Text
            Else
                Return Nothing
            End If
        Else
            Return Nothing
        End If

    End Function

    Public Sub AddListItem(ByVal VariableName As String, ByVal Description As String, ByVal ListViewGroup As ListViewGroup)
        Dim ListItem As ListViewItem = lstvVariableSelection.Items.Add(VariableName)
        ' Add to our internal Description Lookup Collection
        VariableLookup.Add(VariableName, Description)
        ListItem.Group = ListViewGroup
        ' Matches the key given when SystemGroup is created. In imglMaster, index 1 is
        ' "otheroptions.ico" and 0 is "EditTableHS.png", so renaming the group or reordering the
        ' images changes the icons.
        Select Case ListViewGroup.Name
            Case "SystemVariables"
                ListItem.ImageIndex = 1
            Case Else
                ListItem.ImageIndex = 0
        End Select

    End Sub
    Private Sub frmVariableSelector_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub

    ''' <summary>
    ''' Clearing the selection makes SelectedVariable return Nothing after a cancel.
    ''' </summary>
    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        ' Clear the listview Selection
        Me.lstvVariableSelection.SelectedItems.Clear()
        Me.Close()
    End Sub

    Private Sub lstvVariableSelection_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstvVariableSelection.DoubleClick
        If Me.lstvVariableSelection.SelectedItems.Count <> 0 Then
            ' ShowDialog returns a name only when the result is OK and an item is still selected.
            Me.DialogResult = Windows.Forms.DialogResult.OK
            Me.Close()
        End If
    End Sub

    Private Sub lstvVariableSelection_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstvVariableSelection.SelectedIndexChanged
        If lstvVariableSelection.SelectedItems.Count <> 0 Then
            ' Display the description
            txtVariableDescription.Text = VariableLookup(lstvVariableSelection.SelectedItems(0).Text)
            ' OK starts disabled in the designer and is enabled only while an item is selected.
            Me.btnOK.Enabled = True
        Else
            Me.txtVariableDescription.Text = "Please select a variable"
            Me.btnOK.Enabled = False
        End If
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click

    End Sub
End Class
