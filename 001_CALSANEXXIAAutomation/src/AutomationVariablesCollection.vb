
''' <summary>
''' Holds an ordered list of AutomationVariable objects, looked up by name without regard to case.
''' Every Add or Insert goes through InsertItem, which rejects a duplicate name or display name, a
''' blank name, and a name with characters outside VariableNameRegExp. FindByName strips square
''' brackets first, so "[UserName]" and "username" find the same entry, and RemoveByName and
''' OrderVariable are built on it. OrderVariableUp and OrderVariableDown swap a variable with its
''' neighbour and return its new index.
''' </summary>
<Serializable()> _
Public Class AutomationVariablesCollection

    Inherits System.Collections.ObjectModel.Collection(Of AutomationVariable)


    ''' <summary>
    ''' The variable is built before it is added so that InsertItem can validate its name. If the
    ''' name is rejected, the call throws and nothing is added.
    ''' </summary>
    Public Overloads Function Add(ByVal VariableName As String) As AutomationVariable

        Dim var As New AutomationVariable(VariableName)
        MyBase.Add(var)

        Return var

    End Function

    ''' <summary>
    ''' Linear, case-insensitive search that returns Nothing when no name matches, for example in an
    ''' empty collection.
    ''' </summary>
    Public Function FindByName(ByVal VariableName As String) As AutomationVariable

        'Normalise the variable name in case we have been given a real variable (eg. [UserName]).. we only want the variable name 
        VariableName = NormaliseVariableName(VariableName)

        Dim curAutomationVariable As AutomationVariable

        For Each curAutomationVariable In Me.Items

            If curAutomationVariable.VariableName.ToLower = VariableName.ToLower Then
                Return curAutomationVariable
            End If

        Next

        Return Nothing

    End Function

    Private Function NormaliseVariableName(ByVal VariableName As String) As String

        ' Every bracket is removed, not only an outer pair, so "[A]B]" becomes "AB".
        VariableName = VariableName.Replace("[", "")
        VariableName = VariableName.Replace("]", "")

        Return VariableName

    End Function

    Public Sub RemoveByName(ByVal VariableName As String)

        Dim varToRemove As AutomationVariable = Me.FindByName(VariableName)

        ' A name that is not found is silently ignored.
        If Not varToRemove Is Nothing Then
            Me.Remove(varToRemove)
        End If

    End Sub

    ''' <summary>
    ''' Duplicates are checked against the existing items before the blank and pattern checks. For
    ''' example, adding two variables that both keep the default empty display name throws on the
    ''' second one.
    ''' </summary>
    Protected Overrides Sub InsertItem(ByVal index As Integer, ByVal item As AutomationVariable)

        Dim var As AutomationVariable

        For Each var In Me.Items

            'Check that the current variable name isn't already in use   
            If var.VariableName.ToLower = item.VariableName.ToLower Then
                Throw New ApplicationException("The specified AutomationVariable already exists within the collection")
            End If

            'Check that the Display names are unique
            If var.VariableDisplayName.ToLower = item.VariableDisplayName.ToLower Then
                Throw New ApplicationException("An AutomationVariable already exists within the collection with an identical Display Name")
            End If

        Next

        'Check that the variable name is valid
        If item.VariableName = "" Then
            Throw New ApplicationException("The VariableName of the AutomationVariable cannot be blank")
        End If

        If Not System.Text.RegularExpressions.Regex.IsMatch(item.VariableName, AutomationVariable.VariableNameRegExp) Then
            Throw New ApplicationException("The Specified Variable Name does not meet the requirements")
        End If

        MyBase.InsertItem(index, item)

    End Sub

    'the number of variables that are visible to the user (non hidden variables)
    Public ReadOnly Property UserVariableCount() As Integer
        Get
            Dim count As Integer = 0
            ' Only non-hidden variables are counted, so a collection of three variables with one
            ' hidden returns 2.
            For Each var As AutomationVariable In Me
                If Not var.HiddenVariable Then
                    count = count + 1
                End If
            Next
            Return count
        End Get
    End Property

    Enum VariableReorderDirection
        Up
        Down
    End Enum

    Public Function OrderVariableUp(ByVal VariableName As String) As Integer

        Dim newIndex As Integer = OrderVariable(VariableName, VariableReorderDirection.Up)

        Return newIndex

    End Function

    Public Function OrderVariableDown(ByVal VariableName As String) As Integer

        Dim newIndex As Integer = OrderVariable(VariableName, VariableReorderDirection.Down)

        Return newIndex

    End Function

    Private Function OrderVariable(ByVal VariableName As String, ByVal Direction As VariableReorderDirection) As Integer

        Dim OldIndex, NewIndex As Integer
        Dim TmpVar As AutomationVariable = Me.FindByName(VariableName)

        OldIndex = Me.IndexOf(TmpVar)

        If Direction = VariableReorderDirection.Up Then
            ' Moving the first item up, or the last item down, leaves the list unchanged and
            ' returns the current index.
            If OldIndex = 0 Then Return OldIndex
        Else
            If OldIndex = Me.Items.Count - 1 Then Return OldIndex
        End If

        If Direction = VariableReorderDirection.Up Then NewIndex = OldIndex - 1
        If Direction = VariableReorderDirection.Down Then NewIndex = OldIndex + 1

        'swap
        Dim TmpObj As AutomationVariable = Me.Items(NewIndex)
        Me.Items(OldIndex) = TmpObj
        Me.Items(NewIndex) = TmpVar

        OrderVariable = NewIndex

    End Function

End Class
