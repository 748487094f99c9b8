' Lets a user pick an automation profile, upload a CSV of values for it, see every line checked in
' a table, and then run the automation on the validated rows. Page_Load runs on every request: it
' rebuilds the helper objects, fills the profile list only on the first request, and always
' rebuilds the profile's header table, so the table exists before any button handler adds rows to
' it. The upload handler puts the valid rows in the session, and btnNext_Click reads them back on
' a later postback. Failures at page level go to HandleError, which swaps the form for the error
' control.
Imports System.Collections.ObjectModel

Public Class AutomationFormCSV
    Inherits System.Web.UI.UserControl

#Region "Controls Declarations"

    Protected WithEvents imgInfo As System.Web.UI.WebControls.Image
    Protected WithEvents cboAutomationProfiles As System.Web.UI.WebControls.DropDownList
    Protected WithEvents imgbRefresh As System.Web.UI.WebControls.ImageButton
    Protected WithEvents lblAutomationNotes As System.Web.UI.WebControls.Label
    Protected WithEvents panelAutomationNotes As System.Web.UI.WebControls.Panel
    Protected WithEvents lblProvisionNotes As System.Web.UI.WebControls.Label
    Protected WithEvents panelProvisionNotes As System.Web.UI.WebControls.Panel
    Protected WithEvents lblUploadCSVError As System.Web.UI.WebControls.Label
    Protected WithEvents UploadCSV As System.Web.UI.WebControls.FileUpload
    Protected WithEvents btnUploadCSV As System.Web.UI.WebControls.Button
    Protected WithEvents lblCSVFile As System.Web.UI.WebControls.Label
    Protected WithEvents lblCSVLinesErrors As System.Web.UI.WebControls.Label
    Protected WithEvents panelCSVFormat As System.Web.UI.WebControls.Panel
    Protected WithEvents panelConfigurationInformation As System.Web.UI.WebControls.Panel
    Protected WithEvents panelControls As System.Web.UI.WebControls.Panel
    Protected WithEvents lblProfileError As System.Web.UI.WebControls.Label
    Protected WithEvents btnBack As System.Web.UI.WebControls.Button
    Protected WithEvents btnNext As System.Web.UI.WebControls.Button
    Protected WithEvents panelCommandButtons As System.Web.UI.WebControls.Panel
    Protected WithEvents panelWrapper As System.Web.UI.WebControls.Panel
    Protected WithEvents XIAError As ASP.controls_error_error_ascx

#End Region

#Region "Fields"

    ''' <summary>
    ''' Loaded on demand from XIACore in Page_Load or IntialFormSetup; like every field here it is
    ''' rebuilt on each request.
    ''' </summary>
    Private oConfiguration As CALSANEX.XIA.Automation.AutomationConfiguration
    ''' <summary>
    ''' Set by GenerateAutomationProfile during Page_Load, which runs before click handlers, so the
    ''' upload handler can read the selected profile's variables.
    ''' </summary>
    Private oAutomationProfile As CALSANEX.XIA.Automation.AutomationProfile

    Private XIACore As XIACore
    Private oXIAAutomation As XIAAutomation
    ''' <summary>
    ''' A new table on each request: GenerateAutomationProfile adds the header row and places it in
    ''' panelCSVFormat, and btnUploadCSV_Click appends one row per CSV line.
    ''' </summary>
    Private oXIATable As New CALSANEX.XIA.Web.Controls.XIATable

#End Region

#Region "Properties"
    Protected ReadOnly Property Profile() As System.Web.Profile.DefaultProfile
        Get
            Return CType(MyBase.Context.Profile, System.Web.Profile.DefaultProfile)
        End Get
    End Property

    Protected ReadOnly Property ApplicationInstance() As ASP.global_asax
        Get
            Return CType(MyBase.Context.ApplicationInstance, ASP.global_asax)
        End Get
    End Property

#End Region

#Region "Events"

    'Event triggered when the form has completed successfully
    Public Event AutomationFormComplete()

#End Region

#Region "Page Events"

    ''' <summary>
    ''' Order matters: XIACore must exist before the configuration is read, and the profile list
    ''' must be filled before the count check and GenerateAutomationProfile use it.
    ''' </summary>
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            panelWrapper.Visible = True

            lblUploadCSVError.Text = ""

            XIACore = New XIACore
            oXIAAutomation = New XIAAutomation


            If oConfiguration Is Nothing Then
                oConfiguration = XIACore.XIAAutomationConfiguration
            End If

            ' Client-side script: a busy indicator when the profile changes, and a confirm prompt
            ' that cancels the refresh postback if the user declines.
            cboAutomationProfiles.Attributes("onchange") = "ShowBusy('Loading Provision Profile',false);"
            imgbRefresh.Attributes("onclick") = "return confirm('Would you like to clear the form and restart?');"

            If Not IsPostBack Then
                IntialFormSetup()
            End If

            ' The list always holds the "[Please Select]" entry, so a count of 1 or less means the
            ' user has no profiles.
            If cboAutomationProfiles.Items.Count <= 1 Then
                Throw New ApplicationException("XIA Server cannot continue - there are currently no Automation Profiles designed that you have permission to. Please contact the Administrator of this system.")
            End If

            GenerateAutomationProfile()
        Catch ex As Exception
            HandleError(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Runs only on the first request; later postbacks keep the dropdown items through view state.
    ''' </summary>
    Public Sub IntialFormSetup()
        If oConfiguration Is Nothing Then
            oConfiguration = XIACore.XIAAutomationConfiguration
        End If

        cboAutomationProfiles.Items.Clear()

        'Get all the profile names
        Dim listProfileDisplayNames As New ArrayList
        listProfileDisplayNames.Add("[Please Select]")

        ' Adds each configured profile's name; the permission check happens only once a profile is
        ' selected.
        For Each oAutomationProfile As CALSANEX.XIA.Automation.AutomationProfile In oConfiguration.AutomationProfiles
            listProfileDisplayNames.Add((oAutomationProfile.ProfileName))
        Next

        listProfileDisplayNames.Sort()


        cboAutomationProfiles.DataSource = listProfileDisplayNames
        cboAutomationProfiles.DataBind()

        ' Sets the inline display style as well as server visibility, so the panel shows even if a
        ' style had hidden it.
        panelControls.Style("display") = "block;"
        panelControls.Visible = True
        btnBack.Enabled = False

        cboAutomationProfiles.Enabled = True
        imgbRefresh.Visible = True
        XIAShared.Trace("Initial Form Setup Complete")
    End Sub

    ''' <summary>
    ''' Rebuilds the profile view on every request. Command buttons stay disabled until a successful
    ''' upload enables them.
    ''' </summary>
    Public Sub GenerateAutomationProfile()
        panelConfigurationInformation.Visible = False
        panelCommandButtons.Enabled = False
        panelControls.Visible = True
        lblProfileError.Text = ""

        ' Index 0 is treated as "no profile selected".
        If cboAutomationProfiles.SelectedIndex = 0 Then
            panelControls.Visible = False
            panelAutomationNotes.Visible = True
            lblAutomationNotes.Text = "Please select an Automation Profile from the drop down list above"

        Else
            Try
                XIAShared.Trace("Loading Provision Profile for CSV: " & cboAutomationProfiles.Text)

                ' The profile is looked up by the dropdown's displayed text, which is the profile
                ' name bound in IntialFormSetup.
                oAutomationProfile = oConfiguration.AutomationProfiles.FindByName(cboAutomationProfiles.Text)

                ' Any exception here, from the permission flag or from the lookup result, hides
                ' the controls, shows the message and stops before the table is built.
                Try
                    If Not oAutomationProfile.CurrentUserPermitted Then
                        Throw New ApplicationException("You do not have permission to use this provision profile")
                    End If
                Catch ex As Exception
                    Trace.Warn("Exception detected when checking User Access Rights: " & ex.Message)
                    panelControls.Visible = False
                    lblProfileError.Text = ex.Message
                    Return
                End Try

                'Setup the Automation Notes
                panelAutomationNotes.Visible = (oAutomationProfile.MassAutomationNotes <> "")
                ' Encodes the notes first, then turns CR/LF pairs into line breaks, so the notes
                ' display as plain text with their line breaks kept.
                lblAutomationNotes.Text = Server.HtmlEncode(oAutomationProfile.MassAutomationNotes).Replace(vbCrLf, "<br />")

                oXIATable.Rows.Clear()
                oXIATable.CssClass = "xiatable"
                oXIATable.ID = "CSVTable"

                ' Headers come from visible variables in profile order; that same order is the CSV
                ' column order used by the upload handler.
                Dim listHeaders As New ArrayList

                For Each variable As CALSANEX.XIA.Automation.AutomationVariable In oAutomationProfile.AutomationVariables
                    If variable.HiddenVariable = False Then
                        listHeaders.Add((variable.VariableDisplayName))
                    End If
                Next

                ' These two extra columns match the line-number and status slots the upload
                ' handler adds to each row.
                listHeaders.Add("Line")
                listHeaders.Add("Item Status")
                ' The upper bound is Count - 1, so the array holds exactly Count items: 3 visible
                ' variables give 5 headers and args(4).
                Dim args(listHeaders.Count - 1) As String
                listHeaders.CopyTo(args)
                oXIATable.AddRow(args, True)

                panelCSVFormat.Controls.Add(oXIATable)

                ' A count of 2 means only "Line" and "Item Status" were added, so the profile has
                ' no visible variables.
                If listHeaders.Count = 2 Then
                    Throw New ApplicationException("You cannot Mass Provision against this profile as there are no Provision Variables configured for this Profile")
                Else
                    panelConfigurationInformation.Visible = True
                End If

            Catch ex As Exception
                ' Replaces everything in panelControls with the error text.
                panelControls.Controls.Clear()
                Dim errorMessage As String = "There was an unexpected error detected loading this Automation Profile: " & ex.Message
                XIAShared.Trace(errorMessage)
                panelControls.Controls.Add(New LiteralControl(errorMessage))
            End Try

        End If
    End Sub

#End Region

#Region "Toolbar Button Events"
    ''' <summary>
    ''' Rebuilds the profile view after the client-side confirm set up in Page_Load.
    ''' </summary>
    Protected Sub imgbRefresh_Click(ByVal sender As Object, ByVal e As System.Web.UI.ImageClickEventArgs) Handles imgbRefresh.Click
        GenerateAutomationProfile()
    End Sub

#End Region

#Region "Controls"

    ''' <summary>
    ''' Validates every non-blank line and shows each one in the table, counting errors. Rows are
    ''' stored for btnNext only if no line fails; otherwise the command buttons stay disabled.
    ''' </summary>
    Protected Sub btnUploadCSV_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnUploadCSV.Click
        Dim linesInError As Integer = 0
        Try
            panelConfigurationInformation.Visible = True
            If Not UploadCSV.HasFile Then
                Throw New ApplicationException("No CSV file was uploaded")
            End If

            ' The extension check ignores case, so ".CSV" is accepted.
            If IO.Path.GetExtension(UploadCSV.FileName).ToLower <> ".csv" Then
                Throw New ApplicationException("The file must be in .csv format")
            End If

            Dim CSVReader As New IO.StreamReader(UploadCSV.FileContent)
            ' Counts the lines that were processed, starting at 0; this value fills the "Line"
            ' column.
            Dim currentLineNumberMinusTitle As Integer = 0

            Dim VariableDictionaryArray As New Collection(Of VariableDictionary)

            lblCSVFile.Text = Server.HtmlEncode(UploadCSV.FileName)

            While CSVReader.EndOfStream = False
                Dim VariableDictionary As New VariableDictionary
                Dim CSVItemStatus As String = "OK"
                Dim performCSVRowProcessing As Boolean = True
                Dim CSVLineArray() As String

                Try
                    Dim CSVLine As String = CSVReader.ReadLine
                    'ignore blank lines
                    If CSVLine = "" Then
                        performCSVRowProcessing = False
                        Continue While
                    End If

                    ' A plain comma split, so a comma inside a value starts a new column.
                    CSVLineArray = CSVLine.Split(Char.Parse(","))

                    Dim i As Integer = 0
                    ' The i-th visible variable takes the i-th column. Missing columns become ""
                    ' so every key exists: 3 visible variables and the line "a,b" give the third
                    ' variable "", then the too-few check fails.
                    For Each variable As CALSANEX.XIA.Automation.AutomationVariable In oAutomationProfile.AutomationVariables
                        If variable.HiddenVariable = False Then
                            'This is test for really old CSV file parsing
                            If i >= CSVLineArray.Length Then
                                VariableDictionary(variable.VariableName) = ""
                            Else
                                VariableDictionary(variable.VariableName) = CSVLineArray(i).Trim
                            End If
                            i += 1
                        End If
                    Next

                    ' The column count must match exactly. The dictionary is filled first, so the
                    ' error is reported per line.
                    If CSVLineArray.Length < oAutomationProfile.AutomationVariables.UserVariableCount Then
                        Throw New ApplicationException("This line in the CSV contains too few columns")
                    ElseIf CSVLineArray.Length > oAutomationProfile.AutomationVariables.UserVariableCount Then
                        Throw New ApplicationException("This line in the CSV contains too many columns - extra columns are not shown")
                    End If

                    ' Validation failures throw, so only lines that pass every check reach the
                    ' collection.
                    AutomationSupport.ValidateVariables(oConfiguration, oAutomationProfile.ProfileName, VariableDictionary)

                    VariableDictionaryArray.Add(VariableDictionary)
                Catch ex As Exception
                    ' The exception message becomes the row's "Item Status" cell.
                    linesInError += 1
                    CSVItemStatus = ex.Message
                Finally
                    If performCSVRowProcessing Then
                        ' Resizes to UserVariableCount + 2 items, cutting off extra columns and
                        ' padding short lines. With UserVariableCount 3 the upper bound is 4:
                        ' index 3 holds the line number and index 4 the status.
                        ReDim Preserve CSVLineArray(oAutomationProfile.AutomationVariables.UserVariableCount + 1)
                        CSVLineArray((UBound(CSVLineArray) - 1)) = CStr(currentLineNumberMinusTitle)
                        CSVLineArray((UBound(CSVLineArray))) = CSVItemStatus

                        ' The last argument marks the row as an error whenever the status is not
                        ' "OK".
                        oXIATable.AddRow((CSVLineArray), False, (CSVItemStatus <> "OK"))
                        currentLineNumberMinusTitle += 1
                        lblCSVLinesErrors.Text = CStr(currentLineNumberMinusTitle) & " lines / " & CStr(linesInError) & " errors"

                    End If
                End Try
            End While
            CSVReader.Close()
            ' One bad line rejects the whole file: the session is not updated and the Catch
            ' disables the command buttons.
            If linesInError <> 0 Then
                Throw New ApplicationException("There are " & linesInError & " errors in this CSV")
            End If

            ' Kept in the session because control fields are rebuilt on each request, and
            ' btnNext_Click runs on a later postback.
            Session("VariableDictionaryArray") = VariableDictionaryArray

            panelCommandButtons.Enabled = True
        Catch ex As Exception
            Trace.Warn("CSV Check", ex.Message)
            lblUploadCSVError.Text = Server.HtmlEncode(ex.Message)
            panelCommandButtons.Enabled = False
        End Try
    End Sub

    ''' <summary>
    ''' Hands the rows validated by the upload to the automation for the selected profile, then
    ''' tells the host page the form is done.
    ''' </summary>
    Protected Sub btnNext_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnNext.Click
        Try
            'Check that the Session Object hasn't expired.
            If Session.IsNewSession = True Then
                Throw New ApplicationException("The Session has expired.")
            End If

            If Session("VariableDictionaryArray") Is Nothing Then
                Throw New ApplicationException("Unexpected error, the VariableDictionaryArray was not found in the Session.")
            End If

            Dim VariableDictionaryArray As Collection(Of VariableDictionary) = CType(Session("VariableDictionaryArray"), Collection(Of VariableDictionary))

            oXIAAutomation.DO_Automation(cboAutomationProfiles.Text, VariableDictionaryArray)
            RaiseEvent AutomationFormComplete()
        Catch ex As Exception
            HandleError(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Hides the whole form so only the error control shows; Page_Load makes the wrapper visible
    ''' again on the next request.
    ''' </summary>
    Public Sub HandleError(ByVal ex As Exception)
        panelWrapper.Visible = False

        XIAError.RenderError(ex)
    End Sub

#End Region

End Class
