Imports System.IO

''' <summary>
''' The XIA server (005) served as the README serves it (the server tests' RunningServer), once for
''' all the tests; each use puts the given automation configuration on it.
''' </summary>
Friend Class XiaServerSite
    Implements IDisposable

    Private Shared oServer As RunningServer
    Private ReadOnly dSeeded As DateTime

    Public Sub New(ByVal sConfigurationXML As String)
        If oServer Is Nothing Then oServer = New RunningServer()
        ' The editor reads before it saves; the first read writes the server's default file
        oServer.XIACore.GET_XIAAutomationConfiguration()
        oServer.XIACore.SET_XIAAutomationConfiguration(sConfigurationXML)
        dSeeded = File.GetLastWriteTimeUtc(ConfigurationFile)
        Threading.Thread.Sleep(20)
    End Sub

    ''' <summary>Stops the server, if a test started it</summary>
    Public Shared Sub [Stop]()
        If oServer IsNot Nothing Then oServer.Dispose()
        oServer = Nothing
    End Sub

    Private Shared ReadOnly Property ConfigurationFile As String
        Get
            Return Path.Combine(oServer.SitePath, "app_data", "automation.config")
        End Get
    End Property

    ''' <summary>The automation configuration the server holds now</summary>
    Public ReadOnly Property ConfigurationXML As String
        Get
            Return oServer.XIACore.GET_XIAAutomationConfiguration()
        End Get
    End Property

    ''' <summary>Whether the client saved a configuration to the server since this use began</summary>
    Public ReadOnly Property Saved As Boolean
        Get
            Return File.GetLastWriteTimeUtc(ConfigurationFile) <> dSeeded
        End Get
    End Property

    ''' <summary>Points the client's xiacore proxy at this server, as frmLogin does</summary>
    Public Sub Connect()
        modMaster.XIACore = oServer.XIACore
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        modMaster.XIACore = Nothing
    End Sub
End Class

''' <summary>Stops the served site once the tests of the class are done</summary>
Public Class XiaServerStop
    Implements IDisposable
    Public Sub Dispose() Implements IDisposable.Dispose
        XiaServerSite.Stop()
    End Sub
End Class
