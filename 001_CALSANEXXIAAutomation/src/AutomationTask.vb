Imports System.Collections.ObjectModel
Imports System.Reflection
Imports System.Text.RegularExpressions
''' <summary>
''' Represents an Automation Task
''' </summary>
<Serializable()> _
Public MustInherit Class AutomationTask

#Region "Constructors"

    ''' <summary>
    ''' Creates a new instance of the AutomationTask Object
    ''' </summary>
    Public Sub New()
        ' Nothing to do
    End Sub

    ''' <summary>
    ''' Creates a new instance of the AutomationTask Object
    ''' </summary>
    ''' <param name="TaskName">Name of the Task</param>
    Public Sub New(ByVal TaskName As String)
        ' TaskName is a public field, so the base reflection check in IsConfigured treats an
        ' empty name as unconfigured.
        Me.TaskName = TaskName
    End Sub

#End Region

#Region "State Properties"

    ''' <summary>
    ''' Name of the Task
    ''' </summary>
    Public TaskName As String = ""

    ''' <summary>
    ''' Administrative Notes for the Task
    ''' </summary>
    Public TaskAdminNotes As String = ""

    ''' <summary>
    ''' Indicates if this Task is Enabled, ie to be run during the Automation Process
    ''' </summary>
    Public TaskEnabled As Boolean = True

    ''' <summary>
    ''' Determines if the Automation Task should stop processing if the Task 
    ''' fails, or if a failure of this task can be tolerated.
    ''' </summary>
    Public TaskFailureAction As FailureAction = FailureAction.Abort

#End Region

#Region "Public Methods"

    ''' <summary>
    ''' Determines if a Task is Configured, that is ready to go
    ''' </summary>
    ''' <returns>True if all Required Fields have been populated</returns>
    ''' <remarks>This Function checks that all required fields contain data,
    ''' it does not probe for the Account's existance.</remarks>
    Public Overridable Function IsConfigured() As Boolean
        ' An empty exclusion list means every public String member of this object must be
        ' non-empty.
        Return IsConfigured(Me, New Specialized.StringCollection)
    End Function

    ''' <summary>
    ''' Determines if the Task is Configured
    ''' </summary>
    ''' <param name="ExcludeProperties">Properties not to check</param>
    ''' <returns>True if all Required Fields have been populated</returns>
    Public Overridable Function IsConfigured(ByVal ExcludeProperties As Specialized.StringCollection) As Boolean
        Return IsConfigured(Me, ExcludeProperties)
    End Function

    ''' <summary>
    ''' Determines if the Task is Configured
    ''' </summary>
    ''' <param name="oObject">Object to check</param>
    ''' <param name="ExcludeProperties">Properties not to check</param>
    ''' <returns>True if the object is configured</returns>
    Public Overridable Function IsConfigured(ByVal oObject As Object, ByVal ExcludeProperties As Specialized.StringCollection) As Boolean

        ' Get Task Account Properties
        Dim oPropertyInfo As PropertyInfo
        ' Only this object's own top-level members are checked. Nested settings objects are
        ' not walked, so their strings are never tested here.
        For Each oPropertyInfo In oObject.GetType().GetProperties()
            ' Entries in ExcludeProperties must be upper case, because only the upper-cased
            ' member name is looked up. For example, "PASSWORD" excludes Password, but
            ' "Password" excludes nothing. ExcludeProperties must not be Nothing.
            If ExcludeProperties.Contains(oPropertyInfo.Name.ToUpper) Then Continue For
            ' This match is exact and case-sensitive, and it applies to any object passed in,
            ' not only tasks.
            If oPropertyInfo.Name = "TaskAdminNotes" Then Continue For
            If oPropertyInfo.PropertyType.Name = "String" Then
                ' Only members declared as String can fail the check. Boolean, enum and object
                ' members never make a task unconfigured.
                If oPropertyInfo.GetValue(oObject, Nothing).ToString = "" Then Return False
            End If
        Next

        ' Get Task Account Fields
        Dim oFieldInfo As FieldInfo
        ' The task and settings classes expose public fields rather than properties, so most
        ' of the checks happen in this loop.
        For Each oFieldInfo In oObject.GetType().GetFields()
            If ExcludeProperties.Contains(oFieldInfo.Name.ToUpper) Then Continue For
            If oFieldInfo.Name = "TaskAdminNotes" Then Continue For
            If oFieldInfo.FieldType.Name = "String" Then
                If oFieldInfo.GetValue(oObject).ToString = "" Then Return False
            End If
        Next

        ' If we are here, then we are ready to go!
        Return True

    End Function

    ''' <summary>
    ''' Determines if a field within the object contains a Variable
    ''' </summary>
    ''' <param name="VariableName">Name of the Variable</param>
    ''' <returns>True if the Variable is in use</returns>
    ''' <remarks>This will also check any System Variables</remarks>
    Public Overridable Function IsContainingVariable(ByVal VariableName As String) As Boolean
        ' This searches this task, including its output section, for "[VariableName]".
        Return IsContainingVariable(VariableName, Me)
    End Function

    ''' <summary>
    ''' Determines if a field within the object contains a Variable
    ''' </summary>
    ''' <param name="VariableName">Name of the Variable</param>
    ''' <param name="oObject">Object to check</param>
    ''' <returns>True if the Variable is in use</returns>
    ''' <remarks>This will also check any System Variables</remarks>
    Public Overridable Function IsContainingVariable(ByVal VariableName As String, ByVal oObject As Object) As Boolean

        ' VariableName must hold at least one character, since Substring(0, 1) throws on an
        ' empty string. The name is inserted into a regular expression unescaped, and a
        ' leading "$" would act as an anchor. Escaping it means "$X" becomes the pattern
        ' "\[\$X]", which matches the text "[$X]".
        If VariableName.Substring(0, 1) = "$" Then
            VariableName = "\" & VariableName
        End If

        ' If the Variable is not one of the generic ones
        If RecurseIsContainingVariable(VariableName, oObject) Then
            Return True
        End If

        ' Otherwise, it is a Directory Account, so check the permissions
        If oObject.GetType() Is GetType(DirectoryTask) Then
            Dim oDirectoryTask As DirectoryTask = CType(oObject, DirectoryTask)

            ' Share Permissions
            For Each oSharePermission As SharePermission In oDirectoryTask.SharePermissions
                ' Captures.Count is 1 for a successful match and 0 otherwise, and the non-zero
                ' count converts to True. The search ignores case, so "[x]" matches a variable
                ' named "X".
                If Regex.Match(oSharePermission.AccountName, "\[" & VariableName & "]", RegexOptions.IgnoreCase).Captures.Count Then
                    Return True
                End If
            Next

            ' NTFS Permissions
            For Each oNTFSPermission As NTFSPermission In oDirectoryTask.NTFSPermissions
                If Regex.Match(oNTFSPermission.AccountName, "\[" & VariableName & "]", RegexOptions.IgnoreCase).Captures.Count Then
                    Return True
                End If
            Next
        End If

        ' Otherwise all failed
        Return False

    End Function

    ''' <summary>
    ''' Determines if this Task contains any Variable
    ''' </summary>
    ''' <returns>True if the Task contains a Variable</returns>
    Public Overridable Function IsContainingAnyVarible() As Boolean
        ' Output sections are skipped by this search, so brackets that appear only in
        ' VariableOutput are not reported.
        Return IsContainingAnyVarible(Me)
    End Function

    ''' <summary>
    ''' Replaces a Variable Name used inside the object with a new name
    ''' </summary>
    ''' <param name="VariableName">Name of the Variable</param>
    ''' <param name="NewVariableName">New Variable Name</param>
    ''' <remarks>This function will also handle Dynamic Variables.</remarks>
    Public Overridable Sub ReplaceVariableUsage(ByVal VariableName As String, ByVal NewVariableName As String)
        ' The new name is wrapped in brackets, and output sections are rewritten too. For
        ' example, renaming "A" to "B" turns "[A]" into "[B]" everywhere, including
        ' VariableOutput.
        ReplaceVariableUsage(VariableName, NewVariableName, Me, True)
    End Sub

    ''' <summary>
    ''' Replaces a Variable Name used inside the object with a new value or variable
    ''' </summary>
    ''' <param name="VariableName">Name of the Variable</param>
    ''' <param name="NewValue">New Value</param>
    ''' <param name="NewValueIsVariable">Indicates if the New Value is the name of a Variable</param>
    ''' <remarks>This function will also handle Dynamic Variables.</remarks>
    Public Overridable Sub ReplaceVariableUsage(ByVal VariableName As String, ByVal NewValue As String, ByVal NewValueIsVariable As Boolean)
        ' When NewValueIsVariable is False, NewValue replaces the whole placeholder as literal
        ' text, and output sections are left untouched.
        ReplaceVariableUsage(VariableName, NewValue, Me, NewValueIsVariable)
    End Sub

    ''' <summary>
    ''' Replaces a Variable Name used inside the object with a new value or variable
    ''' </summary>
    ''' <param name="VariableName">Name of the Variable</param>
    ''' <param name="NewVariableName">New Value or Variable name</param>
    ''' <param name="oObject">Object to search</param>
    ''' <param name="NewValueIsVariable">Indicates if the New Value is the name of a Variable</param>
    ''' <remarks>This function will also handle Dynamic Variables.</remarks>
    Public Overridable Sub ReplaceVariableUsage(ByVal VariableName As String, ByVal NewVariableName As String, ByVal oObject As Object, ByVal NewValueIsVariable As Boolean)
        ' First, is this a system or User Variable
        If VariableName.Substring(0, 1) = "$" Then
            ' This is the same escaping as in IsContainingVariable, so a "$" name matches its
            ' literal bracketed form.
            VariableName = "\" & VariableName
        End If

        ' Example: with NewVariableName "B", a literal replacement writes "B", while a
        ' variable replacement writes "[B]".
        Dim NewValue As String = NewVariableName
        If NewValueIsVariable Then
            NewValue = "[" & NewVariableName & "]"
        End If
        ' Regex.Replace reads "$" in a replacement as a token: escape it so the value goes in literally
        NewValue = NewValue.Replace("$", "$$")

        ' Check the object
        RecurseReplaceVariableUsage(VariableName, NewValue, oObject, NewValueIsVariable)

        ' Now if the object is a Directory Account, check the permissions
        If oObject.GetType() Is GetType(DirectoryTask) Then
            Dim oDirectoryTask As DirectoryTask = CType(oObject, DirectoryTask)

            ' Share Permissions
            For Each oSharePermission As SharePermission In oDirectoryTask.SharePermissions
                ' Permission account names are rewritten after the object walk, using the same
                ' pattern. As in the search, this happens only when the object is exactly a
                ' DirectoryTask.
                oSharePermission.AccountName = Regex.Replace(oSharePermission.AccountName, "\[" & VariableName & "]", NewValue, RegexOptions.IgnoreCase)
            Next

            ' NTFS Permissions
            For Each oNTFSPermission As NTFSPermission In oDirectoryTask.NTFSPermissions
                oNTFSPermission.AccountName = Regex.Replace(oNTFSPermission.AccountName, "\[" & VariableName & "]", NewValue, RegexOptions.IgnoreCase)
            Next
        End If

    End Sub

    ''' <summary>
    ''' Raises an Informational Event to the Automation Scheduler
    ''' </summary>
    ''' <param name="Message">Message to be Logged with the Event</param>
    ''' <param name="DebugLevel">Level of the Notification</param>
    Public Shared Event RaiseInformation(ByVal Message As String, ByVal DebugLevel As Integer)

    ''' <summary>
    ''' Raises an Informational Event to the Automation Scheduler
    ''' </summary>
    ''' <param name="Message">Message to be Logged with the Event</param>
    ''' <param name="DebugLevel">Level of the Notification</param>
    Public Sub LogEvent(ByVal Message As String, ByVal DebugLevel As Integer)
        ' The event is Shared, so each handler receives messages from every task instance.
        ' When no handler is attached, the message is dropped.
        RaiseEvent RaiseInformation(Message, DebugLevel)
    End Sub

    ''' <summary>
    ''' Strips the FORMIT HTML tags from a string
    ''' </summary>
    ''' <param name="UnformattedString">FORMIT Unformated String</param>
    ''' <returns>Plain Text String</returns>
    Public Function CleanHTML(ByVal UnformattedString As String) As String
        ' This removes everything from "<" up to the next ">". For example, "<b>Hi</b>"
        ' becomes "Hi", and "a < b > c" becomes "a  c". A "<" with no closing ">" is kept.
        Return Regex.Replace(UnformattedString, "<[^>]*>", "")
    End Function

#End Region

#Region "Private Methods"

    ''' <summary>
    ''' Determines if an Object contains a Variable
    ''' </summary>
    ''' <param name="VariableName">Name of the Variable</param>
    ''' <param name="oObject">Object to check</param>
    ''' <returns>True if the Variable is in use</returns>
    Private Function RecurseIsContainingVariable(ByVal VariableName As String, ByVal oObject As Object) As Boolean
        ' Any failure is wrapped in a new exception with the inner exception attached. Because
        ' every recursion level has this handler, a deep failure produces one wrapper per
        ' level.
        Try

            ' Iterate through the Objects
            Dim oPropertyInfo As PropertyInfo
            For Each oPropertyInfo In oObject.GetType().GetProperties()
                If oPropertyInfo.PropertyType.Name = "String" AndAlso oPropertyInfo.GetIndexParameters().Length = 0 Then
                    Dim Value As String = oPropertyInfo.GetValue(oObject, Nothing).ToString
                    If Regex.Match(Value, "\[" & VariableName & "]", RegexOptions.IgnoreCase).Captures.Count Then
                        Return True
                    End If
                End If

                ' RecurseThisType looks only at the immediate base type of the declared member
                ' type. A class two levels below XIAConfigurationSubClass is therefore not
                ' walked. Output sections are included in this search.
                If RecurseThisType(oPropertyInfo.PropertyType.BaseType, True) AndAlso _
                                    RecurseIsContainingVariable(VariableName, oPropertyInfo.GetValue(oObject, Nothing)) Then
                    Return True
                End If
            Next


            ' Now get the custom directory attributes
            Dim oFieldInfo As FieldInfo
            ' Nested settings classes hold their values in public fields, so this loop is the
            ' one that reaches them.
            For Each oFieldInfo In oObject.GetType().GetFields()
                If oFieldInfo.FieldType.Name = "String" Then
                    Dim Value As String = oFieldInfo.GetValue(oObject).ToString
                    If Regex.Match(Value, "\[" & VariableName & "]", RegexOptions.IgnoreCase).Captures.Count Then
                        Return True
                    End If
                End If

                If RecurseThisType(oFieldInfo.FieldType.BaseType, True) AndAlso _
                                    RecurseIsContainingVariable(VariableName, oFieldInfo.GetValue(oObject)) Then
                    Return True
                End If

                ' Collections of sub-objects are walked item by item here. For example,
                ' StringObjectCollection's base type is Collection(Of StringObject), which
                ' RecurseThisType does not accept.
                If oFieldInfo.FieldType Is GetType(CustomDirectoryAttributesCollection) Then
                    Dim oDirectoryAttributes As CustomDirectoryAttributesCollection = CType(oFieldInfo.GetValue(oObject), CustomDirectoryAttributesCollection)
                    Dim oDirectoryAttribute As CustomDirectoryAttribute
                    For Each oDirectoryAttribute In oDirectoryAttributes
                        If RecurseIsContainingVariable(VariableName, oDirectoryAttribute) Then
                            Return True
                        End If
                    Next
                End If

                ' Logon Names
                If oFieldInfo.FieldType Is GetType(AccountLogonNames) Then
                    Dim oLogonNames As AccountLogonNames = CType(oFieldInfo.GetValue(oObject), AccountLogonNames)
                    Dim oLogonName As AccountLogonName
                    For Each oLogonName In oLogonNames
                        ' Each logon name is searched as an object in its own right, so every
                        ' public string on it is checked.
                        If RecurseIsContainingVariable(VariableName, oLogonName) Then
                            Return True
                        End If
                    Next
                End If

                ' String object collection
                If oFieldInfo.FieldType Is GetType(StringObjectCollection) Then
                    Dim oStringObjectCollection As StringObjectCollection = CType(oFieldInfo.GetValue(oObject), StringObjectCollection)
                    Dim oStringObject As StringObject
                    For Each oStringObject In oStringObjectCollection
                        If RecurseIsContainingVariable(VariableName, oStringObject) Then
                            Return True
                        End If
                    Next
                End If
            Next

            Return False

        Catch ex As Exception
            ' The variable name appears in the message as it was received, including any "\"
            ' added for a "$" prefix.
            Throw New ApplicationException("XIA could not check for the Variable """ & VariableName & """ within this object - the error was: " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Determines if an Object contains a Variable
    ''' </summary>
    ''' <param name="oObject">Object to check</param>
    ''' <returns>True if the Object contains a Variable</returns>
    Public Overridable Function IsContainingAnyVarible(ByVal oObject As Object) As Boolean
        Try
            ' Any non-empty object is searched for bracketed text at any depth reachable
            ' through RecurseThisType and the three collection types.
            If RecurseIsContaingAnyVarible(oObject) Then
                Return True
            End If

            ' Otherwise, it is a Directory Account, so check the permissions
            If oObject.GetType() Is GetType(DirectoryTask) Then
                Dim oDirectoryTask As DirectoryTask = CType(oObject, DirectoryTask)

                ' Share Permissions
                For Each oSharePermission As SharePermission In oDirectoryTask.SharePermissions
                    ' This matches any bracketed text, including "[]". For example,
                    ' "x[First].[Last]" matches at "[First]".
                    If Regex.Match(oSharePermission.AccountName, "\[[^\]]*\]", RegexOptions.IgnoreCase).Captures.Count Then
                        Return True
                    End If
                Next

                ' NTFS Permissions
                For Each oNTFSPermission As NTFSPermission In oDirectoryTask.NTFSPermissions
                    If Regex.Match(oNTFSPermission.AccountName, "\[[^\]]*\]", RegexOptions.IgnoreCase).Captures.Count Then
                        Return True
                    End If
                Next
            End If

            ' Otherwise all failed
            Return False

        Catch ex As Exception
            ' Only the message of the underlying error is kept in this exception, not the
            ' inner exception itself.
            Throw New ApplicationException("XIA could not determine if this object contains any Automation Variables: " & ex.Message)
        End Try
    End Function

    ''' <summary>
    ''' Determines if an Object contains a Variable
    ''' </summary>
    ''' <param name="oObject">Object to check</param>
    ''' <returns>True if the Object contains a Variable</returns>
    Private Function RecurseIsContaingAnyVarible(ByVal oObject As Object) As Boolean

        ' Iterate through the Objects
        Dim oPropertyInfo As PropertyInfo
        For Each oPropertyInfo In oObject.GetType().GetProperties()
            If oPropertyInfo.PropertyType.Name = "String" AndAlso oPropertyInfo.GetIndexParameters().Length = 0 Then
                Dim Value As String = oPropertyInfo.GetValue(oObject, Nothing).ToString
                If Regex.Match(Value, "\[[^\]]*\]", RegexOptions.IgnoreCase).Captures.Count Then
                    Return True
                End If
            End If

            ' Passing False skips XIAOutputSubClass members, so output variable settings never
            ' count as a use.
            If RecurseThisType(oPropertyInfo.PropertyType.BaseType, False) AndAlso _
                                    RecurseIsContaingAnyVarible(oPropertyInfo.GetValue(oObject, Nothing)) Then
                Return True
            End If
        Next


        ' Now get the custom directory attributes
        Dim oFieldInfo As FieldInfo
        ' The field loop carries the nested settings, collections and output sections.
        For Each oFieldInfo In oObject.GetType().GetFields()
            If oFieldInfo.FieldType.Name = "String" Then
                Dim Value As String = oFieldInfo.GetValue(oObject).ToString
                If Regex.Match(Value, "\[[^\]]*\]", RegexOptions.IgnoreCase).Captures.Count Then
                    Return True
                End If
            End If

            If RecurseThisType(oFieldInfo.FieldType.BaseType, False) AndAlso _
                                    RecurseIsContaingAnyVarible(oFieldInfo.GetValue(oObject)) Then
                Return True
            End If

            If oFieldInfo.FieldType Is GetType(CustomDirectoryAttributesCollection) Then
                Dim oDirectoryAttributes As CustomDirectoryAttributesCollection = CType(oFieldInfo.GetValue(oObject), CustomDirectoryAttributesCollection)
                Dim oDirectoryAttribute As CustomDirectoryAttribute
                For Each oDirectoryAttribute In oDirectoryAttributes
                    If RecurseIsContaingAnyVarible(oDirectoryAttribute) Then Return True
                Next
            End If

            ' Logon Names
            If oFieldInfo.FieldType Is GetType(AccountLogonNames) Then
                Dim oLogonNames As AccountLogonNames = CType(oFieldInfo.GetValue(oObject), AccountLogonNames)
                Dim oLogonName As AccountLogonName
                For Each oLogonName In oLogonNames
                    If RecurseIsContaingAnyVarible(oLogonName) Then Return True
                Next
            End If

            ' String object collection
            If oFieldInfo.FieldType Is GetType(StringObjectCollection) Then
                Dim oStringObjectCollection As StringObjectCollection = CType(oFieldInfo.GetValue(oObject), StringObjectCollection)
                Dim oStringObject As StringObject
                For Each oStringObject In oStringObjectCollection
                    If RecurseIsContaingAnyVarible(oStringObject) Then
                        Return True
                    End If
                Next
            End If
        Next

        Return False

    End Function

    ''' <summary>
    ''' Replaces all Instances of the Named Variable with the new named variable
    ''' </summary>
    Private Sub RecurseReplaceVariableUsage(ByVal VariableName As String, ByVal NewValue As String, ByVal oObject As Object, ByVal NewValueIsVariable As Boolean)

        Try

            ' Iterate throught each property
            Dim oPropertyInfo As PropertyInfo
            For Each oPropertyInfo In oObject.GetType().GetProperties()
                If oPropertyInfo.PropertyType.Name = "String" AndAlso oPropertyInfo.GetIndexParameters().Length = 0 Then
                    Dim Value As String = oPropertyInfo.GetValue(oObject, Nothing).ToString
                    Dim NewString As String = Regex.Replace(Value, "\[" & VariableName & "]", NewValue, RegexOptions.IgnoreCase)
                    ' Every string property without an index is written back, even when nothing
                    ' matched. Each such public property must therefore have a setter.
                    oPropertyInfo.SetValue(oObject, NewString, Nothing)
                End If
                ' NewValueIsVariable also decides whether output sections are entered. A
                ' rename reaches VariableOutput, but a literal substitution leaves it
                ' unchanged.
                If RecurseThisType(oPropertyInfo.PropertyType.BaseType, NewValueIsVariable) Then
                    RecurseReplaceVariableUsage(VariableName, NewValue, oPropertyInfo.GetValue(oObject, Nothing), NewValueIsVariable)
                End If
            Next

            ' Now get the custom directory attributes
            Dim oFieldInfo As FieldInfo
            For Each oFieldInfo In oObject.GetType().GetFields()
                If oFieldInfo.FieldType.Name = "String" Then
                    Dim Value As String = oFieldInfo.GetValue(oObject).ToString
                    ' The value is written back unconditionally, so reading and rewriting a
                    ' field with no placeholder leaves it unchanged.
                    Dim NewString As String = Regex.Replace(Value, "\[" & VariableName & "]", NewValue, RegexOptions.IgnoreCase)
                    oFieldInfo.SetValue(oObject, NewString)
                End If
                If RecurseThisType(oFieldInfo.FieldType.BaseType, NewValueIsVariable) Then
                    RecurseReplaceVariableUsage(VariableName, NewValue, oFieldInfo.GetValue(oObject), NewValueIsVariable)
                End If

                ' Directory Attributes
                If oFieldInfo.FieldType Is GetType(CustomDirectoryAttributesCollection) Then
                    Dim oDirectoryAttributes As CustomDirectoryAttributesCollection = CType(oFieldInfo.GetValue(oObject), CustomDirectoryAttributesCollection)
                    Dim oDirectoryAttribute As CustomDirectoryAttribute
                    For Each oDirectoryAttribute In oDirectoryAttributes
                        RecurseReplaceVariableUsage(VariableName, NewValue, oDirectoryAttribute, NewValueIsVariable)
                    Next
                End If

                ' Logon Names
                If oFieldInfo.FieldType Is GetType(AccountLogonNames) Then
                    Dim oLogonNames As AccountLogonNames = CType(oFieldInfo.GetValue(oObject), AccountLogonNames)
                    Dim oLogonName As AccountLogonName
                    For Each oLogonName In oLogonNames
                        RecurseReplaceVariableUsage(VariableName, NewValue, oLogonName, NewValueIsVariable)
                    Next
                End If

                ' String Object Collections
                If oFieldInfo.FieldType Is GetType(StringObjectCollection) Then
                    Dim oStringObjects As StringObjectCollection = CType(oFieldInfo.GetValue(oObject), StringObjectCollection)
                    Dim oStringObject As StringObject
                    For Each oStringObject In oStringObjects
                        RecurseReplaceVariableUsage(VariableName, NewValue, oStringObject, NewValueIsVariable)
                    Next

                End If
            Next
        Catch ex As Exception
            ' Failures from nested objects arrive here already wrapped, so the final message
            ' repeats this prefix once per level.
            Throw New ApplicationException("XIA could not replace the Variable """ & VariableName & """ within this object - the error was: " & ex.Message, ex)
        End Try
    End Sub

    ''' <summary>
    ''' This returns True when a member's declared type should be walked recursively. Only the
    ''' base type passed in is compared, and it must match exactly.
    ''' </summary>
    Private Function RecurseThisType(ByVal oBaseType As Type, ByVal RecurseOutputVariables As Boolean) As Boolean
        Try
            ' Object Class
            If oBaseType Is GetType(XIAConfigurationSubClass) Then
                ' Every settings section derives directly from XIAConfigurationSubClass, which
                ' is what makes it reachable from a task.
                Return True
            End If

            ' Collections
            If oBaseType Is GetType(System.Collections.ObjectModel.Collection(Of String)) Then
                ' This accepts only types whose immediate base is Collection(Of String). It
                ' does not accept collections of other item types.
                Return True
            End If

            ' Output Variables
            If RecurseOutputVariables And oBaseType Is GetType(XIAOutputSubClass) Then
                ' Output sections are entered only when the caller asks for them. The search
                ' for a named variable asks, and the any-variable search does not.
                Return True
            End If

            Return False

        Catch ex As Exception
            Throw New ApplicationException("Could not determine recursion type: " & ex.Message)
        End Try
    End Function

#End Region

End Class

''' <summary>
''' Base class for all Configuration Classes associated with each Automation Task
''' </summary>
<Serializable()> _
Public MustInherit Class XIAConfigurationSubClass

    ''' <summary>
    ''' Stops a user from creating a new instance of the AutomaionTaskSubClass object
    ''' </summary>
    Protected Sub New()
        ' Nothing to see here
    End Sub


End Class

''' <summary>
''' Base class for all Output Classes associated with each Automation Task
''' </summary>
<Serializable()> _
Public MustInherit Class XIAOutputSubClass

    ''' <summary>
    ''' Stops a user from creating a new instance of the AutomaionTaskSubClass object
    ''' </summary>
    Protected Sub New()
        ' Nothing to see here
    End Sub


End Class

''' <summary>
''' Represents a Single String Variable, Used to serialise Collections of Strings
''' </summary>
<Serializable()> _
Public Class StringObject
    Inherits XIAConfigurationSubClass
    ''' <summary>
    ''' The Value of the String
    ''' </summary>
    Public Value As String = ""

    ''' <summary>
    ''' Returns a String Representation of the object
    ''' </summary>
    ''' <returns>A System.String containing a short text representation of the object.</returns>
    Public Overrides Function ToString() As String
        ' This returns Nothing when Value has not been set.
        Return Value
    End Function

End Class

''' <summary>
''' Represents a Collection of Strings
''' </summary>
''' <remarks>This Collection will also enforce uniqueness</remarks>
<Serializable()> _
Public Class StringObjectCollection
    Inherits Collection(Of StringObject)

    ''' <summary>
    ''' Adds a Value to the Collection of Values
    ''' </summary>
    ''' <param name="Value">Value to Add</param>
    ''' <remarks>Values already in the Collection (ignoring case) are not added again.</remarks>
    Public Shadows Sub Add(ByVal Value As String)
        ' Duplicates are detected by lower-casing with the current culture. Add is Shadows, so
        ' items added through a Collection(Of StringObject) reference, or through Insert,
        ' bypass this uniqueness check.
        If ContainsValue(Value) Then Return
        Dim oStringObject As New StringObject
        oStringObject.Value = Value
        MyBase.Add(oStringObject)
    End Sub

    ''' <summary>
    ''' Determines if the Collection contains a Value
    ''' </summary>
    ''' <param name="Value">Value to Check for</param>
    ''' <returns>True if the Collection contains the Value</returns>
    Private Function ContainsValue(ByVal Value As String) As Boolean
        Dim oStringObject As StringObject
        For Each oStringObject In Items
            ' Every stored Value must be set, since ToLower is called on each one.
            If oStringObject.Value.ToLower() = Value.ToLower Then
                Return True
            End If
        Next
        Return False
    End Function

    ''' <summary>
    ''' Removes a Value from the Collection
    ''' </summary>
    ''' <param name="Value">Value to remove</param>
    Private Sub RemoveValue(ByVal Value As String)
        ' The loop walks backwards so that RemoveAt does not shift items that have not been
        ' checked yet. Every case-insensitive match is removed, not just the first.
        For Index As Integer = Count - 1 To 0 Step -1
            If Items(Index).Value.ToLower() = Value.ToLower Then
                RemoveAt(Index)
            End If
        Next
    End Sub

End Class
