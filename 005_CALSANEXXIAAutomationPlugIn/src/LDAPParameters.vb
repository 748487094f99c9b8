' Carries the domain name, DNs and entry that ConvertLDAPPath resolves.
Imports System.DirectoryServices

Public Class LDAPParameters
    Public DomainName As String = ""
    Public DomainDN As String = ""
    Public CompletePathDN As String = ""
    Public DestinationEntry As DirectoryEntry
End Class
