' Stand-in for ComponentArt.Web.UI: Menu, NavBar, TabStrip and MultiPage, rendered as plain HTML.
' Items that post back raise the control's ItemSelected event on the server.
Imports System.Collections.Generic
Imports System.Web
Imports System.Web.UI

#Region "Menu"
Public Class MenuItem
    Inherits NavigationNode

    Private ReadOnly _Items As New MenuItemCollection

    Public ReadOnly Property Items As MenuItemCollection
        Get
            Return _Items
        End Get
    End Property

    Friend Overrides ReadOnly Property ChildNodes As IEnumerable(Of NavigationNode)
        Get
            Return _Items
        End Get
    End Property
End Class

Public Class MenuItemCollection
    Inherits List(Of MenuItem)
End Class

Public Class MenuItemEventArgs
    Inherits EventArgs

    Public Property Item As MenuItem
End Class

Public Delegate Sub MenuItemEventHandler(ByVal sender As Object, ByVal e As MenuItemEventArgs)

''' <summary>A drop-down menu: a row of top items, each opening its group of items on click</summary>
Public Class Menu
    Inherits BaseMenu
    Implements IPostBackEventHandler

    Private ReadOnly _Items As New MenuItemCollection

    Public Property Orientation As GroupOrientation
    Public Property DefaultGroupCssClass As String = ""
    Public Property DefaultGroupItemSpacing As System.Web.UI.WebControls.Unit
    Public Property ExpandDelay As Integer
    Public Property CollapseDelay As Integer
    Public Property ExpandOnClick As Boolean

    Public Event ItemSelected As MenuItemEventHandler

    Public ReadOnly Property Items As MenuItemCollection
        Get
            Return _Items
        End Get
    End Property

    Public Sub RaisePostBackEvent(ByVal eventArgument As String) Implements IPostBackEventHandler.RaisePostBackEvent
        For Each Item As MenuItem In _Items
            Dim Found As NavigationNode = Item.FindNode(eventArgument)
            If Found IsNot Nothing Then
                RaiseEvent ItemSelected(Me, New MenuItemEventArgs With {.Item = CType(Found, MenuItem)})
                Return
            End If
        Next
    End Sub

    Protected Overrides Sub Render(ByVal writer As HtmlTextWriter)
        writer.Write("<table id=""{0}"" class=""{1}"" cellspacing=""0"" cellpadding=""0""><tr>", ClientID, CssClass)
        Dim Index As Integer = 0
        For Each Top As MenuItem In _Items
            If Not Top.Visible Then Continue For
            Dim GroupId As String = ClientID & "_group" & Index
            Index += 1
            writer.Write("<td style=""position: relative;""><div class=""{0}"" style=""cursor: pointer; padding: 2px 8px;"" onclick=""var g=document.getElementById('{1}'); g.style.display = g.style.display == 'none' ? 'block' : 'none';"">{2}</div>",
                         LookOf(Top, False).CssClass, GroupId, HttpUtility.HtmlEncode(Top.Text))
            writer.Write("<div id=""{0}"" class=""{1}"" style=""display: none; position: absolute; z-index: 100; background: #FFFFFF; border: solid 1px #999999; min-width: 180px;"">", GroupId, DefaultGroupCssClass)
            RenderItems(writer, Top.Items, GroupId)
            writer.Write("</div></td>")
        Next
        writer.Write("</tr></table>")
    End Sub

    ''' <summary>Renders a group's items; an item with items of its own opens them below it on click</summary>
    Private Sub RenderItems(ByVal writer As HtmlTextWriter, ByVal Items As MenuItemCollection, ByVal GroupId As String)
        Dim Index As Integer = 0
        For Each Item As MenuItem In Items
            Index += 1
            If Not Item.Visible Then Continue For
            If Item.LookId = "BreakItem" Then
                writer.Write("<div class=""MenuBreak""><hr /></div>")
                Continue For
            End If
            Dim SubGroupId As String = GroupId & "_" & Index
            Dim Command As String = Item.ClientSideCommand
            If Item.Items.Count > 0 Then Command &= "var g=document.getElementById('" & SubGroupId & "'); g.style.display = g.style.display == 'none' ? 'block' : 'none';"
            If Item.AutoPostBackOnSelect Then Command &= Page.ClientScript.GetPostBackClientHyperlink(Me, Item.ID, True).Substring("javascript:".Length)
            Dim Icon As String = IconOf(Item, LookOf(Item, False), False)
            writer.Write("<div id=""{0}"" class=""{1}"" style=""cursor: pointer; padding: 2px 6px; white-space: nowrap;"" onclick=""{2}"">{3}{4}{5}</div>",
                         If(Item.ID Is Nothing, SubGroupId, ClientID & "_" & Item.ID), LookOf(Item, False).CssClass, HttpUtility.HtmlAttributeEncode(Command),
                         If(Icon = "", "", "<img src=""" & Icon & """ alt="""" style=""vertical-align: middle; margin-right: 4px;"" />"), HttpUtility.HtmlEncode(Item.Text),
                         If(Item.Items.Count > 0, " &raquo;", ""))
            If Item.Items.Count > 0 Then
                writer.Write("<div id=""{0}"" class=""{1}"" style=""display: none; padding-left: 12px;"">", SubGroupId, DefaultGroupCssClass)
                RenderItems(writer, Item.Items, SubGroupId)
                writer.Write("</div>")
            End If
        Next
    End Sub
End Class
#End Region

#Region "NavBar"
Public Class NavBarItem
    Inherits NavigationNode

    Private ReadOnly _Items As New NavBarItemCollection

    Public ReadOnly Property Items As NavBarItemCollection
        Get
            Return _Items
        End Get
    End Property

    Friend Overrides ReadOnly Property ChildNodes As IEnumerable(Of NavigationNode)
        Get
            Return _Items
        End Get
    End Property
End Class

Public Class NavBarItemCollection
    Inherits List(Of NavBarItem)
End Class

Public Class NavBarItemEventArgs
    Inherits EventArgs

    Public Property Item As NavBarItem
End Class

Public Delegate Sub NavBarItemEventHandler(ByVal sender As Object, ByVal e As NavBarItemEventArgs)

Public Class NavBarClientEvents
    Public Property ItemSelect As ClientEvent
End Class

''' <summary>A server template that navbar items name by ServerTemplateId</summary>
Public Class NavigationCustomTemplate
    Inherits Control

    Public Property Template As ITemplate
End Class

Public Class NavigationCustomTemplateCollection
    Inherits List(Of NavigationCustomTemplate)
End Class

''' <summary>Holds one instance of a server template, with the item's attributes to bind</summary>
Public Class NavigationTemplateContainer
    Inherits Control
    Implements INamingContainer

    Private ReadOnly _Attributes As New System.Web.UI.AttributeCollection(New StateBag)

    Public ReadOnly Property Attributes As System.Web.UI.AttributeCollection
        Get
            Return _Attributes
        End Get
    End Property
End Class

''' <summary>A navigation bar: groups of items; a selected item posts back and raises ItemSelected</summary>
Public Class NavBar
    Inherits BaseMenu
    Implements IPostBackEventHandler, INamingContainer

    Private ReadOnly _Items As New NavBarItemCollection
    Private ReadOnly _ServerTemplates As New NavigationCustomTemplateCollection
    Private ReadOnly _ClientEvents As New NavBarClientEvents
    Private ReadOnly Containers As New Dictionary(Of NavBarItem, NavigationTemplateContainer)

    Public Property DefaultItemSpacing As Integer
    Public Property KeyboardEnabled As Boolean

    Public Event ItemSelected As NavBarItemEventHandler

    Public ReadOnly Property Items As NavBarItemCollection
        Get
            Return _Items
        End Get
    End Property

    Public ReadOnly Property ServerTemplates As NavigationCustomTemplateCollection
        Get
            Return _ServerTemplates
        End Get
    End Property

    Public ReadOnly Property ClientEvents As NavBarClientEvents
        Get
            Return _ClientEvents
        End Get
    End Property

    ''' <summary>The selected item, kept across postbacks</summary>
    Public Property SelectedItem As NavBarItem
        Get
            Dim Id As String = CStr(ViewState("SelectedItem"))
            If Id Is Nothing Then Return Nothing
            Return CType(FindItem(Id), NavBarItem)
        End Get
        Set(ByVal value As NavBarItem)
            ViewState("SelectedItem") = If(value Is Nothing, Nothing, value.ID)
        End Set
    End Property

    Private Function FindItem(ByVal Id As String) As NavigationNode
        For Each Item As NavBarItem In _Items
            Dim Found As NavigationNode = Item.FindNode(Id)
            If Found IsNot Nothing Then Return Found
        Next
        Return Nothing
    End Function

    Protected Overrides Sub CreateChildControls()
        Controls.Clear()
        Containers.Clear()
        For Each Top As NavBarItem In _Items
            AddContainers(Top)
        Next
    End Sub

    Private Sub AddContainers(ByVal Item As NavBarItem)
        If Item.ServerTemplateId <> "" Then
            For Each Template As NavigationCustomTemplate In _ServerTemplates
                If Template.ID = Item.ServerTemplateId AndAlso Template.Template IsNot Nothing Then
                    Dim Container As New NavigationTemplateContainer
                    For Each Pair As KeyValuePair(Of String, String) In Item.AttributeValues
                        Container.Attributes(Pair.Key) = Pair.Value
                    Next
                    Template.Template.InstantiateIn(Container)
                    Controls.Add(Container)
                    Container.DataBind()
                    Containers(Item) = Container
                End If
            Next
        End If
        For Each Child As NavBarItem In Item.Items
            AddContainers(Child)
        Next
    End Sub

    Public Sub RaisePostBackEvent(ByVal eventArgument As String) Implements IPostBackEventHandler.RaisePostBackEvent
        Dim Found As NavBarItem = CType(FindItem(eventArgument), NavBarItem)
        If Found Is Nothing OrElse Not Found.AutoPostBackOnSelect Then Return
        SelectedItem = Found
        RaiseEvent ItemSelected(Me, New NavBarItemEventArgs With {.Item = Found})
    End Sub

    Protected Overrides Sub Render(ByVal writer As HtmlTextWriter)
        EnsureChildControls()
        Dim Selected As NavBarItem = SelectedItem
        writer.Write("<div id=""{0}"" class=""{1}"">", ClientID, CssClass)
        For Each Top As NavBarItem In _Items
            If Not Top.Visible Then Continue For
            Dim Look As ItemLook = LookOf(Top, False)
            Dim Icon As String = IconOf(Top, Look, Top.Expanded)
            writer.Write("<div class=""{0}"">{1}{2}</div>", Look.CssClass,
                         If(Icon = "", "", "<img src=""" & Icon & """ alt="""" style=""vertical-align: middle;"" />"), HttpUtility.HtmlEncode(Top.Text))
            If Not Top.Expanded Then Continue For
            For Each Item As NavBarItem In Top.Items
                If Not Item.Visible Then Continue For
                Dim Command As String = ""
                If _ClientEvents.ItemSelect IsNot Nothing AndAlso _ClientEvents.ItemSelect.EventHandler <> "" Then Command = _ClientEvents.ItemSelect.EventHandler & "(this, null);"
                If Item.AutoPostBackOnSelect Then Command &= Page.ClientScript.GetPostBackClientHyperlink(Me, Item.ID, True).Substring("javascript:".Length)
                writer.Write("<div id=""{0}"" class=""{1}"" style=""margin-top: {2}px; cursor: pointer;"" onclick=""{3}"">", ClientID & "_" & Item.ID,
                             LookOf(Item, Item Is Selected OrElse (Selected IsNot Nothing AndAlso Item.ID = Selected.ID)).CssClass, DefaultItemSpacing, HttpUtility.HtmlAttributeEncode(Command))
                If Containers.ContainsKey(Item) Then
                    Containers(Item).RenderControl(writer)
                Else
                    writer.Write(HttpUtility.HtmlEncode(Item.Text))
                End If
                writer.Write("</div>")
            Next
        Next
        writer.Write("</div>")
    End Sub
End Class
#End Region

#Region "TabStrip and MultiPage"
Public Class TabStripTab
    Inherits NavigationNode

    Public Property DefaultSubGroupTabSpacing As System.Web.UI.WebControls.Unit
    Public Property SubGroupTabSpacing As System.Web.UI.WebControls.Unit
End Class

Public Class TabStripTabCollection
    Inherits List(Of TabStripTab)
End Class

''' <summary>A row of tabs; each shows the page view of the same place in the MultiPage named by MultiPageId</summary>
Public Class TabStrip
    Inherits BaseMenu

    Private ReadOnly _Tabs As New TabStripTabCollection

    Public Property DefaultGroupTabSpacing As System.Web.UI.WebControls.Unit
    Public Property TopGroupTabSpacing As System.Web.UI.WebControls.Unit
    Public Property ScrollDownLookId As String = ""
    Public Property ScrollLeftLookId As String = ""
    Public Property ScrollRightLookId As String = ""
    Public Property ScrollUpLookId As String = ""

    Public ReadOnly Property Tabs As TabStripTabCollection
        Get
            Return _Tabs
        End Get
    End Property

    Public Property SelectedTab As TabStripTab
        Get
            Dim Pages As MultiPage = MultiPageControl()
            Dim Index As Integer = If(Pages Is Nothing, 0, Pages.SelectedIndex)
            If Index < 0 OrElse Index >= _Tabs.Count Then Return Nothing
            Return _Tabs(Index)
        End Get
        Set(ByVal value As TabStripTab)
            Dim Pages As MultiPage = MultiPageControl()
            If Pages IsNot Nothing Then Pages.SelectedIndex = _Tabs.IndexOf(value)
        End Set
    End Property

    Private Function MultiPageControl() As MultiPage
        If MultiPageId = "" OrElse NamingContainer Is Nothing Then Return Nothing
        Return TryCast(NamingContainer.FindControl(MultiPageId), MultiPage)
    End Function

    Protected Overrides Sub Render(ByVal writer As HtmlTextWriter)
        Dim Pages As MultiPage = MultiPageControl()
        Dim Selected As Integer = If(Pages Is Nothing, 0, Pages.SelectedIndex)
        Dim Selector As String = If(Pages Is Nothing, "", Pages.ClientID)
        writer.Write("<div id=""{0}"" class=""{1}"">", ClientID, CssClass)
        For Index As Integer = 0 To _Tabs.Count - 1
            Dim Tab As TabStripTab = _Tabs(Index)
            writer.Write("<a id=""{0}"" class=""{1}"" href=""#"" style=""display: inline-block; padding: 3px 10px; margin-right: 1px;"" onclick=""XIATabSelect('{2}', '{3}', {4}, '{5}', '{6}'); return false;"">{7}</a>",
                         ClientID & "_" & Tab.ID, LookOf(Tab, Index = Selected).CssClass, ClientID, Selector, Index,
                         ItemLooks.Find(DefaultItemLookId)?.CssClass, ItemLooks.Find(DefaultSelectedItemLookId)?.CssClass, HttpUtility.HtmlEncode(Tab.Text))
        Next
        writer.Write("</div>")
        writer.Write("<script type=""text/javascript"">function XIATabSelect(strip, pages, index, look, selectedLook) {" &
                     " var tabs = document.getElementById(strip).getElementsByTagName('a');" &
                     " for (var i = 0; i < tabs.length; i++) tabs[i].className = (i == index) ? selectedLook : look;" &
                     " if (pages != '') { var views = document.getElementById(pages).children; for (var j = 0; j < views.length - 1; j++) views[j].style.display = (j == index) ? 'block' : 'none';" &
                     " document.getElementById(pages + '_SelectedIndex').value = index; } }</script>")
    End Sub
End Class

Public Class PageView
    Inherits Control
End Class

Public Class PageViewCollection
    Inherits OwnedControlCollection(Of Control)

    Friend Sub New(ByVal Owner As Control)
        MyBase.New(Owner)
    End Sub
End Class

''' <summary>Page views, one shown at a time; all are rendered so that every field posts</summary>
Public Class MultiPage
    Inherits WebControl
    Implements IPostBackDataHandler

    Private ReadOnly _PageViews As PageViewCollection

    Public Sub New()
        _PageViews = New PageViewCollection(Me)
    End Sub

    Public ReadOnly Property PageViews As PageViewCollection
        Get
            Return _PageViews
        End Get
    End Property

    Public Property SelectedIndex As Integer
        Get
            Return If(ViewState("SelectedIndex") Is Nothing, 0, CInt(ViewState("SelectedIndex")))
        End Get
        Set(ByVal value As Integer)
            ViewState("SelectedIndex") = value
        End Set
    End Property

    Public Sub SelectPageById(ByVal Id As String)
        For Index As Integer = 0 To _PageViews.Count - 1
            If _PageViews(Index).ID = Id Then SelectedIndex = Index
        Next
    End Sub

    Protected Overrides Sub OnInit(ByVal e As EventArgs)
        MyBase.OnInit(e)
        Page.RegisterRequiresPostBack(Me)
    End Sub

    Public Function LoadPostData(ByVal postDataKey As String, ByVal postCollection As System.Collections.Specialized.NameValueCollection) As Boolean Implements IPostBackDataHandler.LoadPostData
        Dim Posted As Integer
        If Integer.TryParse(postCollection(UniqueID & "_SelectedIndex"), Posted) Then SelectedIndex = Posted
        Return False
    End Function

    Public Sub RaisePostDataChangedEvent() Implements IPostBackDataHandler.RaisePostDataChangedEvent
    End Sub

    Protected Overrides Sub Render(ByVal writer As HtmlTextWriter)
        writer.Write("<div id=""{0}"" class=""{1}"">", ClientID, CssClass)
        ' Written without indenting tabs, which would otherwise go into the text of a multi-line text box
        Dim Plain As New HtmlTextWriter(writer.InnerWriter, String.Empty)
        For Index As Integer = 0 To _PageViews.Count - 1
            writer.Write("<div id=""{0}"" style=""display: {1};"">", _PageViews(Index).ClientID, If(Index = SelectedIndex, "block", "none"))
            _PageViews(Index).RenderControl(Plain)
            writer.Write("</div>")
        Next
        writer.Write("<input type=""hidden"" id=""{0}_SelectedIndex"" name=""{1}_SelectedIndex"" value=""{2}"" /></div>", ClientID, UniqueID, SelectedIndex)
    End Sub
End Class
#End Region
