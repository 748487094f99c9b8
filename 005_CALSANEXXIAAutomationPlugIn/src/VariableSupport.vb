' Stores user-defined variables as a name/value array and expands "[name]" placeholders in
' automation tasks or plain strings. VariableDictionary matches names case-insensitively after
' removing brackets. For each call, VariableAnswerCollection merges built-in "$"-prefixed values
' (server, user, profile, date and time, and the computer's AD domain when asked) with the
' dictionary's entries. VariableSupport.ExpandVariables then walks that collection and substitutes
' each name. The domain lookup runs only when the input refers to "$DefaultADDomain", and a
' dictionary name that clashes with an already added key aborts the expansion.
Imports System.Collections.Specialized
Imports CALSANEX.XIA.Automation

#Region " Variable Dictionary "
<Serializable()> Public Class VariableDictionary

    ''' <summary>
    ''' Public array that is serialized with the class; it grows by exactly one slot per new name,
    ''' and every lookup skips slots that hold Nothing.
    ''' </summary>
    Public Variables() As VariableDictionaryEntry
    Default Public Property Item(ByVal VariableName As String) As String
        Get
            ' The name is normalised and compared in lower case, so "[Dept]", " dept " and "DEPT"
            ' all find the same entry; an unknown name yields Nothing rather than an error.
            VariableName = NormaliseVariableName(VariableName)
            If Not Variables Is Nothing Then
                For Each VariableEntry As VariableDictionaryEntry In Variables
                    If Not VariableEntry Is Nothing Then
                        If VariableEntry.VariableName.ToLower = VariableName.ToLower Then
                            Return VariableEntry.VariableValue
                        End If
                    End If
                Next
            End If
            ' return Nothing
            Return Nothing
        End Get
        Set(ByVal Value As String)
            ' Starts as False; the loop sets it only on a match, and stops at the first match, so
            ' a duplicate entry further on is never updated.
            Dim VariableFound As Boolean
            VariableName = NormaliseVariableName(VariableName)
            If Not Variables Is Nothing Then
                For Each VariableEntry As VariableDictionaryEntry In Variables
                    If Not VariableEntry Is Nothing Then
                        If VariableEntry.VariableName.ToLower = VariableName.ToLower Then
                            VariableEntry.VariableValue = Value
                            VariableFound = True
                            Exit For
                        End If
                    End If
                Next
            End If

            ' Add new Variable if it was not found
            If Not VariableFound Then
                ' Reached only when no existing entry matched; the stored name is the normalised
                ' form, with no brackets or surrounding spaces.
                Dim NewVariable As New VariableDictionaryEntry
                NewVariable.VariableName = VariableName
                NewVariable.VariableValue = Value

                ' add this to the Variables Collection
                If Variables Is Nothing Then
                    ' The first variable creates a one-slot array (index 0).
                    ReDim Variables(0)
                Else
                    ' Grows by one while keeping existing entries; with UBound 2 the array is
                    ' resized to indices 0..3 and the new entry is written at index 3.
                    ReDim Preserve Variables(1 + UBound(Variables))
                End If
                Variables(UBound(Variables)) = NewVariable
            End If
        End Set
    End Property

    ''' <summary>
    ''' Uses the same normalise-and-compare rule as the indexer; any failure, such as a Nothing name
    ''' breaking the normalisation, is rethrown as an ApplicationException.
    ''' </summary>
    Public Function ContainsVariable(ByVal VariableName As String) As Boolean
        'Test if the Variable is contained within the Variable Collection by its name
        Try
            VariableName = NormaliseVariableName(VariableName)
            If Not Variables Is Nothing Then
                For Each VariableEntry As VariableDictionaryEntry In Variables
                    If Not VariableEntry Is Nothing Then
                        If VariableEntry.VariableName.ToLower = VariableName.ToLower Then
                            Return True
                        End If
                    End If
                Next
            End If
            Return False
        Catch ex As Exception
            Throw New ApplicationException("Error in ContainsVariable: " & ex.Message)
        End Try
    End Function

    ''' <summary>
    ''' Every bracket anywhere in the name is removed, not just at the ends, so "a[b]" becomes "ab";
    ''' trimming happens only after the removal.
    ''' </summary>
    Private Function NormaliseVariableName(ByVal VariableName As String) As String
        ' normalise a variable name by removing '[' and ']' characters
        VariableName = VariableName.Replace("[", "")
        VariableName = VariableName.Replace("]", "")
        VariableName = VariableName.Trim()
        Return VariableName
    End Function
End Class

<Serializable()> Public Class VariableDictionaryEntry
    Public VariableName As String
    Public VariableValue As String
End Class

#End Region

#Region " Variable Support "
Public Class VariableSupport

    ''' <summary>
    ''' Changes the task itself through ReplaceVariableUsage; a variable is skipped and traced when
    ''' its bracketed name appears in DoNotExpandVariables.
    ''' </summary>
    Public Shared Sub ExpandVariables(ByRef oAutomationTask As AutomationTask, ByVal oVariableDictionary As VariableDictionary, ByVal XIAUserName As String, ByVal ProfileName As String, ByVal DoNotExpandVariables As StringCollection)
        Try
            ' Is the DefaultADDomain referenced in the Item?
            Dim ResolveADDomain As Boolean = oAutomationTask.IsContainingVariable("$DefaultADDomain")
            Dim oVariableAnswerCollection As New VariableAnswerCollection(XIAUserName, ProfileName, ResolveADDomain, oVariableDictionary)
            For Each KVP As DictionaryEntry In oVariableAnswerCollection
                Dim ExpandCurrentVariable As Boolean = True
                For Each BypassVariable As String In DoNotExpandVariables
                    ' StringDictionary returns its keys in lower case, so the key is wrapped in
                    ' brackets and lowered; a bypass entry such as "[$XIAUserName]" then matches
                    ' the key "$xiausername".
                    If "[" & KVP.Key.ToString.Trim.ToLower & "]" = BypassVariable.Trim.ToLower Then ExpandCurrentVariable = False
                Next
                If ExpandCurrentVariable Then
                    ' replace the username into the Item Name
                    oAutomationTask.ReplaceVariableUsage(CStr(KVP.Key), CStr(KVP.Value), False)
                Else
                    XIAShared.Trace("Bypassing expansion of variable " & KVP.Key.ToString)
                End If
            Next
        Catch ex As Exception
            Throw New ApplicationException("Error expanding Variables: " & ex.Message)
        End Try
    End Sub

    Public Shared Sub ExpandVariables(ByRef StringValue As String, ByVal oVariableDictionary As VariableDictionary, ByVal XIAUserName As String, ByVal ProfileName As String)
        Try
            ' Is the DefaultADDomain referenced in the Item?
            Dim ResolveADDomain As Boolean = Not (System.Text.RegularExpressions.Regex.Match(StringValue, "\[\$DefaultADDomain]", System.Text.RegularExpressions.RegexOptions.IgnoreCase).Captures.Count = 0)
            Dim oVariableAnswerCollection As New VariableAnswerCollection(XIAUserName, ProfileName, ResolveADDomain, oVariableDictionary)
            For Each KVP As DictionaryEntry In oVariableAnswerCollection
                Dim MyKey As String = CType(KVP.Key, String)
                ' A leading "$" would act as an end-of-line anchor in the regex pattern built
                ' below, so it is escaped to "\$" to match literally.
                If MyKey.Substring(0, 1) = "$" Then
                    ' we are dealing with XIA Core Variables
                    MyKey = "\" & KVP.Key
                End If
                ' replace the username into the Item Name ("$" in a replacement is a token: escape it so the value goes in literally)
                StringValue = System.Text.RegularExpressions.Regex.Replace(StringValue, "\[" & MyKey & "]", KVP.Value.ToString.Replace("$", "$$"), System.Text.RegularExpressions.RegexOptions.IgnoreCase)
            Next
            ' Did we manage to cope with the items in the Value, or are there still unknown Variables present?
            If StringValue.Contains("[") Or StringValue.Contains("]") Then
                ' Any bracket left after every replacement fails the whole expansion; for example,
                ' "[Dept]-[Site]" with only Dept defined still holds "[Site]".
                Throw New ApplicationException("The Item still contained Variables after Expansion")
            End If
        Catch ex As Exception
            Throw New ApplicationException("Error expanding Variables in String: " & ex.Message)
        End Try
    End Sub

End Class
''' <summary>
''' Built fresh for each expansion call, so the date and time values reflect the moment of
''' expansion; as a StringDictionary, its keys are case-insensitive.
''' </summary>
Public Class VariableAnswerCollection
    Inherits System.Collections.Specialized.StringDictionary
    Public Sub New(ByVal XIAUserName As String, ByVal ProfileName As String, ByVal ResolveADDomain As Boolean, ByVal oVariableDictionary As VariableDictionary)
        ' The built-ins are added before the user variables, so a user name equal to a built-in
        ' (ignoring case) hits the duplicate check below instead of replacing the built-in.
        Add("$XIAServer", System.Environment.MachineName)
        Add("$XIAServerVersion", System.Reflection.Assembly.GetExecutingAssembly.GetName.Version.ToString)
        Add("$XIAUserName", XIAUserName)
        Add("$XIAServiceAccount", System.Security.Principal.WindowsIdentity.GetCurrent().Name)

        ' "dd MMMM yyyy" gives a two-digit day, the full month name and a four-digit year; the
        ' Short and Long variants follow the current culture's formats.
        Add("$AutomationDate", Format(Now, "dd MMMM yyyy"))
        Add("$AutomationTime", Format(Now, "HH:mm:ss"))
        Add("$AutomationDateShort", Now.ToShortDateString)
        Add("$AutomationTimeShort", Now.ToShortTimeString)
        Add("$AutomationDateLong", Now.ToLongDateString)
        Add("$AutomationTimeLong", Now.ToLongTimeString)
        Add("$AutomationProfileName", ProfileName)

        ' only resolve the AD domain name for the current computer if needed

        If ResolveADDomain Then
            Try
                ' The domain is the one this computer belongs to, not the user's; any lookup
                ' failure is rethrown with a message naming the Default AD Domain.
                Add("$DefaultADDomain", System.DirectoryServices.ActiveDirectory.Domain.GetComputerDomain.Name)
            Catch ex As Exception
                Throw New ApplicationException("XIA could not determine the Default AD Domain name: " & ex.Message)
            End Try
        End If
        ' add user-defined Variables
        If Not oVariableDictionary.Variables Is Nothing Then
            For Each VariableEntry As VariableDictionaryEntry In oVariableDictionary.Variables
                ' Catches names repeated within the dictionary or clashing with a built-in; the
                ' explicit check gives a message that names the key instead of the bare exception
                ' that Add would raise.
                If Me.ContainsKey(VariableEntry.VariableName) Then
                    Throw New ApplicationException("WARNING: When expanding System Variables XIA encountered a duplicate key in the Variable Dictionary: " & VariableEntry.VariableName)
                End If
                Add(VariableEntry.VariableName, VariableEntry.VariableValue)
            Next
        End If
    End Sub
End Class
#End Region
