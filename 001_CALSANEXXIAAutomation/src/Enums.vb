''' <summary>
''' Shared enumerations for options across the automation library; ADSearchType chooses the account
''' search for an AutomationVariable.
''' </summary>
<Serializable()> _
Public Enum AccessType

    Allow
    Deny

End Enum

Public Enum DirectoryMoveTaskAction
    
    CopyDirectory
    MoveDirectory

End Enum

Public Enum ExchangeVersion
    
    Exchange2000
    Exchange2003
    Exchange2007
    Exchange2010

End Enum

Public Enum FailureAction

    ''' <summary>
    ''' Bracketed because Continue is a Visual Basic keyword.
    ''' </summary>
    [Continue]
    Abort

End Enum

Public Enum GroupScope

    DomainLocalGroup
    GlobalGroup
    UniversalGroup

End Enum

Public Enum ReorderDirection
    Up
    Down
End Enum

Public Enum ShareDirectoryAction
    
    DoNotShare
    DeleteShare
    CreateShare

End Enum

Public Enum ADSearchType
    EnabledAccounts
    DisabledAccounts
    UsersPasswordDoesntExpire
    CustomSearch
End Enum
