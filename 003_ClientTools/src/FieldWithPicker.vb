Imports System.Drawing.Font
Imports System.Text.RegularExpressions
Imports Screen = System.Windows.Forms.Screen
Imports System.Windows.Forms.Form
Imports CALSANEX.XIA.Automation

Public Class FieldWithPicker

    Public Event CommitRequired()
    Public Event ControlEdited()

    Private _ShowHiddenVariables As Boolean = True
    Private _ShowSystemVariables As Boolean = True
    Private _ShowUserVariables As Boolean = True
    Private _ValidationString As String = ""


    Public Property ShowHiddenVariables() As Boolean
        Get
            Return _ShowHiddenVariables
        End Get
        Set(ByVal Value As Boolean)
            _ShowHiddenVariables = Value
        End Set
    End Property


    Public Property ShowUserVariables() As Boolean
        Get
            Return _ShowUserVariables
        End Get
        Set(ByVal Value As Boolean)
            _ShowUserVariables = Value
        End Set
    End Property


    Public Property ShowSystemVariables() As Boolean
        Get
            Return _ShowSystemVariables
        End Get
        Set(ByVal Value As Boolean)
            _ShowSystemVariables = Value
        End Set
    End Property

    ''' <summary>
    ''' Text set through this box skips the Text setter and is only recoloured when empty or on
    ''' LostFocus.
    ''' </summary>
    Public ReadOnly Property TextBoxControl() As RichTextBox
        Get
            Return txtInput
        End Get
    End Property

    Public Enum FieldTypeEnum
        TextBox
        MultiLine
        MultiLineResizeable
    End Enum

    Private _FieldType As FieldTypeEnum = FieldWithPicker.FieldTypeEnum.TextBox
    Public Property FieldType() As FieldTypeEnum
        Get
            Return _FieldType
        End Get
        Set(ByVal value As FieldTypeEnum)
            _FieldType = value
            SetFieldType()
        End Set
    End Property

    Private Sub SetFieldType()

        'This defines what type of RichTextBox to display on the screen: a single line of input
        'or multi-line input.

        Dim sz1 As New Size(350, 38)
        Dim sz2 As New Size(350, 82)

        Select Case FieldType

            Case FieldTypeEnum.TextBox
                Me.Size = sz1
                Me.MaximumSize = sz1
                Me.MinimumSize = sz1
                ' Multiline is reset here, so a field switched back from a multi-line type is
                ' single-line again.
                txtInput.Multiline = False
                txtInput.Height = 21
                txtInput.ScrollBars = RichTextBoxScrollBars.None
            Case FieldTypeEnum.MultiLine
                Me.Size = sz2
                Me.MaximumSize = sz2
                Me.MinimumSize = sz2
                txtInput.Multiline = True
                txtInput.Height = 65
                txtInput.ScrollBars = RichTextBoxScrollBars.ForcedVertical
            Case FieldTypeEnum.MultiLineResizeable
                Me.Size = sz2
                ' A Size of 0,0 means no maximum, so only this type can grow.
                Me.MaximumSize = New Size(0, 0)
                Me.MinimumSize = sz2
                txtInput.Multiline = True
                txtInput.Height = 60
                txtInput.ScrollBars = RichTextBoxScrollBars.ForcedVertical
        End Select

    End Sub

    Public Enum FieldDisplayType
        XIAStandard
        XIANew
    End Enum
    Private _DisplayStyle As FieldDisplayType = FieldWithPicker.FieldDisplayType.XIAStandard
    Public Property DisplayStyle() As FieldDisplayType
        Get
            Return _DisplayStyle
        End Get
        Set(ByVal value As FieldDisplayType)
            _DisplayStyle = value
            'Changes the display colour of the field
            Select Case _DisplayStyle

                Case FieldDisplayType.XIANew
                    txtInput.BackColor = XIANewColour
                Case FieldDisplayType.XIAStandard
                    txtInput.BackColor = Color.White
            End Select
        End Set
    End Property

    Private _Title As String = ""
    Public Property Title() As String

        Get
            Return _Title
        End Get
        Set(ByVal value As String)
            _Title = value
            lblPickerTitle.Text = value
        End Set

    End Property

    'Points to a point in the selected framework XML for kicking off a validation test

    Public Property ValidationString() As String
        Get
            Return _ValidationString
        End Get
        Set(ByVal value As String)
            _ValidationString = value
        End Set
    End Property

    Public Property Text() As String
        Get
            'Replace any CRLF's with actual windows new line elements
            'Textboxes use API's for formatting so chr(10) and chr(13) are employed
            'as the API's are SETTING the value of the textbox windows will not recognise this as an
            'end of line, also . net treats carriage returns in strings as asingle character when clearly
            'it's 2 I know you can find them as anonymous character ranges.

            'Non-validate
            Return txtInput.Text.Replace(Char.ConvertFromUtf32(10), Environment.NewLine)
        End Get
        Set(ByVal value As String)
            txtInput.Text = value
            ' Setting Text raises TextChanged, but that only rehighlights empty text. This call
            ' colours everything else.
            HighlightVariables()
        End Set
    End Property

    Private Sub btnSelectVariable_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnSelectVariable.Click

        ' Opens up the variable selector control and forces the user to select only variables from the fw.
        ' Variables are inserted where appropriate in the currently selected expression control.


        'Store current start position.

        Dim iInsertPoint As Integer


        'Allow everything for the moment
        iInsertPoint = Me.txtInput.SelectionStart

        Dim VariableSelector As New frmVariableSelector

        VariableSelector.ShowDialog(_ShowHiddenVariables, _ShowUserVariables, _ShowSystemVariables)
        ' Nothing means no variable was chosen. The text is left unchanged, but focus still
        ' returns to the box.
        If Not (VariableSelector.SelectedVariable Is Nothing) Then

            Dim sTmpCurrentExpressionValue As String = ""
            Dim sTmpCurrentExpressionValueA As String = ""

            'It inserts a variable into the text.

            If Not CursorStatus.InVariable Then
                ' The caret position was captured before the dialog opened. A caret inside a
                ' variable appends the new variable at the end, so the existing one is not split.
                sTmpCurrentExpressionValue = txtInput.Text.Substring(0, iInsertPoint)
                sTmpCurrentExpressionValueA = txtInput.Text.Substring(iInsertPoint, txtInput.Text.Length - iInsertPoint)
            Else
                sTmpCurrentExpressionValue = txtInput.Text

            End If

            'Put it all back together and update the top level display
            txtInput.Text = (sTmpCurrentExpressionValue & VariableSelector.SelectedVariable & sTmpCurrentExpressionValueA)
            HighlightVariables()

        End If


        txtInput.Focus()

        ' A form shown with ShowDialog is not disposed when it closes.
        VariableSelector.Dispose()

    End Sub

    'Validate the correct usage of "[" and "]" in the string in the box:
    Private Sub HighlightVariables()

        Try
            lblWarnMessage.Visible = False


            ' These exact, case-sensitive markers lock the box and hide the picker. Colours and
            ' background are left as they were.
            If txtInput.Text = "<NOT SET>" Or _
            txtInput.Text = "<CLEAR>" Then

                txtInput.ForeColor = Color.Black

                txtInput.Enabled = False
                btnSelectVariable.Visible = False
                Exit Sub
            End If

            txtInput.Enabled = True
            btnSelectVariable.Visible = True

            'Invalid variable names should be back
            If DisplayStyle = FieldDisplayType.XIANew Then
                ' The background is reset first, so red only remains if this pass finds an unknown
                ' name.
                txtInput.BackColor = XIANewColour
            Else
                txtInput.BackColor = Color.White
            End If

            ' Only names of letters, digits and "$" are checked against the profile. "[my var]" is
            ' not checked, but the loop below still colours it blue.
            Dim variableMatches As Regex = New Regex("\[[\$A-Za-z0-9]+\]")

            Dim match As Match
            Dim group As Group

            For Each match In variableMatches.Matches(txtInput.Text)
                ' The pattern has no capture groups, so Groups holds only the whole match and this
                ' runs once per match.
                For Each group In match.Groups
                    'Check for a variable name
                    Dim stmp As String = group.Value.Replace("[", "")
                    stmp = stmp.Replace("]", "").ToLower
                    'System variables cannot be removed, but cannot be selected
                    If stmp.Substring(0, 1) <> "$" Then
                        'Step through all variable names and try to match them
                        For Each variable As AutomationVariable In CurrentProfile.AutomationVariables
                            ' Names compare case-insensitively. A match jumps past the red
                            ' background, which otherwise stays for the whole pass.
                            If variable.VariableName.ToLower = stmp Then GoTo NextStep
                        Next
                        'If got here, then variable name not found
                        txtInput.BackColor = Color.FromArgb(255, 150, 150)
                    End If
NextStep:
                Next

            Next


            'Save our current state of affairs
            Dim StartSelection As Integer = txtInput.SelectionStart
            Dim VariableStart As Integer = 0
            Dim IgnoreColour As Boolean = False


            'Clear starting position text
            txtInput.SelectAll()

            ' The whole text is reset to black and the box font before recolouring, so removed
            ' brackets leave no stale colour.
            txtInput.SelectionColor = Color.Black
            txtInput.SelectionFont = txtInput.Font

            'Step through current characters in string, if we hit the start of a variable keep counting until it ends
            'then format characters as necessary.
            Dim icount As Integer
            For icount = 0 To txtInput.Text.Length - 1

                'Don't colour system variables
                If txtInput.Text.Substring(icount, 1) = "[" Then

                    VariableStart = icount
                    ' A "[" as the last character makes this Substring throw. The Catch below then
                    ' shows the exception and the warning label.
                    IgnoreColour = If(txtInput.Text.Substring(icount + 1, 1) = "$", True, False)
                End If

                If txtInput.Text.Substring(icount, 1) = "]" Then
                    ' This colours from the most recent "[" up to and including "]". For "a[x]"
                    ' that is start 1, length 3.
                    txtInput.SelectionStart = VariableStart
                    txtInput.SelectionLength = icount - VariableStart + 1
                    If IgnoreColour = True Then
                        txtInput.SelectionColor = Color.Green
                    Else
                        txtInput.SelectionColor = Color.Blue
                    End If

                End If

            Next


            ' The caret is left at the end. Callers that need the caret position must save and
            ' restore it.
            txtInput.SelectionStart = txtInput.Text.Length
            txtInput.SelectionColor = Color.Black


        Catch ex As Exception


            MessageBox.Show(ex.ToString)
            lblWarnMessage.Visible = True
        End Try
    End Sub

    Structure CursorStatusInfo
        Dim InVariable As Boolean
        Dim BeforeVariable As Boolean
        Dim AfterVariable As Boolean
        Dim iVariableStart As Integer
    End Structure


    Private Sub _txtInput_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtInput.KeyDown
        Dim se As Integer
        Dim sOut As String
        Try
            If e.KeyCode = Keys.Insert Then

                ' Swallowing Insert keeps the box out of overtype mode, so typing cannot overwrite
                ' variable characters.
                e.Handled = True

            End If

            'Must check preceeding text here.
            'All other characters just get passed through to the control.
            If e.KeyCode = Keys.Back Then

                'Prevent deletion of variable characters
                If CursorStatus.InVariable Then
                    e.Handled = True

                End If

                'Delete the variable
                If CursorStatus.AfterVariable = True Then

                    se = txtInput.SelectionStart
                    Dim bPtr As Boolean
                    sOut = ""
                    Dim icount As Integer
                    Dim bp As Integer = 0

                    ' This finds the nearest "[" before the caret. If none is found, bp stays 0.
                    For icount = txtInput.SelectionStart - 1 To 0 Step -1
                        sOut = txtInput.Text.Substring(icount, 1)
                        bPtr = If(sOut = "[", True, False)

                        If bPtr Then
                            bp = icount
                            Exit For
                        End If

                    Next

                    ' This deletes from just after "[" up to the caret. The unhandled Backspace
                    ' then removes the "[" itself. For "ab[x]" with caret 5, bp is 2 and "x]" is
                    ' selected (start 3, length 2), leaving "ab" after the key.
                    txtInput.SelectionStart = bp + 1
                    txtInput.SelectionLength = se - bp - 1
                    txtInput.SelectedText = ""
                End If

            End If

            If e.KeyCode = Keys.Delete Then

                'Prevent deletion of variable characters
                If CursorStatus.InVariable Then
                    e.Handled = True
                End If


                Try
                    If txtInput.Text.Substring(txtInput.SelectionStart, 1) = "[" Then
                        e.Handled = True
                    End If
                Catch ex As Exception
                    'Catch errors if the text string is not long enough to do the
                    'substring properly, i.e. as per new/empty text string. Don't bother
                    'handling the event as there can be no error if delete is pressed
                    'on a blank string.
                    e.Handled = True
                End Try

            End If
        Catch ex As Exception
            lblWarnMessage.Visible = True
        End Try


    End Sub


    ''' <summary>
    ''' This scans only the text before the caret. In "ab[x]c", caret 3 gives InVariable with
    ''' iVariableStart 2. Caret 5 gives AfterVariable, because After is reset for each character and
    ''' is set only when "]" sits right before the caret.
    ''' </summary>
    Public ReadOnly Property CursorStatus() As CursorStatusInfo
        Get
            Dim tcti As New CursorStatusInfo
            Dim i As Integer
            Dim sTmp As String = ""
            Dim After As Boolean = False
            Dim Inside As Boolean = False

            For i = 0 To txtInput.SelectionStart - 1
                After = False
                sTmp = Me.txtInput.Text.Substring(i, 1)

                If sTmp = "[" Then
                    Inside = True
                    tcti.iVariableStart = i
                End If

                If sTmp = "]" And Not Inside Then
                    ' A "]" with no open "[" throws. In KeyDown the outer Catch turns this into
                    ' the warning label.
                    Throw New ApplicationException("Unhandled Variable formatting")
                End If

                If sTmp = "]" Then
                    Inside = False
                    After = True
                End If

            Next

            If Inside Then tcti.InVariable = True
            If After Then tcti.AfterVariable = True

            'Check to see if cursor is Before a Variable
            If Me.txtInput.SelectionStart = Me.txtInput.Text.Length Then

                'do nothing

            Else

                If Me.txtInput.Text.Substring(Me.txtInput.SelectionStart, 1) = "[" Then tcti.BeforeVariable = True

            End If

            Return tcti

        End Get


    End Property

    Private Sub _txtInput_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtInput.KeyPress

        Select Case e.KeyChar.ToString

                'Don't like mouse tricks
            Case "[", "]"

                ' Brackets cannot be typed, so variables only come from the picker. This keeps the
                ' pairing that CursorStatus relies on.
                e.Handled = True

            Case Else

                'Disallow changes in a variable

                Try
                    If CursorStatus.InVariable Then
                        e.Handled = True

                    End If
                Catch ex As Exception
                    lblWarnMessage.Visible = True
                End Try

        End Select

    End Sub

    'Centralised event handler for the expression display
    Private Sub _txtInput_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtInput.LostFocus

        ' HighlightVariables moves the caret to the end, so the position is saved and restored
        ' around it.
        Dim cursorpos As Integer = txtInput.SelectionStart
        HighlightVariables()
        txtInput.SelectionStart = cursorpos
        ' This is raised on every loss of focus, after the text has been recoloured.
        RaiseEvent CommitRequired()
    End Sub

    Private Sub _txtInput_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtInput.TextChanged
        'The event should also fire when the textbox is changed programmatically as you can't change the text without firing the textchanged event.
        RaiseEvent ControlEdited()
        ' Assigning Text here fires TextChanged again, so ControlEdited is raised twice. The test
        ' ignores case, unlike the exact match in HighlightVariables.
        If ShowFieldSetAction = False And txtInput.Text.ToUpper = "<NOT SET>" Then txtInput.Text = ""
        If ShowFieldSetAction = False And txtInput.Text.ToUpper = "<CLEAR>" Then txtInput.Text = ""

        ' Only empty text is rehighlighted per keystroke. Other text is recoloured by the Text
        ' setter or on LostFocus.
        If txtInput.Text = "" Then HighlightVariables()
    End Sub

    Public Sub ScrollToCaret()
        txtInput.SelectionStart = txtInput.Text.Length
        txtInput.ScrollToCaret()
    End Sub

    'Current XIA new display colour
    Public XIANewColour As Color = Color.FromArgb(235, 235, 255)

    Public Property ShowVariableButton() As Boolean
        Get
            ' This reports Enabled only. HighlightVariables changes the button's Visible
            ' separately for the markers.
            Return btnSelectVariable.Enabled
        End Get
        Set(ByVal value As Boolean)
            btnSelectVariable.Enabled = value
        End Set
    End Property

    Public Property ShowFieldSetAction() As Boolean
        Get
            Return btnSetAction.Enabled
        End Get
        Set(ByVal value As Boolean)
            btnSetAction.Enabled = value
        End Set
    End Property

    Private Sub btnSetAction_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSetAction.Click
        FieldAction.CurrentAction = SetAction.SetValue
        ' The dialog opens on the action that the current marker text represents.
        If txtInput.Text = "<NOT SET>" Then FieldAction.CurrentAction = SetAction.DoNotSetValue
        If txtInput.Text = "<CLEAR>" Then FieldAction.CurrentAction = SetAction.ClearValue
        Dim bWasEnabled As Boolean = txtInput.Enabled
        Dim r As DialogResult
        r = FieldAction.ShowDialog
        If r = Windows.Forms.DialogResult.OK Then
            Select Case FieldAction.CurrentAction
                Case SetAction.SetValue
                    'Nothing
                    If Not bWasEnabled Then txtInput.Text = ""
                Case SetAction.ClearValue
                    txtInput.Text = "<CLEAR>"
                Case SetAction.DoNotSetValue
                    txtInput.Text = "<NOT SET>"
            End Select
        End If

        'Set visibility of all the controls.
        HighlightVariables()

    End Sub


    Private Sub FieldWithPicker_GotFocus(sender As Object, e As EventArgs) Handles Me.GotFocus
        ' Focus on the control itself is passed to the text box so typing goes there.
        txtInput.Focus()
    End Sub
End Class
