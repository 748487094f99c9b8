''' <summary>
''' Stores the access rules for one profile: a flag to admit local administrators, a flag for
''' accounts that cannot be resolved, and a list of named allow or deny entries. Entry lookup
''' lower-cases both names before comparing, so it ignores case. It returns Nothing when no entry
''' matches, while removal by name throws when no entry matches.
''' </summary>
<Serializable()> _
Public Class AccessControlConfiguration

    Public AccessControlEntries As New AccessControlEntryCollection
    Public AllowXIAAdmins As Boolean = True
    Public DenyIfUnresolved As Boolean = True

End Class

<Serializable()> _
Public Class AccessControlEntryCollection
    Inherits ObjectModel.Collection(Of AccessControlEntry)

    Public Function FindByName(ByVal AccountName As String) As AccessControlEntry
        For Each item As AccessControlEntry In Items
            If item.AccountName.ToLower = AccountName.ToLower Then Return item
        Next
        Return Nothing
    End Function

    Public Sub RemoveByName(ByVal AccountName As String)
        dim foundEntry as AccessControlEntry = FindByName(AccountName)
        If FoundEntry Is Nothing Then Throw New Exception("The specified Access Control Entry cannot be found")
        Remove(FoundEntry)
    End Sub

End Class

<Serializable()> _
Public Class AccessControlEntry

    Public AccountName As String = ""
    Public AccessType As AccessType

End Class
