' Exposes automation profiles as ASP.NET web methods for listing profiles and their variables,
' validating variable dictionaries, starting a run, aborting it and reading its progress. Each
' instance refuses construction when XIACore reports no licence, then loads the automation
' configuration that every method reads. DO_Automation checks the caller, the profile and the
' dictionaries, claims a per-user AutomationStatus from AutomationStatusCollection and hands the
' work to the private Automation method through an asynchronous delegate, returning before any
' task runs. Automation processes each dictionary in turn and updates counters on that shared
' status object. The abort methods flag that object, and GET_CurrentAutomationStatus returns it to
' the polling caller.
Imports System.Web
Imports System.Web.Services
Imports System.Collections.ObjectModel
Imports CALSANEX.XIA.Automation


<WebService(Namespace:="http://www.calsanex-solutions.co.uk/xia/namespace/xiaautomation", Name:="XIA Automation", Description:="Provides access to the Automation functionality within XIA Server.")> _
<WebServiceBinding(ConformsTo:=WsiProfiles.BasicProfile1_1)> _
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Public Class XIAAutomation
    Inherits System.Web.Services.WebService

    ''' <summary>
    ''' Set by the constructor, either from automation.config or as a new AutomationConfiguration;
    ''' the web methods and the background Automation run all read it.
    ''' </summary>
    Private oConfiguration As CALSANEX.XIA.Automation.AutomationConfiguration 'AutomationConfiguration

    Dim XIACore As New XIACore

    Public Sub New()
        ' The licence check comes first, so on an unlicensed server every call fails before the
        ' configuration file is touched; the service object is created per request, so both steps
        ' run on every call.
        If Not XIACore.GET_IsLicenced Then
            Throw New ApplicationException("Warning this XIA Server is not currently Licenced and you cannot proceed with this Action. From the main XIA Web Interface please navigate to Tools > Configuration > Licencing to install a valid Licence.")
        End If

        Try
            Dim ConfigFilePath As String = Me.Server.MapPath("~/app_data/automation.config")

            ' A missing config file is not an error; a fresh configuration object is used in its
            ' place.
            If System.IO.File.Exists(ConfigFilePath) Then
                Me.oConfiguration = AutomationConfiguration.LoadFromDisk(ConfigFilePath)
            Else
                oConfiguration = New AutomationConfiguration
            End If
        Catch ex As Exception
            ' A load or parse failure is rethrown carrying only its message; the inner exception
            ' and its stack are not attached.
            Throw New ApplicationException("XIA could not load the Automation Configuration file: " & ex.Message)
        End Try

    End Sub

#Region "Provisioning Profile Management"

    <WebMethod(Description:="Provides the user name of the currently authenticated user")> _
    Public Function WhoAmI() As String
        ' This is the same request identity that DO_Automation and DO_AbortAutomation use to key
        ' the per-user status.
        Return HttpContext.Current.User.Identity.Name
    End Function

    <WebMethod(Description:="Returns the names of the Automation Profiles configured on this system")> _
    Public Function GET_AutomationProfileNames() As Collection(Of String)
        Dim ProfileNames As New Collection(Of String)

        ' Names come back in configuration order with no permission filter, unlike
        ' GET_AutomationVariables, which checks CurrentUserPermitted.
        For Each oProvisioningProfile In Me.oConfiguration.AutomationProfiles
            ProfileNames.Add(oProvisioningProfile.ProfileName)
        Next

        Return ProfileNames
    End Function

    <WebMethod(Description:="Returns the Automation Variable Configuration for the given Automation Profile")> _
    Public Function GET_AutomationVariables(ByVal ProfileName As String) As AutomationVariablesCollection
        Dim oProvisioningProfile As AutomationProfile = Me.oConfiguration.AutomationProfiles.FindByName(ProfileName)

        ' An unknown profile name yields Nothing, not an exception; the permission check runs only
        ' for a profile that exists.
        If oProvisioningProfile Is Nothing Then
            Return Nothing
        End If

        If Not oProvisioningProfile.CurrentUserPermitted Then
            Throw New ApplicationException("You are not permitted access to this Automation Profile")
        End If

        Return oProvisioningProfile.AutomationVariables
    End Function

    <WebMethod(Description:="Returns the Automation Variable with the Regular Expression information populated")> _
    Public Function GET_RegualarExpression(ByVal VariableDataType As VariableDataType) As RegularExpressionInformation
        ' A pure lookup by data type that does not depend on the loaded configuration or the
        ' caller.
        Dim RegexInformation As RegularExpressionInformation = AutomationSupport.GetRegularExpression(VariableDataType)
        Return RegexInformation
    End Function

#End Region

#Region "Automation Variables Validation"
    ''' <summary>
    ''' Ensures that the Provision Variables are fully valid for the given Provision Profile. Throws an exception with the first reported Variable Error.
    ''' </summary>
    <WebMethod(Description:="Ensures that the Provision Variables are fully valid for the given Provision Profile. Throws an exception with the first reported Variable Error.")> _
    Public Sub DO_ValidateVariables(ByVal ProfileName As String, ByVal VariableDictionary As VariableDictionary)
        AutomationSupport.ValidateVariables(oConfiguration, ProfileName, VariableDictionary)
    End Sub

    ''' <summary>
    ''' Ensures that the Provision Variables are fully valid for the given Provision Profile - returns true if the Variables are valid, false if not.
    ''' </summary>
    <WebMethod(Description:="Ensures that the Provision Variables are fully valid for the given Provision Profile - returns true if the Variables are valid, false if not.")> _
    Public Function DO_TestValidateVariables(ByVal ProfileName As String, ByVal VariableDictionary As VariableDictionary) As Boolean
        Try
            AutomationSupport.ValidateVariables(oConfiguration, ProfileName, VariableDictionary)
            Return True
        Catch ex As Exception
            ' Every exception from ValidateVariables maps to False whatever its cause, and its
            ' message is discarded.
            Return False
        End Try
    End Function

#End Region

#Region "Automation Commencement & Monitoring"

#Region "Automation Abort"

    <WebMethod(Description:="Aborts the Provision Process for the current user")> _
    Public Sub DO_AbortAutomation()
        Dim CurrentUserAccount As String = HttpContext.Current.User.Identity.Name

        ' Abort only sets a flag on the shared status; the background Automation loop reads it
        ' before starting each next dictionary, so a dictionary already in progress is finished
        ' first.
        If AutomationStatusCollection.CurrentStatus(CurrentUserAccount) Is Nothing Then
            Throw New ApplicationException("The current user has no Automation Task(s) in Progress")
        End If

        Dim oAutomationStatus As AutomationStatus = AutomationStatusCollection.CurrentStatus(CurrentUserAccount)
        oAutomationStatus.Abort = True
    End Sub


    <WebMethod(Description:="Aborts the Automation Task(s) currently in progress for the given user account. Only XIA Admins can perform this function.")> _
    Public Sub DO_AbortProvisionForAccount(ByVal AccountName As String)

        ' The admin check comes before the lookup, so a non-admin gets the same refusal whether or
        ' not the account has a run.
        If Not XIACore.GET_ISXIAAdmin Then
            Throw New ApplicationException("Only XIA Admins can perform this function")
        End If

        If AutomationStatusCollection.CurrentStatus(AccountName) Is Nothing Then
            Throw New ApplicationException("The current user has no Automation Task(s) in Progress")
        End If

        Dim oAutomationStatus As AutomationStatus = AutomationStatusCollection.CurrentStatus(AccountName)
        oAutomationStatus.Abort = True

    End Sub

#End Region

#Region "Do Automation"

    <WebMethod(Description:="Commences the Automation Profile as specified by the Profile Name, using the VariableDictionaries to complete these tasks")> _
    Public Sub DO_Automation(ByVal ProfileName As String, ByVal oVariableDictionaries As Collection(Of VariableDictionary))
        ' Declared outside the Try so that the Catch can mark this request's status complete and
        ' record the error on it.
        Dim oAutomationStatus As AutomationStatus = Nothing

        Try

            Dim CurrentUserAccount As String = HttpContext.Current.User.Identity.Name

            oAutomationStatus = AutomationStatusCollection.CurrentStatus(CurrentUserAccount)

            ' A previous status with ActionsComplete set, whether finished or failed, does not
            ' block a new run; only one still running does.
            If Not oAutomationStatus Is Nothing Then
                If Not oAutomationStatus.ActionsComplete Then
                    ' Clearing the reference keeps the Catch from marking the other, still-running
                    ' status complete; the NullReferenceException this causes there is swallowed
                    ' by the inner empty Catch.
                    oAutomationStatus = Nothing
                    Throw New ApplicationException("There is already a Automation in progress for your user account (" & CurrentUserAccount & ")")
                End If
            End If

            ' The status is created before the profile and input checks, so any later rejection is
            ' recorded on it: the Catch sets ActionsComplete, UserNotifyRequired and an error
            ' CurrentStatus.
            oAutomationStatus = AutomationStatusCollection.CreateStatus(CurrentUserAccount)
            oAutomationStatus.ActionsComplete = False

            XIAShared.Trace("DO_Automation: Starting...")

            Dim oProvisioningProfile As AutomationProfile = Me.oConfiguration.AutomationProfiles.FindByName(ProfileName)

            If oProvisioningProfile Is Nothing Then
                Throw New ApplicationException("XIA cannot locate the Automation Profile " & ProfileName)
            End If

            If Not HttpContext.Current.User.Identity.IsAuthenticated Then
                Throw New ApplicationException("You are not currently authenticated with this Server. There maybe a misconfiguration with either your Web Browser or the XIA Server")
            End If

            If Not oProvisioningProfile.CurrentUserPermitted Then
                Throw New ApplicationException("Your user account is not permitted to access this Automation Profile")
            End If

            If oConfiguration Is Nothing Then
                Throw New ApplicationException("The Automation Configuration object was not available")
            End If

            If oVariableDictionaries Is Nothing Then
                Throw New ApplicationException("The Variable Dictionary Array that was passed was NOTHING")
            End If

            If oVariableDictionaries.Count = 0 Then
                Throw New ApplicationException("At least one Variable Dictionary must be passed to the Automation Engine")
            End If

            'Check the validity of the passed Variable Dictionaries
            For Each VariableDictionary In New System.Collections.Generic.List(Of VariableDictionary)(oVariableDictionaries)

                ' The loop runs over a List copy, so removing Nothing entries from
                ' oVariableDictionaries does not break the enumeration; the removals carry through
                ' to the collection later passed to Automation.
                If VariableDictionary Is Nothing Then
                    oVariableDictionaries.Remove(VariableDictionary)
                    Continue For
                End If

                ' A dictionary holding any Nothing variable entry rejects the whole request
                ' instead of being dropped.
                For Each VariableEntry In VariableDictionary.Variables
                    If VariableEntry Is Nothing Then
                        Throw New ApplicationException("XIA cannot proceed with this Automation Task, null reference Variable Dictionaries were provided")
                    End If
                Next
            Next

            'Can we continue? Ensure that every task can be completed...
            If Not oProvisioningProfile.IsConfigured Then
                Throw New ApplicationException("There is an issue with this Automation Task, not all Tasks within this Automation Profile are configured correctly. Automation Aborted.")
            End If

            ' Only a single-dictionary request is validated up front, through
            ' DO_ValidateVariables, so its first error stops the run before it starts; with
            ' several dictionaries no validation happens here.
            If oVariableDictionaries.Count = 1 Then
                DO_ValidateVariables(ProfileName, oVariableDictionaries.Item(0))
            End If

            ' Each Exchange2010 mailbox task gets its own PrepareExchange2010 call on a new
            ' ExchangeAutomation, before the background run starts and while this request can
            ' still report a failure.
            For Each oAutomationTask In oProvisioningProfile.AutomationTasks
                If TypeOf (oAutomationTask) Is MailboxEnableTask Then
                    Dim MailboxTask As MailboxEnableTask = oAutomationTask
                    If MailboxTask.ExchangeMode = ExchangeVersion.Exchange2010 Then
                        XIAShared.Trace("DO_Automation: Preparing connection to Exchange 2010...")
                        Dim Automation As New CALSANEX.XIA.Exchange.ExchangeAutomation

                        Automation.PrepareExchange2010()

                    End If
                End If
            Next

            oAutomationStatus.CurrentStatus = "Returning control to UI..."

            'Pass the profile success/failure notes over to the status object
            oAutomationStatus.ProfileName = ProfileName
            ' The notes are copied onto the status object, which is what
            ' GET_CurrentAutomationStatus returns to the caller.
            oAutomationStatus.SingleTaskCompleteFailureNotes = oProvisioningProfile.SingleTaskCompleteFailureNotes
            oAutomationStatus.SingleTaskCompleteSuccessNotes = oProvisioningProfile.SingleTaskCompleteSuccessNotes

            'prepare the automation processor...
            Dim AutomationAction As New AutomationDelegate(AddressOf Automation)
            ' BeginInvoke runs Automation on a thread-pool thread and returns at once, and with no
            ' callback EndInvoke is never called, so Automation handles its own exceptions. The
            ' site root path and user name are read here on the request thread and passed in as
            ' arguments.
            AutomationAction.BeginInvoke(ProfileName, oVariableDictionaries, oAutomationStatus, HttpContext.Current.Server.MapPath("~"), Threading.Thread.CurrentPrincipal.Identity.Name, Nothing, Nothing)

        Catch ex As Exception
            Try
                ' oAutomationStatus can be Nothing here, either because another run is active or
                ' because CreateStatus was not reached, so these writes sit in their own Try whose
                ' empty Catch drops the resulting exception.
                oAutomationStatus.ActionsComplete = True
                oAutomationStatus.UserNotifyRequired = True
                XIAShared.Trace("Fatal Exception in the DO_Automation Web Service " & ex.Message & System.Environment.NewLine & ex.ToString)
                oAutomationStatus.CurrentStatus = "Unexpected error: " + ex.Message
            Catch
            End Try

            ' The caller receives a new exception whose text begins with "Automation Service: "
            ' followed by the original message only.
            Throw New ApplicationException("Automation Service: " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' The parameter list must match Automation exactly for AddressOf, and it sets the leading
    ''' arguments of BeginInvoke.
    ''' </summary>
    Public Delegate Sub AutomationDelegate(ByVal ProfileName As String, ByVal oVariableDictionaries As Collection(Of VariableDictionary), ByVal oAutomationStatus As AutomationStatus, ByVal XIABasePath As String, ByVal XIAUserName As String)

    ''' <summary>
    ''' Holds the engine of the background run, so Automation's Catch can record an overall result
    ''' when the engine was created before the failure.
    ''' </summary>
    Private WithEvents oAutomationEngine As AutomationEngine

    Private Sub Automation(ByVal ProfileName As String, ByVal oVariableDictionaries As Collection(Of VariableDictionary), ByVal oAutomationStatus As AutomationStatus, ByVal XIABasePath As String, ByVal XIAUserName As String)
        Try

            XIAShared.Trace("Starting BackEnd Automation Engine...")

            oAutomationStatus.CurrentStatus = "BackEnd Automation Engine Started..."
            ' TasksTotal counts dictionaries, not profile tasks; one ExecuteAutomation call per
            ' dictionary is one unit of progress.
            oAutomationStatus.TasksTotal = oVariableDictionaries.Count

            oAutomationEngine = New AutomationEngine(oConfiguration, XIABasePath, XIAUserName)

            System.Threading.Thread.Sleep(1000)

            For Each VariableDictionary As VariableDictionary In oVariableDictionaries

                XIAShared.Trace("Reading Variable Dictionary...")

                ' Abort is checked once per dictionary, before it starts; it throws to the outer
                ' Catch, which leaves TasksComplete lower than TasksTotal.
                If oAutomationStatus.Abort Then
                    Throw New ApplicationException("Automation Actions aborted by user")
                End If

                ' A failing dictionary is counted and the loop moves on: with three dictionaries
                ' where the second throws, the counts end at TasksSuccess 2, TasksFail 1 and
                ' TasksComplete 3, and the result reads "Completed with 1 failure(s)".
                Try
                    oAutomationEngine.ExecuteAutomation(ProfileName, oAutomationStatus, VariableDictionary)
                    oAutomationStatus.TasksSuccess += 1
                Catch ex As Exception
                    oAutomationStatus.TasksFail += 1
                End Try

                oAutomationStatus.TasksComplete += 1

            Next

            oAutomationEngine.SetOverallResult("Completed with " & oAutomationStatus.TasksFail & " failure(s)")
            oAutomationStatus.CurrentStatus = "All actions completed at " & DateTime.Now.ToString

            XIAShared.Trace("OK - BackEnd Automation Engine - All Tasks Complete - Total: " & oAutomationStatus.TasksTotal.ToString & " Fail: " & oAutomationStatus.TasksFail.ToString)

            If oVariableDictionaries.Count = 1 Then
                VariableSupport.ExpandVariables(oAutomationStatus.SingleTaskCompleteSuccessNotes, oVariableDictionaries(0), XIAUserName, ProfileName)
            End If

        Catch ex As Exception
            oAutomationStatus.CurrentStatus = "Overall Automation FAILED: " & ex.Message
            ' The engine is Nothing when the failure happened in or before its constructor.
            If oAutomationEngine IsNot Nothing Then
                oAutomationEngine.SetOverallResult("Overall Automation FAILED: " & ex.Message)
            End If
            XIAShared.Trace("Overall Automation Failed - Total: " & oAutomationStatus.TasksTotal.ToString & " Fail: " & oAutomationStatus.TasksFail.ToString & " Attempted: " & oAutomationStatus.TasksComplete.ToString)
        Finally
            ' This runs on success, abort and failure alike, and setting ActionsComplete is what
            ' lets DO_Automation accept the user's next run.
            oAutomationStatus.ActionsComplete = True
            oAutomationStatus.UserNotifyRequired = True
        End Try

    End Sub

#End Region

    <WebMethod(Description:="Returns the current Automation status assigned to your profile")> _
    Public Function GET_CurrentAutomationStatus() As AutomationStatus

        Dim UserName As String = System.Threading.Thread.CurrentPrincipal.Identity.Name

        ' The lookup uses Thread.CurrentPrincipal rather than HttpContext.Current.User as the
        ' other methods do, and whatever CurrentStatus returns goes back to the caller, including
        ' Nothing when the account has no status.
        Dim oAutomationStatus As AutomationStatus = AutomationStatusCollection.CurrentStatus(System.Threading.Thread.CurrentPrincipal.Identity.Name)

        GET_CurrentAutomationStatus = oAutomationStatus

    End Function


#End Region

End Class
