Public Enum AuditType
    Success
    Failure
    Warning
    Information
End Enum

''' <summary>
''' None comes first, so an unassigned value equals None.
''' </summary>
Public Enum CoverageType
    None
    Any
    MachineName
    DomainName
End Enum

Public Enum LicenseType
    Trial
    Full
End Enum

Public Enum ProductLine
    None
    XIAAutomation
    XIALinks
    XIAConfiguration
End Enum
