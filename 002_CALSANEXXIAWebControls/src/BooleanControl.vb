' Renders a yes/no choice as a titled panel holding a True and a False radio button, with an
' optional help popup. Value reads the checked state of the True button and writes both buttons,
' and Text converts that value to and from a string. The title is kept in the panel's
' GroupingText, and HelpText is kept on the help popup. CreateChildControls checks HelpText only
' when it builds the child tree, so help set after that point adds no popup.
Imports System.Web
Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports System.ComponentModel

<DefaultProperty("Text"), _
    ToolboxData("<{0}:BooleanControl runat=server></{0}:BooleanControl>")> _
Public Class BooleanControl
    Inherits XIAControl


Public Sub New()
        ' Field initializers have already created the buttons, so checking True here makes Value
        ' default to True.
        oTrue.Checked = True
    End Sub

Public Sub New(ByVal Title As String, ByVal Width As Integer)
        oTrue.Checked = True
        Me.Title = Title
        Me.Width = Width
End Sub


    Private oTrue As New RadioButton()
    Private oFalse As New RadioButton()
    Private oPanel As New Panel()
    Private oHelpPopup As New HelpPopup()

    <Category("Appearance"), DefaultValue(""), Localizable(True), Bindable(True)> _
    Public Property Value() As Boolean
        Get
            ' Only oTrue is read, so Value is False whenever oTrue is not checked, even if neither
            ' button is.
            If oTrue.Checked Then
                Return True
            Else
                Return False
            End If
        End Get
        Set(ByVal Value As Boolean)
            oTrue.Checked = Value
            ' Both buttons are set so their server-side state never shows two checked buttons.
            oFalse.Checked = Not Value
        End Set
    End Property

Public Overrides Property Text() As String
    Get
        Return Me.Value.ToString()
    End Get
    Set(ByVal Value As String)
        ' CBool accepts "True", "false" or numeric strings such as "0"; any other string throws
        ' InvalidCastException.
        Me.Value = CBool(Value)
    End Set
End Property

<Description("Determines the title to display for the control"), Localizable(True), Category("Appearance"), Bindable(True)> _
Public Property Title() As String
        Get
            ' Removes the "&nbsp;" that the setter appends. Any "&nbsp;" inside the title
            ' itself is removed as well.
            Return oPanel.GroupingText.Replace("&nbsp;", "")
        End Get
        Set(ByVal Value As String)
            ' A title of "Active" is stored as "Active&nbsp;".
            oPanel.GroupingText = Value & "&nbsp;"
        End Set
    End Property


<Description("Determines the title to display for the control"), Localizable(True), Category("Appearance"), Bindable(True)> _
Public Property HelpText() As String
    Get
        Return oHelpPopup.HelpMessage
    End Get
    Set(ByVal Value As String)
        oHelpPopup.HelpMessage = Value
    End Set
End Property

Protected Overrides Sub CreateChildControls()
    Me.Style.Item("Display") = "block"
    oPanel.ID = "Wrapper"
    oPanel.Width = New Unit(100, UnitType.Percentage)
    Me.Controls.Add(oPanel)
        oPanel.Controls.Add(New LiteralControl("<div style=""padding: 10px;"">"))


    ' If HelpMessage is empty at this point, no popup is added.
    If oHelpPopup.HelpMessage <> "" Then
        oHelpPopup.ID = "HelpText"
        oPanel.Controls.Add(oHelpPopup)
    End If


    oTrue.ID = "boolTrue"
    oTrue.Text = "True"
    ' The shared GroupName lets the browser keep only one button selected.
    oTrue.GroupName = "bool"
    oTrue.Style.Add("padding", "15px;")
    oPanel.Controls.Add(oTrue)

    oFalse.ID = "boolFalse"
    oFalse.Text = "False"
    oFalse.GroupName = "bool"
    oFalse.Style.Add("padding", "15px;")
    oPanel.Controls.Add(oFalse)

        oPanel.Controls.Add(New LiteralControl("</div>"))
    End Sub


End Class
