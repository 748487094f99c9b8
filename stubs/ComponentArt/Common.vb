' Stand-in for ComponentArt.Web.UI (a commercial control library that no registry serves): the base
' classes, looks, client events and collections that the XIA Server pages use. Written from the
' pages' calls; it renders plain HTML.
Imports System.Collections.Generic
Imports System.Web.UI

Public Enum ClientTargetLevel
    Auto
    Downlevel
    Uplevel
End Enum

Public Enum GroupOrientation
    Horizontal
    Vertical
End Enum

''' <summary>Base of the stand-in's web controls</summary>
Public Class WebControl
    Inherits System.Web.UI.WebControls.WebControl

    Public Property ClientTarget As ClientTargetLevel

    Public Sub New()
        MyBase.New(HtmlTextWriterTag.Div)
    End Sub

    ''' <summary>The URL of an image under the ImagesBaseUrl folder given</summary>
    Protected Function ImageUrl(ByVal BaseUrl As String, ByVal Name As String) As String
        If String.IsNullOrEmpty(Name) Then Return ""
        If String.IsNullOrEmpty(BaseUrl) Then Return ResolveUrl(Name)
        Return ResolveUrl(BaseUrl.TrimEnd("/"c) & "/" & Name)
    End Function
End Class

Public Class BaseNavigator
    Inherits WebControl

    Public Property ImagesBaseUrl As String = ""
    Public Property MultiPageId As String = ""
End Class

Public Class BaseMenu
    Inherits BaseNavigator

    Public Property DefaultItemLookId As String = ""
    Public Property DefaultSelectedItemLookId As String = ""
    Public Property DefaultDisabledItemLookId As String = ""

    Private ReadOnly _ItemLooks As New ItemLookCollection

    Public ReadOnly Property ItemLooks As ItemLookCollection
        Get
            Return _ItemLooks
        End Get
    End Property

    ''' <summary>The look of a node: its own LookId (or SelectedLookId) else the default, else its inline Look</summary>
    Protected Function LookOf(ByVal Node As NavigationNode, ByVal Selected As Boolean) As ItemLook
        Dim Id As String = If(Selected, If(Node.SelectedLookId <> "", Node.SelectedLookId, DefaultSelectedItemLookId), "")
        If Id = "" Then Id = If(Node.LookId <> "", Node.LookId, DefaultItemLookId)
        Dim Found As ItemLook = _ItemLooks.Find(Id)
        If Found Is Nothing Then Return Node.Look
        Return Found
    End Function

    ''' <summary>The icon of a node: its inline icon, else its look's</summary>
    Protected Function IconOf(ByVal Node As NavigationNode, ByVal Look As ItemLook, ByVal Expanded As Boolean) As String
        Dim Name As String = Node.Look.LeftIconUrl
        If String.IsNullOrEmpty(Name) AndAlso Look IsNot Nothing Then
            Name = If(Expanded AndAlso Not String.IsNullOrEmpty(Look.ExpandedLeftIconUrl), Look.ExpandedLeftIconUrl, Look.LeftIconUrl)
        End If
        Return ImageUrl(ImagesBaseUrl, Name)
    End Function
End Class

Public Class ItemLook
    Public Property LookId As String = ""
    Public Property CssClass As String = ""
    Public Property HoverCssClass As String = ""
    Public Property ExpandedCssClass As String = ""
    Public Property LeftIconUrl As String = ""
    Public Property ExpandedLeftIconUrl As String = ""
    Public Property RightIconUrl As String = ""
    Public Property HoverLeftIconUrl As String = ""
    Public Property HoverRightIconUrl As String = ""
    Public Property LeftIconWidth As System.Web.UI.WebControls.Unit
    Public Property LeftIconHeight As System.Web.UI.WebControls.Unit
    Public Property RightIconWidth As System.Web.UI.WebControls.Unit
    Public Property RightIconHeight As System.Web.UI.WebControls.Unit
    Public Property LabelPaddingLeft As System.Web.UI.WebControls.Unit
    Public Property LabelPaddingRight As System.Web.UI.WebControls.Unit
    Public Property LabelPaddingTop As System.Web.UI.WebControls.Unit
    Public Property LabelPaddingBottom As System.Web.UI.WebControls.Unit
End Class

Public Class ItemLookCollection
    Inherits List(Of ItemLook)

    Public Function Find(ByVal LookId As String) As ItemLook
        For Each Look As ItemLook In Me
            If Look.LookId = LookId Then Return Look
        Next
        Return Nothing
    End Function
End Class

''' <summary>A client-side event: the name of the script function that handles it</summary>
Public Class ClientEvent
    Public Property EventHandler As String = ""
End Class

''' <summary>A control that keeps the attributes of its markup that it has no property for</summary>
Public MustInherit Class AttributeControl
    Inherits Control
    Implements IAttributeAccessor

    Private ReadOnly Values As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)

    Public Function GetAttribute(ByVal key As String) As String Implements IAttributeAccessor.GetAttribute
        Dim Value As String = Nothing
        Values.TryGetValue(key, Value)
        Return Value
    End Function

    Public Sub SetAttribute(ByVal key As String, ByVal value As String) Implements IAttributeAccessor.SetAttribute
        Values(key) = value
    End Sub

    Friend ReadOnly Property AttributeValues As Dictionary(Of String, String)
        Get
            Return Values
        End Get
    End Property
End Class

''' <summary>An item of a menu, navbar or tab strip</summary>
Public Class NavigationNode
    Inherits AttributeControl

    Private ReadOnly _Look As New ItemLook

    Public Property Text As String = ""
    Public Property LookId As String = ""
    Public Property SelectedLookId As String = ""
    Public Property ServerTemplateId As String = ""
    Public Property ClientSideCommand As String = ""
    Public Property AutoPostBackOnSelect As Boolean
    Public Property Expanded As Boolean

    ''' <summary>The item's own look settings</summary>
    Public ReadOnly Property Look As ItemLook
        Get
            Return _Look
        End Get
    End Property

    ''' <summary>The sub-items of this node (menu and navbar items hold their own kind)</summary>
    Friend Overridable ReadOnly Property ChildNodes As IEnumerable(Of NavigationNode)
        Get
            Return New NavigationNode() {}
        End Get
    End Property

    ''' <summary>This node or the first node under it with the ID given</summary>
    Friend Function FindNode(ByVal Id As String) As NavigationNode
        If Me.ID = Id Then Return Me
        For Each Child As NavigationNode In ChildNodes
            Dim Found As NavigationNode = Child.FindNode(Id)
            If Found IsNot Nothing Then Return Found
        Next
        Return Nothing
    End Function
End Class

''' <summary>A list of controls that also makes each one a child of its owner when added, so the
''' page's life cycle (view state, posted data, events) reaches them</summary>
Public Class OwnedControlCollection(Of T As Control)
    Inherits List(Of T)

    Private ReadOnly Owner As Control

    Friend Sub New(ByVal Owner As Control)
        Me.Owner = Owner
    End Sub

    Public Shadows Sub Add(ByVal Item As T)
        MyBase.Add(Item)
        If Owner IsNot Nothing Then Owner.Controls.Add(Item)
    End Sub
End Class
