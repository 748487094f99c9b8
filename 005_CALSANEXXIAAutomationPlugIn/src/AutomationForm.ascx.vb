Imports System
Imports System.Security.Permissions
Imports System.EventArgs
Imports System.Web.UI.WebControls
Imports System.Web.UI.HtmlControls
Imports System.Web.UI
Imports System.Web
Imports System.Text
Imports CALSANEX.XIA.Automation
Imports CALSANEX.XIA.Web.Controls

''' <summary>
''' Dynamically generates a form given an <see cref="AutomationProfile" />
''' and will pass the final results to the XIA Automation Engine
''' </summary>
Partial Public Class AutomationForm
    Inherits System.Web.UI.UserControl

    'Form Objects
    Dim XIACore As XIACore
    Dim oXIAAutomation As XIAAutomation

    'Automation Objects
    Dim oConfiguration As AutomationConfiguration
    ''' <summary>
    ''' Set by GenerateAutomationProfile during Page_Load; a new instance is created per request, so
    ''' nothing here survives a postback.
    ''' </summary>
    Dim oAutomationProfile As AutomationProfile

    'Events
    Public Event AutomationFormComplete()

    Protected Sub Page_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Try

            Log("Loading form, creating base objects...")
            XIACore = New XIACore
            oXIAAutomation = New XIAAutomation

            'Reset our Visibility to default
            panelWrapper.Visible = True
            ' Reset on each load; btnNext_Click runs after Load and flips these for the
            ' confirmation step, so btnBack_Click need not touch them.
            panelMonitor.Visible = False
            btnFinish.Visible = False
            btnNext.Visible = True

            'Image Transformation - browser check
            'Evaluates to browser version 6 (e.g. Microsoft Internet Explorer 6)
            If Request.Browser.Browser = "IE" And Request.Browser.Version.Substring(0, 1) = "6" Then
                'Earlier versions of Internet Explorer do not support transparent PNGs

                'Assign a filter to our wrapper panel
                panelImageWrapper.Attributes.Add("style", "height: 38px; width: 38px; display: inline-block; " & _
                                                 "filter:progid:DXImageTransform.Microsoft.AlphaImageLoader(src='" & _
                                                 imgInfo.ResolveUrl(imgInfo.ImageUrl) & _
                                                 "', sizingMethod='scale');")

                'hide the actual image control
                imgInfo.Visible = False
            End If

            'Load the Configuration file, present to configured users
            LoadConfiguration()

            ' On postback the list items and selection come from ViewState, so the list is bound
            ' only once.
            If Not IsPostBack Then
                'First run
                IntialFormSetup()
            End If

            ' Returning false from confirm stops the postback, so a declined prompt leaves the
            ' form as it is.
            imgbRefresh.Attributes("onclick") = "return confirm('Would you like to clear the form and restart?');"

            cboAutomationProfiles.Attributes("onchange") = "document.body.style.cursor='wait';"

            'if there's no AutomationProfiles, we fail
            If cboAutomationProfiles.Items.Count <= 1 Then
                ' Once setup has bound the list, the placeholder keeps the count at 1 or more, so
                ' a count of 1 or less means no profile was listed.
                Throw New ApplicationException("XIA Server cannot continue - there are currently no Automation Profiles designed that you can access. Please contact the Administrator of this system.")
            End If

            ' Rebuilt on every request, postbacks included, because dynamic controls are not kept
            ' between requests; it must run in Load so the controls exist when posted values are
            ' loaded and when the button handlers call FindControl.
            GenerateAutomationProfile()

        Catch ex As Exception

            HandleError(ex)

        End Try

    End Sub

    Private Sub LoadConfiguration()
        ' Guards only against a second load within one request; the field starts empty on every
        ' request.
        If oConfiguration Is Nothing Then
            oConfiguration = XIACore.XIAAutomationConfiguration()
        End If
    End Sub

    Sub IntialFormSetup()

        Try
            ' LoadConfiguration may leave this empty; this turns that case into a readable
            ' message.
            If oConfiguration Is Nothing Then
                Throw New ApplicationException("The Automation Configuration has not loaded. Please ensure that the XIA Server is configured correctly and that the Server has the appropriate permissions to write to temporary directories.")
            End If

            'Now we populate the AutomationProfile Combobox
            cboAutomationProfiles.Items.Clear()
            Dim oProfiles As New ArrayList
            'insert a place holder
            oProfiles.Add("[Please Select]")

            For Each oProfile As AutomationProfile In oConfiguration.AutomationProfiles
                oProfiles.Add(oProfile.ProfileName)
            Next

            'order alphabetically
            oProfiles.Sort()

            'populate and bind the datasource
            cboAutomationProfiles.DataSource = oProfiles
            cboAutomationProfiles.DataBind()

            'Verification has not yet occured
            panelConfirmation.Visible = False

            panelControls.Style("display") = "block;"
            panelControls.Visible = True
            btnBack.Enabled = False
            cboAutomationProfiles.Enabled = True
            imgbRefresh.Visible = True

            Log("OK - Initial Form Setup Complete")

        Catch ex As Exception
            'handle error wrapper
            Throw New ApplicationException("Error in Initial Form Setup: " & ex.Message)
        End Try

    End Sub



    ''' <summary>
    ''' Handles the process of taking an Automation Profile and then
    ''' generating the dynamically formed controls
    ''' </summary>
    ''' <remarks>Is capable of clearing the Controls collection and creating a new 
    ''' set of controls based on the selected Automation Profile
    ''' <seealso cref="AutomationProfile" />
    ''' <seealso cref="AutomationVariable" /></remarks>
    Sub GenerateAutomationProfile()

        Log("Generating Automation Profile: " & cboAutomationProfiles.Text)

        'Clear our dynamic Controls (ViewState will handle restore for postback, if required)
        panelControls.Controls.Clear()

        'until we've finished generating the controls, the command buttons are poised so that if the user selects finish, we don't have incomplete variables.
        panelCommandButtons.Enabled = False

        'When the selection is set
        If cboAutomationProfiles.SelectedIndex = 0 Then
            'Nothing selected, we can't create an Automation Profile
            panelAutomationNotes.Visible = True
            lblAutomationNotes.Text = "Please select an Automation Profile from the drop down list above"
            Exit Sub
        End If

        'Selection is valid...
        Try

            'enter AutomationProfile
            oAutomationProfile = oConfiguration.AutomationProfiles.FindByName(cboAutomationProfiles.Text)

            'test for access rights
            Try
                ' A failure inside the permission check is treated like a denial: the message is
                ' shown in the form panel rather than on the error page.
                If Not oAutomationProfile.CurrentUserPermitted Then
                    Throw New ApplicationException("You do not have permission to use this Automation Profile")
                End If
            Catch ex As Exception
                Trace.Warn("Exception detected when checking User Access Rights: " & ex.Message)
                panelControls.Controls.Add(New LiteralControl(ex.Message))
                Exit Sub
            End Try

            'display
            panelAutomationNotes.Visible = Not oAutomationProfile.SingleAutomationNotes = ""
            ' Encoding first keeps markup in the notes from rendering; the line breaks added
            ' afterwards are the only tags that survive.
            lblAutomationNotes.Text = Server.HtmlEncode(oAutomationProfile.SingleAutomationNotes).Replace(vbCrLf, "<br />")

            Dim FocusSet As Boolean = True

            'we dynamically create the requested variable controls (AutomationVariable(s))
            For Each oVariable As AutomationVariable In oAutomationProfile.AutomationVariables
                Try

                    Log("Creating Automation Variable Control: " & oVariable.VariableName)

                    ' Runs for hidden variables too, and before any property is copied into a
                    ' control.
                    AutomationSupport.DetermineRegExp(oVariable)

                    If Not oVariable.HiddenVariable Then

                        Select Case oVariable.VariableType
                            Case VariableType.FixedList, VariableType.EditableList

                                Dim oXiaCombo As New XIACombo(oVariable.VariableDisplayName)

                                'common settings between Lookup and Regex
                                oXiaCombo.ID = oVariable.VariableName
                                ' Regex combos accept typed entries; Lookup combos only offer the
                                ' listed values.
                                oXiaCombo.EnableEdit = (oVariable.VariableType = VariableType.EditableList)
                                oXiaCombo.HelpText = oVariable.VariableHelpText
                                oXiaCombo.Width = New Unit(305, UnitType.Pixel)

                                'Validation
                                oXiaCombo.ValidationExpression = oVariable.ValidationExpression
                                oXiaCombo.ValidationError = oVariable.ValidationError
                                oXiaCombo.MaxLength = oVariable.MaxLength
                                oXiaCombo.RequiredField = oVariable.RequiredField
                                oXiaCombo.DefaultValue = oVariable.DefaultValue

                                For Each sValue As String In oVariable.OptionalValues
                                    oXiaCombo.Items.Add(sValue)
                                Next

                                'hopefully everything's assembled!
                                panelControls.Controls.Add(oXiaCombo)

                            Case VariableType.Text, VariableType.Password
                                Dim oTextBox As New CALSANEX.XIA.Web.Controls.ValidatedTextBox(oVariable.VariableDisplayName)

                                ' btnNext_Click finds this control by ID, so VariableName must be
                                ' unique within the profile and the same on every request.
                                oTextBox.ID = oVariable.VariableName
                                oTextBox.HelpText = oVariable.VariableHelpText
                                oTextBox.Width = "300"
                                oTextBox.Text = oVariable.DefaultValue
                                oTextBox.ValidationExpression = oVariable.ValidationExpression
                                oTextBox.ValidationError = oVariable.ValidationError
                                oTextBox.RequiredField = oVariable.RequiredField

                                'password checking
                                If oVariable.VariableType = VariableType.Password Then
                                    oTextBox.TextMode = TextBoxMode.Password
                                End If

                                'max length...
                                oTextBox.MaxLength = oVariable.MaxLength

                                'add
                                panelControls.Controls.Add(oTextBox)

                                If FocusSet Then
                                    FocusControl(oTextBox.InnerClientID)
                                End If

                            Case VariableType.TrueFalse

                                Dim oBoolean As New BooleanControl(oVariable.VariableDisplayName, 300)
                                oBoolean.ID = oVariable.VariableName
                                oBoolean.Value = oVariable.DefaultBoolean
                                oBoolean.HelpText = oVariable.VariableHelpText

                                panelControls.Controls.Add(oBoolean)

                            Case VariableType.ActiveDirectorySearch
                                Dim oXiaCombo As New XIACombo(oVariable.VariableDisplayName)

                                oXiaCombo.ID = oVariable.VariableName
                                oXiaCombo.EnableEdit = (oVariable.VariableType = VariableType.EditableList)
                                oXiaCombo.HelpText = oVariable.VariableHelpText
                                oXiaCombo.Width = New Unit(305, UnitType.Pixel)

                                'Validation
                                oXiaCombo.ValidationExpression = oVariable.ValidationExpression
                                oXiaCombo.ValidationError = oVariable.ValidationError
                                oXiaCombo.MaxLength = oVariable.MaxLength
                                oXiaCombo.RequiredField = oVariable.RequiredField
                                oXiaCombo.DefaultValue = oVariable.DefaultValue

                                'load the data from the Directory
                                For Each sValue As String In ActiveDirectorySupport.SearchActiveDirectory(oVariable)
                                    oXiaCombo.Items.Add(sValue)
                                Next

                                'hopefully everything's assembled!
                                panelControls.Controls.Add(oXiaCombo)

                            Case Else
                                Throw New ApplicationException("XIA Server was requested to generate a Control """ & _
                                                                oVariable.VariableType.ToString & _
                                                                """ that is unknown to this Version of XIA Server")
                        End Select

                    End If

                    ' Cleared after the first variable whatever its type, so focus is only set
                    ' when the first variable is a visible String or Password box.
                    FocusSet = False

                    ' Hidden variables add nothing to the panel, so a profile whose variables are
                    ' all hidden falls through to the "nothing to complete" text.
                    If Not oVariable.HiddenVariable Then _
                        panelControls.Controls.Add(New LiteralControl("<br />"))

                Catch ex As Exception

                    ' Only the inner message is carried over, prefixed with the variable's display
                    ' name.
                    Throw New ApplicationException("XIA Server was unable to create the Variable input control for """ & _
                                                    oVariable.VariableDisplayName & _
                                                    """ - " & ex.Message)

                End Try

            Next

            'if there are no variables
            If panelControls.Controls.Count = 0 Then _
                panelControls.Controls.Add(New LiteralControl("There is nothing you are required to complete, please click Next to continue"))


            ' Reached only when every control was built; the placeholder exit, a denied permission
            ' or any exception leaves the command buttons disabled.
            panelCommandButtons.Enabled = True

            Log("OK - GenerateAutomationProfile Complete")

        Catch ex As Exception
            'pass complete stacktrace to On_Error()
            HandleError(ex, "Error Generating Automation Controls")
        End Try

    End Sub

    Private Sub FocusControl(ByVal ClientID As String)

        Dim sb As New StringBuilder

        sb.AppendLine("<script type=""text/javascript"" language=""javascript"">")
        ' Focus is delayed by 750 ms after the script runs.
        sb.AppendLine("setTimeout('FocusControl(""" & ClientID & """);',750);")
        sb.AppendLine("</script>")

        litSetFocus.Text = sb.ToString

    End Sub

    Protected Sub imgbRefresh_Click(ByVal sender As Object, ByVal e As System.Web.UI.ImageClickEventArgs) Handles imgbRefresh.Click
        ' Page_Load has already built the controls this request, so they are cleared and built a
        ' second time.
        GenerateAutomationProfile()
    End Sub

    Public Sub HandleError(ByVal ex As Exception)
        HandleError(ex, "")
    End Sub

    Public Sub HandleError(ByVal ex As Exception, ByVal ErrorTitle As String)
        panelWrapper.Visible = False
        XIAError.RenderError(ex, ErrorTitle)
    End Sub

    ''' <summary>
    ''' Depends on Page_Load having rebuilt the controls and set oAutomationProfile in this same
    ''' request.
    ''' </summary>
    Protected Sub btnNext_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnNext.Click
        Try
            Log("User has moved to step 2...")

            Dim oVarDict As New VariableDictionary

            'loop through each of our variables and pass then into oVarDict
            Dim xTable As New XIATable
            xTable.Width = New System.Web.UI.WebControls.Unit(600)
            xTable.CssClass = "xiatable"

            'headers...
            xTable.AddRow(New String() {"Variable Name", "Value Entered"}, True)

            'data has been entered into our form
            For Each oVariable As AutomationVariable In oAutomationProfile.AutomationVariables

                'get the XIAControl associated with the AutomationVariable
                Dim oControl As XIAControl = DirectCast(FindControl(oVariable.VariableName), XIAControl)

                ' Hidden variables never got a control, so FindControl returns Nothing for them;
                ' they also get no entry in the dictionary.
                If Not oVariable.HiddenVariable Then

                    oVarDict(oVariable.VariableName) = oControl.Text

                    'Fill the xiaTable with our confirmation data (DisplayName, Value)
                    Select Case oVariable.VariableType
                        Case VariableType.Password
                            'obscure passwords
                            xTable.AddRow(New String() {oVariable.VariableDisplayName, "[Password Not Shown]"})
                        Case Else
                            xTable.AddRow(New String() {oVariable.VariableDisplayName, oControl.Text})

                    End Select

                End If
            Next

            'determine if we should be able to see the variables that the user has entered in the confirmation screen
            xTable.Visible = xTable.Rows.Count > 1

            'null working
            If oVarDict.Variables Is Nothing Then
                ' Stores a single "NoVariables" entry with an empty value so the dictionary passed
                ' on always holds an entry.
                oVarDict("NoVariables") = ""
            End If

            'store our VarDict into a Session variable
            Session.Item("oVarDictionary") = oVarDict

            ' Hidden with CSS rather than Visible = False so the input controls still render and
            ' their values post back on Back or Finish.
            panelControls.Style("display") = "none;"
            panelConfirmation.Visible = True
            ' The summary table is added only in this request and is not recreated on the next
            ' postback.
            panelConfirmation.Controls.Add(xTable)

            btnBack.Enabled = True
            ' Locked while confirming so the profile name sent at Finish matches the values stored
            ' at Next.
            cboAutomationProfiles.Enabled = False
            imgbRefresh.Visible = False

            btnFinish.Visible = True
            btnNext.Visible = False

        Catch ex As Exception
            HandleError(ex, "Error Reading Input")
        End Try
    End Sub

    Protected Sub btnBack_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnBack.Click
        Try
            Log("User has moved back to Step 1...")
            panelControls.Style("display") = "block;"
            panelControls.Visible = True
            btnBack.Enabled = False
            panelConfirmation.Visible = False
            cboAutomationProfiles.Enabled = True
            imgbRefresh.Visible = True
        Catch ex As Exception
            HandleError(ex, "Error returning to input form")
        End Try
    End Sub

    Protected Sub btnFinish_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnFinish.Click

        Try

            Log("User has confirmed actions - preparing to move control to Automation Engine...")

            ' Session is the only carrier of the entered values between Next and Finish.
            If Session.Item("oVarDictionary") Is Nothing Then
                Throw New ApplicationException("The Session has expired.")
            End If

            'pass control to the Automation Engine
            Dim oVarDict As VariableDictionary = DirectCast(Session.Item("oVarDictionary"), VariableDictionary)

            'Pass it to the Automation Engine
            'We can handle multiple Change Types here easily...
            Dim VarDictArray As New Collections.ObjectModel.Collection(Of VariableDictionary)
            ' The engine takes a collection of dictionaries; this form always sends exactly one.
            VarDictArray.Add(oVarDict)

            ' DropDownList.Text returns the selected value, here the profile name, which is fixed
            ' during confirmation.
            oXIAAutomation.DO_Automation(cboAutomationProfiles.Text, VarDictArray)

            ' Raised only when DO_Automation returns without throwing.
            RaiseEvent AutomationFormComplete()

        Catch ex As Exception
            HandleError(ex)
        End Try

    End Sub

    Private Sub Log(ByVal Message As String)
        XIAShared.Trace("AutomationForm: " & Message)
    End Sub

End Class
