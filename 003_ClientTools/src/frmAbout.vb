' Shows an about dialog listing client and automation library versions, date/time, computer,
' operating system and user as name/value rows. Load sets the wait cursor, then the rows are added
' when tmrGetInformation ticks, and that tick stops the timer and restores the cursor.
Imports CALSANEX.XIA.Automation
Imports System.Threading

Public Class frmAbout

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    Private Sub AddItem(ByVal Item As String, ByVal Value As String)
        ' Item fills the first column and Value the second, as a subitem.
        Dim oItem As ListViewItem = lstvDetails.Items.Add(Item)
        oItem.SubItems.Add(Value)
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        Me.Dispose()
    End Sub

    Private Sub tmrGetInformation_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrGetInformation.Tick

        ' Stopped first so the rows are added only once.
        tmrGetInformation.Enabled = False

        AddItem("Client Version", modMaster.VersionID)
        AddItem("Calsanex.XIA.Automation.dll", AutomationConfiguration.Version)
        AddItem("Client System Date/Time", Date.Now.ToString)
        AddItem("Computer", System.Environment.MachineName)
        AddItem("Operating System", My.Computer.Info.OSFullName)
        AddItem("User Name", Thread.CurrentPrincipal.Identity.Name)

        Me.Cursor = Cursors.Default
    End Sub

    Private Sub frmAbout_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Cursor = Cursors.WaitCursor
    End Sub
End Class
