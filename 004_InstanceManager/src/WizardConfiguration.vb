''' <summary>
''' Plain public-field settings holder; strings start empty except WebSiteID, which stays Nothing
''' until assigned, and RegisterSPN starts True while UseExistingAppPool starts False.
''' </summary>
Public Class WizardConfiguration
    Public WebSiteID As String
    Public WebSiteName As String = ""
    Public LicenceFile As String = ""
    Public InstanceName As String = ""
    Public Path As String = ""
    Public UseExistingAppPool As Boolean = False
    Public RegisterSPN As Boolean = True
    Public UserName As String = ""
    Public DomainName As String = ""
    Public Password As String = ""
    Public ExistingAppPool As String = ""
End Class
