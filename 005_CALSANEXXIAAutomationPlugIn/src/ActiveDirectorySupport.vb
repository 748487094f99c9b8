Imports System.DirectoryServices
Imports System.DirectoryServices.ActiveDirectory
Imports System.Security.Principal
Imports CALSANEX.XIA.Automation

''' <summary>
''' Turns user-entered LDAP paths and account names into directory entries, and builds option lists
''' from directory searches.
''' </summary>
Public Class ActiveDirectorySupport

    ''' <summary>
    ''' Take the LDAP Path and convert to the DN
    ''' </summary>
    ''' <param name="LDAPPath">Domain</param>
    ''' <returns>Returns the LDAPParameters DN of the Domain</returns>
    Public Shared Function ConvertLDAPPath(ByVal LDAPPath As String) As LDAPParameters
        ' By default the target must be a domain root or an organizational unit.
        Return ConvertLDAPPath(LDAPPath, True)
    End Function

    ''' <summary>
    ''' Take the LDAP Path and convert to the DN
    ''' </summary>
    ''' <param name="LDAPPath">Domain</param>
    ''' <param name="ValidateSchemaClass">Should we validate the class of the endpoint before returning (True)?</param>
    ''' <returns>The LDAPParameters Object</returns>
    Public Shared Function ConvertLDAPPath(ByVal LDAPPath As String, ByVal ValidateSchemaClass As Boolean) As LDAPParameters

        ' Try and resolve the DN for the String Given
        Try

            Dim XIAParameters As New LDAPParameters

            If LDAPPath.Substring(0, 7) <> "LDAP://" Then
                Throw New ApplicationException("The LDAP path """ & LDAPPath & """ does not begin with the required LDAP://")
            End If

            ' Set the Domain Name as being everything after the LDAP Declaration, since we know its the only component at this point
            XIAParameters.DomainName = LDAPPath.Replace("LDAP://", "")
            ' Security checks, if a "/" has been added then we know that this is now the trusty standard and there is a root OU as the first component
            ' so if this is the case then strip it so this doesn't confuse the look up 
            If XIAParameters.DomainName.Contains("/") Then XIAParameters.DomainName = XIAParameters.DomainName.Split(CChar("/"))(0)

            ' See if we can Locate the Domain, just to prove the validity of the Domain Name given
            Try
                Dim DomainEntry As New DirectoryServices.DirectoryEntry("LDAP://" + XIAParameters.DomainName)
                ' Binding to the domain root proves it is reachable and supplies the DN that the
                ' OU chain is put in front of.
                XIAParameters.DomainDN = DomainEntry.Properties("distinguishedName").Value.ToString()
            Catch ex As Exception
                Throw New ApplicationException("Could not determine the Distinguished name from the Active Directory Domain Name: """ & XIAParameters.DomainName & """ - " & ex.Message & " - please ensure that the Domain Name is correctly entered and is available to the XIA Server")
            End Try

            'Take the Domain and build the Path for AD
            Dim StringToSearch As String = LDAPPath.Replace("LDAP://", "")

            Dim DestDomain As String = ""
            Dim IsRoot As Boolean = True
            For Each PathPart As String In StringToSearch.Split(CChar("/"))

                If IsRoot = False Then
                    If DestDomain <> "" Then
                        DestDomain = "," & DestDomain
                    End If
                    DestDomain = "OU=" & PathPart & DestDomain
                End If

                IsRoot = False
            Next

            ' With no OU parts the result is the domain DN alone, with no trailing comma.
            If DestDomain <> "" Then
                DestDomain &= ","
            End If
            XIAParameters.CompletePathDN = DestDomain & XIAParameters.DomainDN

            ' Checked first so that a missing container gives a clear message rather than failing
            ' when SchemaClassName binds below.
            If Not DirectoryEntry.Exists("LDAP://" & XIAParameters.CompletePathDN) Then
                Throw New ApplicationException("The target LDAP path """ & LDAPPath & """ with the DN of LDAP://" & XIAParameters.CompletePathDN & " does not exist.")
            End If

            Dim DestinationEntry As New DirectoryEntry("LDAP://" & XIAParameters.CompletePathDN)
            If ValidateSchemaClass AndAlso _
                (DestinationEntry.SchemaClassName <> "domainDNS" _
                And DestinationEntry.SchemaClassName <> "organizationalUnit") Then

                Throw New ApplicationException("The specified target LDAP path """ & LDAPPath & """ must either be the root of a Domain or" & _
                    " an Organisational Unit, the specified LDAP Path is an object of type: '" & DestinationEntry.SchemaClassName & "'")

            End If

            XIAParameters.DestinationEntry = DestinationEntry
            Return XIAParameters

        Catch ex As Exception

            ' Every failure, including the messages above, comes out with this prefix.
            Throw New ApplicationException("Could not parse the LDAP Path - " & ex.Message)

        End Try

    End Function

    ''' <summary>
    ''' Take an SAM String and return the correct AD User's AD Entry
    ''' </summary>
    ''' <param name="AccountName">Domain\UserName</param>
    ''' <returns>DirectoryEntry or nothing</returns>
    Public Shared Function LocateUserAccount(ByVal AccountName As String) As DirectoryEntry

        ' The domain is the text before the first backslash. The user is the text after it, up to
        ' any second backslash.
        If Not AccountName.Contains("\") Then Throw New Exception("The Account Name """ & AccountName & """ was not in the correct DomainName\UserName format")

        Dim DomainToSearch As String = AccountName.Split(CChar("\"))(0)
        Dim UserName As String = AccountName.Split(CChar("\"))(1)

        Using Searcher As New DirectorySearcher("LDAP://" & DomainToSearch)
            ' The user name is escaped so that characters such as * or ( match literally instead of
            ' widening the filter.
            Searcher.Filter = "(&(objectCategory=person)(objectClass=user)(sAMAccountName=" & EscapeLDAPFilterValue(UserName) & "))"
            Using oResults As SearchResultCollection = Searcher.FindAll()

                If oResults.Count = 0 Then
                    Throw New ApplicationException("The specified User Name """ & AccountName & """ could not be found within the Domain """ & DomainToSearch & """")
                End If

                ' When several accounts match, the first one returned is used.
                Return oResults(0).GetDirectoryEntry
            End Using
        End Using

    End Function

    ''' <summary>
    ''' Escape the characters that have a special meaning within an LDAP search filter value
    ''' </summary>
    ''' <param name="Value">The value to place within the filter</param>
    ''' <returns>The escaped value</returns>
    Friend Shared Function EscapeLDAPFilterValue(ByVal Value As String) As String
        ' The backslash is replaced first so that the backslashes added by the later replacements
        ' are not escaped again. For example, "a*b" becomes "a\2ab".
        Return Value.Replace("\", "\5c").Replace("*", "\2a").Replace("(", "\28").Replace(")", "\29").Replace(ChrW(0), "\00")
    End Function

    Public Shared Function EscapeDnValue(ByVal Value As String) As String
        ' escape the characters that have a special meaning in a distinguished name
        If Value Is Nothing Then Return ""
        Dim oBuilder As New System.Text.StringBuilder()
        For i As Integer = 0 To Value.Length - 1
            Dim c As Char = Value(i)
            Select Case c
                Case ","c, "+"c, """"c, "\"c, "<"c, ">"c, ";"c, "="c
                    oBuilder.Append("\"c).Append(c)
                Case "#"c
                    If i = 0 Then oBuilder.Append("\"c)
                    oBuilder.Append(c)
                Case " "c
                    If i = 0 OrElse i = Value.Length - 1 Then oBuilder.Append("\"c)
                    oBuilder.Append(c)
                Case Else
                    oBuilder.Append(c)
            End Select
        Next
        Return oBuilder.ToString()
    End Function

    ''' <summary>
    ''' Return all the possible options within the Active Directory Search Fields
    ''' </summary>
    ''' <param name="oVariable">This is the Existing Automation Variable</param>
    ''' <returns>A Generic List of String</returns>
    Public Shared Function SearchActiveDirectory(ByVal oVariable As AutomationVariable) As List(Of String)

        Dim oResults As New List(Of String)

        Dim SearchRoot As String = oVariable.ADSearchRoot
        ' The computer root is the domain this server is joined to. Otherwise the configured root
        ' must resolve to a domain or an OU.
        If oVariable.ADUseComputerRoot Then
            SearchRoot = "LDAP://" & Domain.GetComputerDomain().Name
        Else
            SearchRoot = "LDAP://" & ConvertLDAPPath(oVariable.ADSearchRoot).CompletePathDN
        End If

        Dim LDAPSearchFilter As String = oVariable.ADSearchFilter
        Dim LDAPSearchProperty As String = oVariable.ADSearchProperty

        Select Case oVariable.ADSearchType
            ' Custom keeps the configured filter and property as entered.
            Case ADSearchType.CustomSearch
                ' Do nothing as custom

            Case ADSearchType.DisabledAccounts
                LDAPSearchProperty = "samAccountName"
                ' 1.2.840.113556.1.4.803 is the LDAP bitwise-AND matching rule, and bit 2 of
                ' userAccountControl marks a disabled account. Enabled negates the same test.
                LDAPSearchFilter = "(&(objectCategory=person)(objectClass=user)(userAccountControl:1.2.840.113556.1.4.803:=2))"

            Case ADSearchType.EnabledAccounts
                LDAPSearchProperty = "samAccountName"
                LDAPSearchFilter = "(&(objectCategory=person)(objectClass=user)(!userAccountControl:1.2.840.113556.1.4.803:=2))"

            Case ADSearchType.UsersPasswordDoesntExpire
                LDAPSearchProperty = "samAccountName"
                LDAPSearchFilter = "(&(objectCategory=person)(objectClass=user)(userAccountControl:1.2.840.113556.1.4.803:=65536))"

        End Select

        Using Searcher As New DirectorySearcher()
            Searcher.CacheResults = False
            Searcher.SearchRoot = New DirectoryEntry(SearchRoot)
            ' Only the one property is requested, since it is the only value read from each result.
            Searcher.PropertiesToLoad.Clear()

            Searcher.PropertiesToLoad.Add(LDAPSearchProperty)
            Searcher.Filter = LDAPSearchFilter

            If oVariable.ADSearchSubtree = True Then
                Searcher.SearchScope = SearchScope.Subtree
            Else
                ' OneLevel returns direct children of the root only, not the root itself.
                Searcher.SearchScope = SearchScope.OneLevel
            End If

            Using oSearchResults As SearchResultCollection = Searcher.FindAll
                For Each oSearchResult As SearchResult In oSearchResults
                    oResults.Add(CStr(oSearchResult.GetDirectoryEntry.Properties(LDAPSearchProperty).Value))
                Next
            End Using
        End Using

        ' Sort the list by Alphabetic Order 
        oResults.Sort()

        ' The list is sorted with the default string comparer before it is returned.
        Return oResults

    End Function

End Class
