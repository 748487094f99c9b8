' Stand-in for the ADSI COM interop (activeds.tlb): interface declarations only, with the members
' 004 (InstanceConfig_Finish.AddToIISGroup) and 005 (GroupCreateAgent) call. Nothing implements
' them here: there is no COM, and Mono's DirectoryEntry.NativeObject throws.
Namespace Global.ActiveDs

    Public Enum ADS_GROUP_TYPE_ENUM As Integer
        ADS_GROUP_TYPE_GLOBAL_GROUP = &H2
        ADS_GROUP_TYPE_DOMAIN_LOCAL_GROUP = &H4
        ADS_GROUP_TYPE_UNIVERSAL_GROUP = &H8
        ADS_GROUP_TYPE_SECURITY_ENABLED = &H80000000
    End Enum

    Public Interface IADs
        ReadOnly Property Name As String
        ReadOnly Property ADsPath As String
        ReadOnly Property Parent As String
    End Interface

    Public Interface IADsMembers
        Inherits IEnumerable
    End Interface

    Public Interface IADsGroup
        Inherits IADs
        Function Members() As IADsMembers
        Function IsMember(ByVal bstrMember As String) As Boolean
        Sub Add(ByVal bstrNewItem As String)
        Sub Remove(ByVal bstrItemToBeRemoved As String)
    End Interface

    Public Interface IADsUser
        Inherits IADs
    End Interface

End Namespace
