Imports System.Collections.ObjectModel
Imports System.Web

''' <summary>
''' One shared collection is kept in ASP.NET Application state, so every request sees it.
''' </summary>
<Serializable()> _
Public Class AutomationStatusCollection

    Inherits Collection(Of AutomationStatus)

    Private Shared ReadOnly StatusLock As New Object

    ''' <summary>
    ''' Returns Nothing when no collection exists yet or when the account has no status. Needs a
    ''' current HttpContext.
    ''' </summary>
    Public Shared Function CurrentStatus(ByVal ProvisionAccount As String) As AutomationStatus

        'Checks First if the Application Object has been Created
        If HttpContext.Current.Application("AutomationStatusCollection") Is Nothing Then

            Return Nothing

        Else

            Dim oCurrentStatus As AutomationStatusCollection

            'Then grabs the collection from the Application Variable
            oCurrentStatus = CType(HttpContext.Current.Application("AutomationStatusCollection"), AutomationStatusCollection)

            'Find the required status item within the collection
            Dim RequiredStatus As AutomationStatus
            SyncLock StatusLock
                RequiredStatus = oCurrentStatus.FindByName(ProvisionAccount)
            End SyncLock

            Return RequiredStatus

        End If

    End Function


    ''' <summary>
    ''' Creates the shared collection on first use. Any existing status for the account is replaced,
    ''' so a new run starts with fresh counters and Abort set to False.
    ''' </summary>
    Public Shared Function CreateStatus(ByVal UserAccount As String) As AutomationStatus

        SyncLock StatusLock

            'Checks First if the Application Object has been Created
            If HttpContext.Current.Application("AutomationStatusCollection") Is Nothing Then

                'Creates a blank Collection.
                Dim NewStatus As New AutomationStatusCollection
                HttpContext.Current.Application("AutomationStatusCollection") = NewStatus

            End If

            Dim oCurrentStatus As AutomationStatusCollection

            'Then grabs the collection from the Application Variable
            oCurrentStatus = CType(HttpContext.Current.Application("AutomationStatusCollection"), AutomationStatusCollection)

            'Create the current status item from the Application Object and add it to the collection
            Dim RequiredStatus As AutomationStatus
            RequiredStatus = oCurrentStatus.Add(UserAccount)

            Return RequiredStatus

        End SyncLock

    End Function


    ''' <summary>
    ''' Removes any existing entry first, because InsertItem throws on a duplicate name.
    ''' </summary>
    Public Function Add(ByVal ProvisionAccount As String) As AutomationStatus

        SyncLock StatusLock

            'Checks whether the account is already within the collection, and if so removes it.
            Dim AccountFound As AutomationStatus

            AccountFound = FindByName(ProvisionAccount)

            'Removes the Account from the collection
            If Not AccountFound Is Nothing Then

                Remove(AccountFound)

            End If

            Dim CurrentStatus As New AutomationStatus(ProvisionAccount)
            MyBase.Add(CurrentStatus)

            Return CurrentStatus

        End SyncLock

    End Function

    Private Function FindByName(ByVal AccountName As String) As AutomationStatus

        For Each CurrentStatus As AutomationStatus In Items

            ' Case-insensitive match, so "Admin" and "admin" find the same entry.
            If CurrentStatus.AccountName.ToLower = AccountName.ToLower Then

                Return CurrentStatus

            End If

        Next

        Return Nothing

    End Function

    Public Sub RemoveByName(ByVal AccountName As String)

        Dim CurrentStatus As AutomationStatus = FindByName(AccountName)

        If Not (CurrentStatus Is Nothing) Then

            Me.Remove(CurrentStatus)

        End If

    End Sub

    ''' <summary>
    ''' Applies to every insertion path, so names stay unique regardless of case and are never
    ''' blank.
    ''' </summary>
    Protected Overrides Sub InsertItem(ByVal index As Integer, ByVal item As AutomationStatus)

        'First does a validity check

        'Check for a duplicate user name
        For Each CurrentStatus As AutomationStatus In Items

            If CurrentStatus.AccountName.ToLower = item.AccountName.ToLower Then

                Throw New ApplicationException("The specified AutomationStatus for your Account already exists within the collection")

            End If

        Next

        'Blank Account Check
        If item.AccountName = "" Then
            ' A blank name is rejected only after the duplicate check has passed.
            Throw New ApplicationException("The Account Name for the AutomationStatus cannot be blank")
        End If

        MyBase.InsertItem(index, item)

    End Sub


End Class
