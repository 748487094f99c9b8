' Fills the about page with a server information table on each load. Page_Load gets the
' information object and the admin check from XIACore. It adds a header row, five fixed rows and
' one row per installed library, then puts the table into panelXIATable, which the page's control
' tree has already created.
Imports System.Web.Profile
Imports CALSANEX.XIA.Web.Controls

Public Class about
    Inherits System.Web.UI.Page
    Implements System.Web.SessionState.IRequiresSessionState

    ''' <summary>
    ''' These fields are set by the page's control-tree builder, not here, and stay Nothing until
    ''' that builder runs.
    ''' </summary>
    Protected WithEvents XIAHeader As Global.ASP.controls_header_header_ascx

    Protected WithEvents panelXIATable As Global.System.Web.UI.WebControls.Panel

    Protected WithEvents frmMaster As Global.System.Web.UI.HtmlControls.HtmlForm

    Private XIACore As New XIACore

    Protected Shadows ReadOnly Property Profile() As DefaultProfile
        Get
            Return CType(Context.Profile, DefaultProfile)
        End Get
    End Property

    Protected Shadows ReadOnly Property ApplicationInstance() As ASP.global_asax
        Get
            Return CType(Context.ApplicationInstance, ASP.global_asax)
        End Get
    End Property

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Dim oXIAServerInformation As XIAServerInformation = XIACore.GET_XIAServerInformation

        Dim oXIATable As New XIATable
        oXIATable.CssClass = "xiatable"

        oXIATable.AddRow(New String() {"Item", "Value"}, True)

        oXIATable.AddRow(New String() {"Server Name", oXIAServerInformation.ServerName})
        oXIATable.AddRow(New String() {"Connected User", oXIAServerInformation.ConnectedUser})
        oXIATable.AddRow(New String() {"XIA Admin", XIACore.GET_ISXIAAdmin})
        oXIATable.AddRow(New String() {"Minium Client", oXIAServerInformation.MinimumClientVersion})
        oXIATable.AddRow(New String() {"Server Version", oXIAServerInformation.XIAServerVersion})

        For Each oDLLInformation As DLLInformation In oXIAServerInformation.InstalledDLLs
            oXIATable.AddRow(New String() {oDLLInformation.DLLName, oDLLInformation.DLLVersion})
        Next

        Me.panelXIATable.Controls.Add(oXIATable)

    End Sub


End Class
