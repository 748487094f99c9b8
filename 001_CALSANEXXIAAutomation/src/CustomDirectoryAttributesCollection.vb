''' <summary>
''' Keeps directory attribute name and value pairs whose names match after lower-casing and
''' trimming, so " Title " and "title" are the same key. AddEntry updates the value of an existing
''' match or appends a new pair. That keeps names unique only when entries arrive through AddEntry,
''' since the inherited Add does no check. DeleteEntry removes the first match and ignores a missing
''' name, and TestHasAttribute uses the same match as FindByName but returns a Boolean.
''' </summary>
<Serializable()> _
Public Class CustomDirectoryAttributesCollection
    Inherits ObjectModel.Collection(Of CustomDirectoryAttribute)

    Public Function AddEntry(ByVal AttributeName As String, ByVal Value As String) As CustomDirectoryAttribute
        Dim tmpEntry As CustomDirectoryAttribute = FindByName(AttributeName)
        If Not tmpEntry Is Nothing Then
            tmpEntry.Value = Value
            Return tmpEntry
        Else
            Dim ReturnEntry As New CustomDirectoryAttribute
            ReturnEntry.AttributeName = AttributeName
            ReturnEntry.Value = Value
            MyBase.Add(ReturnEntry)
            Return ReturnEntry
        End If
    End Function

    Public Sub DeleteEntry(ByVal AttributeName As String)
        If FindByName(AttributeName) Is Nothing = False Then
            Remove(FindByName(AttributeName))
        End If
    End Sub

    Public Function FindByName(ByVal AttributeName As String) As CustomDirectoryAttribute
        For Each item As CustomDirectoryAttribute In Items
            If item.AttributeName.ToLower.Trim = AttributeName.ToLower.Trim Then Return item
        Next
        Return Nothing
    End Function

    Public Function TestHasAttribute(ByVal AttributeName As String) As Boolean
        For Each item As CustomDirectoryAttribute In Items
            If item.AttributeName.ToLower.Trim = AttributeName.ToLower.Trim Then Return True
        Next
        Return False
    End Function
End Class

<Serializable()> _
Public Class CustomDirectoryAttribute
    Public AttributeName As String = ""
    Public Value As String = ""
End Class
