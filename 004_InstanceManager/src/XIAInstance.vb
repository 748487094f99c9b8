''' <summary>
''' Plain record whose four fields start as empty strings; the two-argument constructor sets only
''' WebSiteID and InstanceName, leaving DomainName and UserName empty.
''' </summary>
Public Class XIAInstance
    Public WebSiteID As String = ""
    Public InstanceName As String = ""
    Public DomainName As String = ""
    Public UserName As String = ""

    Public Sub New()
    End Sub

    Public Sub New(ByVal WebSiteID As String, ByVal InstanceName As String)
        Me.WebSiteID = WebSiteID
        Me.InstanceName = InstanceName
    End Sub

End Class
