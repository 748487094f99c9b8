Imports System.Web
Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports System.ComponentModel


<DefaultProperty("Text"), _
    ToolboxData("<{0}:HelpPopup runat=server></{0}:HelpPopup>")> _
Public Class HelpPopup
    Inherits WebControls.CompositeControl

    Private oHelpImage As New Image()


    Public Sub New()
    End Sub

    Public Sub New(ByVal HelpMessage As String)
        _HelpMessage = HelpMessage
    End Sub

    Private _HelpMessage As String = ""
    <Bindable(True)> _
    <Category("Appearance")> _
    <Localizable(True)> _
    <DefaultValue("")> _
    Public Property HelpMessage() As String
        Get
            Return _HelpMessage
        End Get
        Set(ByVal value As String)
            _HelpMessage = value
        End Set
    End Property

    Protected Overrides Sub CreateChildControls()
        ' Encode HTML first so the "<br />" tags added below are not escaped themselves. This
        ' overwrites HelpMessage with its encoded form.
        HelpMessage = HttpContext.Current.Server.HtmlEncode(HelpMessage)
        HelpMessage = JavaScriptEncode(HelpMessage)
        ' Line breaks become HTML breaks only after both encodings, so the tags stay literal
        ' markup.
        HelpMessage = Replace(HelpMessage, vbCrLf, "<br />")
        ' The message sits inside a single-quoted JavaScript argument, so it must already be
        ' escaped at this point.
        Dim onclick As String = "ShowHelp('" & HelpMessage & "');"
        oHelpImage.Attributes.Add("onclick", onclick)
        oHelpImage.Attributes("align") = "absMiddle"
        oHelpImage.ImageUrl = "~/images/common/help.gif"
        oHelpImage.CssClass = "helpimage"
        oHelpImage.AlternateText = "Click for more help"
        oHelpImage.ImageAlign = ImageAlign.AbsMiddle


        Me.Controls.Add(oHelpImage)
    End Sub

    ''' <summary>
    ''' Puts a backslash before each backslash and single quote so the text cannot end the
    ''' quoted string early. For example, a\b becomes a\\b.
    ''' </summary>
    Function JavaScriptEncode(ByVal StingToEncode As String) As String
        'Provides javascript string encoding similar to html encoding.
        'Allows for injection of special characters and word wrapping the java script alert message box.
        'This function is necessary because the javascript alert message box may wrap at unexpected places.
        'Without encoding the javascript to allow text wrapping, some words can become split in an unnatural pattern
        'making it difficult to read the message. When special characters are passed in the above mentioned split
        'text as a literal it can have potential unintended consiquences in the execution of the javascript.

        Dim oStringBulder As New System.Text.StringBuilder()
        Dim c As Char
        For Each c In StingToEncode.ToCharArray
            Select Case c.ToString
                ' Only these two characters are escaped. Every other character is copied
                ' unchanged.
                Case "\", "'"
                    oStringBulder.Append("\")
            End Select
            oStringBulder.Append(c.ToString)
        Next
        Return oStringBulder.ToString
    End Function
End Class
