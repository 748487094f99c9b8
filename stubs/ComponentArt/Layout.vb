' Stand-in for ComponentArt.Web.UI: Splitter (as a plain table of panes), Dialog (a hidden box that
' script shows and closes) and CallBack (an AJAX post that runs the server's Callback event and
' runs the script of its answer).
Imports System.Collections.Generic
Imports System.IO
Imports System.Web
Imports System.Web.UI

#Region "Splitter"
Public Enum SplitterOrientation
    Horizontal
    Vertical
End Enum

Public Class SplitterLayout
    Inherits Control

    Public Property Panes As SplitterPaneGroup
End Class

Public Class SplitterLayoutCollection
    Inherits List(Of SplitterLayout)
End Class

Public Class SplitterPaneGroup
    Inherits Control

    Private ReadOnly _Panes As New SplitterPaneCollection

    Public Property Orientation As SplitterOrientation
    Public Property SplitterBarCollapseImageUrl As String = ""
    Public Property SplitterBarCollapseHoverImageUrl As String = ""
    Public Property SplitterBarExpandImageUrl As String = ""
    Public Property SplitterBarExpandHoverImageUrl As String = ""
    Public Property SplitterBarCssClass As String = ""
    Public Property SplitterBarCollapsedCssClass As String = ""
    Public Property SplitterBarActiveCssClass As String = ""
    Public Property SplitterBarCollapseImageWidth As Integer
    Public Property SplitterBarCollapseImageHeight As Integer
    Public Property SplitterBarWidth As Integer

    Public ReadOnly Property Panes As SplitterPaneCollection
        Get
            Return _Panes
        End Get
    End Property
End Class

Public Class SplitterPane
    Inherits AttributeControl

    Public Property PaneContentId As String = ""
    Public Property CssClass As String = ""
    Public Property Width As System.Web.UI.WebControls.Unit
    Public Property MinWidth As Integer
    Public Property MinHeight As Integer
    Public Property AllowScrolling As Boolean
    Public Property Panes As SplitterPaneGroup
End Class

Public Class SplitterPaneCollection
    Inherits List(Of SplitterPane)
End Class

''' <summary>The content that a pane names by PaneContentId</summary>
Public Class SplitterPaneContent
    Inherits AttributeControl

    Protected Overrides Sub Render(ByVal writer As HtmlTextWriter)
        writer.Write("<div id=""{0}""", ClientID)
        For Each Pair As KeyValuePair(Of String, String) In AttributeValues
            writer.Write(" {0}=""{1}""", Pair.Key, HttpUtility.HtmlAttributeEncode(Pair.Value))
        Next
        writer.Write(">")
        MyBase.Render(writer)
        writer.Write("</div>")
    End Sub
End Class

Public Class SplitterPaneContentCollection
    Inherits OwnedControlCollection(Of SplitterPaneContent)

    Friend Sub New(ByVal Owner As Control)
        MyBase.New(Owner)
    End Sub
End Class

''' <summary>Lays out panes from its first layout: a horizontal group as table cells, a vertical one as rows</summary>
Public Class Splitter
    Inherits WebControl

    Private ReadOnly _Layouts As New SplitterLayoutCollection
    Private ReadOnly _Content As SplitterPaneContentCollection

    Public Property FillHeight As Boolean
    Public Property FillWidth As Boolean
    Public Property ImagesBaseUrl As String = ""

    Public Sub New()
        _Content = New SplitterPaneContentCollection(Me)
    End Sub

    Public ReadOnly Property Layouts As SplitterLayoutCollection
        Get
            Return _Layouts
        End Get
    End Property

    Public ReadOnly Property Content As SplitterPaneContentCollection
        Get
            Return _Content
        End Get
    End Property

    Protected Overrides Sub Render(ByVal writer As HtmlTextWriter)
        If _Layouts.Count = 0 OrElse _Layouts(0).Panes Is Nothing Then Return
        writer.Write("<div id=""{0}"" style=""width: {1};"">", ClientID, If(FillWidth, "100%", "auto"))
        RenderGroup(writer, _Layouts(0).Panes)
        writer.Write("</div>")
    End Sub

    Private Sub RenderGroup(ByVal writer As HtmlTextWriter, ByVal Group As SplitterPaneGroup)
        writer.Write("<table cellspacing=""0"" cellpadding=""0"" style=""width: 100%; border-collapse: collapse;"">")
        If Group.Orientation = SplitterOrientation.Horizontal Then writer.Write("<tr>")
        For Index As Integer = 0 To Group.Panes.Count - 1
            If Index > 0 Then
                Dim Bar As String = String.Format("<td class=""{0}"" style=""{1}: {2}px;""></td>", Group.SplitterBarCssClass,
                                                  If(Group.Orientation = SplitterOrientation.Horizontal, "width", "height"), Group.SplitterBarWidth)
                writer.Write(If(Group.Orientation = SplitterOrientation.Horizontal, Bar, "<tr>" & Bar & "</tr>"))
            End If
            Dim Pane As SplitterPane = Group.Panes(Index)
            If Group.Orientation = SplitterOrientation.Vertical Then writer.Write("<tr>")
            writer.Write("<td class=""{0}"" style=""vertical-align: top;{1}"">", Pane.CssClass, If(Pane.Width.IsEmpty, "", " width: " & Pane.Width.ToString() & ";"))
            If Pane.Panes IsNot Nothing Then
                RenderGroup(writer, Pane.Panes)
            ElseIf Pane.PaneContentId <> "" Then
                writer.Write("<div style=""{0}"">", If(Pane.AllowScrolling, "overflow: auto;", ""))
                For Each Content As SplitterPaneContent In _Content
                    If Content.ID = Pane.PaneContentId Then Content.RenderControl(writer)
                Next
                writer.Write("</div>")
            End If
            writer.Write("</td>")
            If Group.Orientation = SplitterOrientation.Vertical Then writer.Write("</tr>")
        Next
        If Group.Orientation = SplitterOrientation.Horizontal Then writer.Write("</tr>")
        writer.Write("</table>")
    End Sub
End Class
#End Region

#Region "Dialog"
Public Enum DialogAlignType
    MiddleCentre
End Enum

Public Class DialogClientEvents
End Class

''' <summary>Markup that the browser fills in: ## Parent.Value ## stands for the dialog's Value</summary>
Public Class ClientTemplate
    Inherits Control
End Class

Public Class ClientTemplateCollection
    Inherits List(Of ClientTemplate)
End Class

''' <summary>A hidden box over a mask; script gets an object named after the ID with show(), close() and Value</summary>
Public Class Dialog
    Inherits WebControl

    Private ReadOnly _ClientTemplates As New ClientTemplateCollection
    Private ReadOnly _ClientEvents As New DialogClientEvents

    Public Property ModalMaskImage As String = ""
    Public Property ContentClientTemplateId As String = ""
    Public Property HeaderCssClass As String = ""
    Public Property Modal As Boolean
    Public Property RenderOverWindowedObjects As Boolean
    Public Property Alignment As DialogAlignType

    Public ReadOnly Property ClientTemplates As ClientTemplateCollection
        Get
            Return _ClientTemplates
        End Get
    End Property

    Public ReadOnly Property ClientEvents As DialogClientEvents
        Get
            Return _ClientEvents
        End Get
    End Property

    Protected Overrides Sub Render(ByVal writer As HtmlTextWriter)
        Dim Template As New StringWriter
        For Each Item As ClientTemplate In _ClientTemplates
            If Item.ID = ContentClientTemplateId Then Item.RenderControl(New HtmlTextWriter(Template))
        Next
        Dim Mask As String = If(ModalMaskImage = "", "", "background-image: url(" & ResolveUrl(ModalMaskImage) & ");")
        writer.Write("<div id=""{0}_mask"" style=""display: none; position: fixed; left: 0; top: 0; width: 100%; height: 100%; z-index: 900; {1}""></div>", ClientID, Mask)
        writer.Write("<div id=""{0}"" class=""{1}"" style=""display: none; position: fixed; left: 50%; top: 40%; transform: translate(-50%, -50%); z-index: 901; background: #FFFFFF; border: solid 1px #666666; padding: 10px;{2}""></div>",
                     ClientID, CssClass, If(Width.IsEmpty, " min-width: 300px;", " width: " & Width.ToString() & ";"))
        writer.Write("<script type=""text/javascript"">var {0} = {{ Value: '', Template: '{1}', Id: '{2}'," &
                     " show: function() {{ var box = document.getElementById(this.Id); box.innerHTML = this.Template.split('## Parent.Value ##').join(this.Value);" &
                     " box.style.display = 'block'; {3} }}," &
                     " close: function() {{ document.getElementById(this.Id).style.display = 'none'; document.getElementById(this.Id + '_mask').style.display = 'none'; }} }};</script>",
                     ID, HttpUtility.JavaScriptStringEncode(Template.ToString()), ClientID, If(Modal, "document.getElementById(this.Id + '_mask').style.display = 'block';", ""))
    End Sub
End Class
#End Region

#Region "CallBack"
Public Class CallBackClientEvents
    Public Property CallbackError As ClientEvent
End Class

Public Class CallBackEventArgs
    Inherits EventArgs

    Public Property Output As HtmlTextWriter
End Class

Public Delegate Sub CallBackEventHandler(ByVal sender As Object, ByVal e As CallBackEventArgs)

''' <summary>Script object named after the ID whose callback() posts the form; the server answers
''' with the output of the Callback event alone, which goes into this control's element</summary>
Public Class CallBack
    Inherits WebControl

    Private Const Marker As String = "ComponentArtCallBack"
    Private ReadOnly _ClientEvents As New CallBackClientEvents

    Public Property PostState As Boolean
    Public Property CacheContent As Boolean

    Public Event Callback As CallBackEventHandler

    Public ReadOnly Property ClientEvents As CallBackClientEvents
        Get
            Return _ClientEvents
        End Get
    End Property

    Protected Overrides Sub OnLoad(ByVal e As EventArgs)
        MyBase.OnLoad(e)
        If Page.Request.Form(Marker) <> UniqueID Then Return
        Dim Response As HttpResponse = Page.Response
        Response.Clear()
        Response.ContentType = "text/html"
        Using Output As New HtmlTextWriter(Response.Output)
            RaiseEvent Callback(Me, New CallBackEventArgs With {.Output = Output})
            Output.Flush()
        End Using
        Response.End()
    End Sub

    Protected Overrides Sub Render(ByVal writer As HtmlTextWriter)
        Dim OnError As String = If(_ClientEvents.CallbackError Is Nothing, "", _ClientEvents.CallbackError.EventHandler)
        writer.Write("<div id=""{0}""></div>", ClientID)
        writer.Write("<script type=""text/javascript"">var {0} = {{ callback: function() {{" &
                     " var form = document.forms[0]; var data = {1} ? new FormData(form) : new FormData();" &
                     " data.set('__EVENTTARGET', ''); data.set('__EVENTARGUMENT', ''); data.set('{2}', '{3}');" &
                     " var request = new XMLHttpRequest(); request.open('POST', form.action || window.location.href);" &
                     " request.onload = function() {{ if (request.status != 200) {{ {4} return; }} var box = document.getElementById('{5}'); box.innerHTML = request.responseText;" &
                     " var scripts = box.getElementsByTagName('script'); for (var i = 0; i < scripts.length; i++) eval(scripts[i].text); }};" &
                     " request.onerror = function() {{ {4} }}; request.send(data); }} }};</script>",
                     ID, If(PostState, "true", "false"), Marker, UniqueID,
                     If(OnError = "", "", "if (typeof " & OnError & " == 'function') " & OnError & "(" & ID & ", null);"), ClientID)
    End Sub
End Class
#End Region
