Imports CALSANEX.XIA.Automation.PlugIn
Imports System.Web
Imports System.Web.UI
Imports System.Web.UI.HtmlControls
Imports System.Web.UI.WebControls

Namespace Global.ASP

    <System.Runtime.CompilerServices.CompilerGlobalScope()> Public Class about_aspx
        Inherits about

        Private Shared __initialized As Boolean
        Private Shared __stringResource As Object
        Private Shared __fileDependencies As Object

        <DebuggerNonUserCode()> Public Sub New()
            MyBase.New()
            Me.AppRelativeVirtualPath = "~/about.aspx"
            ' Only the first instance in the application domain reads the resource and wraps the
            ' dependency list; the shared fields then serve all later instances.
            If Not __initialized Then
                __stringResource = Me.ReadStringResource()
                ' New String(5) makes six slots, indexes 0 to 5: the page, the header control and
                ' the menu control, each followed by its code file.
                Dim dependencies As String() = New String(5) {}
                dependencies(0) = "~/about.aspx"
                dependencies(1) = "~/about.aspx.vb"
                dependencies(2) = "~/controls/header/header.ascx"
                dependencies(3) = "~/controls/header/header.ascx.vb"
                dependencies(4) = "~/controls/menu/menu.ascx"
                dependencies(5) = "~/controls/menu/menu.ascx.vb"
                __fileDependencies = Me.GetWrappedFileDependencies(dependencies)
                __initialized = True
            End If
            ' This is set outside the one-time block, so every new instance applies it, not just
            ' the first.
            Me.Server.ScriptTimeout = 30000000
        End Sub

        ''' <summary>
        ''' Name-based event wiring is off; the base class's Page_Load still runs because it is
        ''' bound with Handles Me.Load.
        ''' </summary>
        Protected Overrides ReadOnly Property SupportAutoEvents() As Boolean
            Get
                Return False
            End Get
        End Property

        <DebuggerNonUserCode()> Private Function __BuildControl__control3() As HtmlTitle
            Dim title As New HtmlTitle()
            Dim parser As IParserAccessor = title
            parser.AddParsedSubObject(New LiteralControl("About XIA Server"))
            Return title
        End Function

        <DebuggerNonUserCode()> Private Function __BuildControl__control4() As HtmlLink
            Dim link As New HtmlLink()
            link.Href = "css/calsanex.css"
            CType(link, IAttributeAccessor).SetAttribute("rel", "stylesheet")
            CType(link, IAttributeAccessor).SetAttribute("type", "text/css")
            Return link
        End Function

        <DebuggerNonUserCode()> Private Function __BuildControl__control2() As HtmlHead
            Dim head As New HtmlHead("head")
            Dim title As HtmlTitle = __BuildControl__control3()
            Dim parser As IParserAccessor = head
            parser.AddParsedSubObject(title)
            Dim link As HtmlLink = __BuildControl__control4()
            parser.AddParsedSubObject(link)
            Return head
        End Function

        ''' <summary>
        ''' The control goes into the XIAHeader field first so base class code can reach it;
        ''' InitializeAsUserControl ties it to this page before its ID and header options are
        ''' applied.
        ''' </summary>
        <DebuggerNonUserCode()> Private Function __BuildControlXIAHeader() As controls_header_header_ascx
            Dim header As New controls_header_header_ascx()
            XIAHeader = header
            header.InitializeAsUserControl(Me.Page)
            header.ID = "XIAHeader"
            header.ShowMenu = False
            header.CustomInfo = " "
            header.EnableXIAHyperlink = False
            Return header
        End Function

        ''' <summary>
        ''' The panel stays empty here and is kept in panelXIATable, where the base class's
        ''' Page_Load adds the information table.
        ''' </summary>
        <DebuggerNonUserCode()> Private Function __BuildControlpanelXIATable() As Panel
            Dim panel As New Panel()
            panelXIATable = panel
            panel.ApplyStyleSheetSkin(Me)
            panel.ID = "panelXIATable"
            Return panel
        End Function

        <DebuggerNonUserCode()> Private Function __BuildControlfrmMaster() As HtmlForm
            Dim form As New HtmlForm()
            frmMaster = form
            form.ID = "frmMaster"
            Dim parser As IParserAccessor = form
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "    <div>" & vbCrLf & "        <!-- Header -->" & vbCrLf & "        "))
            Dim header As controls_header_header_ascx = __BuildControlXIAHeader()
            parser.AddParsedSubObject(header)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "    " & vbCrLf & "        <div id=""content"" style=""padding: 10px;"">" & vbCrLf & "            " & vbCrLf & "            XIA Server is Copyright © Northwind Software 2006 - 2008<br /><br />" & vbCrLf & vbCrLf & "            <!-- Information -->" & vbCrLf & "            "))
            Dim panel As Panel = __BuildControlpanelXIATable()
            parser.AddParsedSubObject(panel)
            ' The closing markup is read from the string resource by offset and length, so it only
            ' works once FrameworkInitialize has set the resource pointer.
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(8262, 283, True))
            Return form
        End Function

        ''' <summary>
        ''' Culture is set up before any control is created; children are then added in document
        ''' order, so the order of these calls is the order of the rendered HTML.
        ''' </summary>
        <DebuggerNonUserCode()> Private Sub __BuildControlTree(ByVal ctrl As about_aspx)
            Me.InitializeCulture()
            Dim parser As IParserAccessor = ctrl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & "<!DOCTYPE html PUBLIC ""-//W3C//DTD XHTML 1.0 Transitional//EN"" ""http://www.w3.org/TR/xhtml1/DTD/xhtml1-transitional.dtd"">" & vbCrLf & vbCrLf & "<html xmlns=""http://www.w3.org/1999/xhtml"" >" & vbCrLf))
            Dim head As HtmlHead = __BuildControl__control2()
            parser.AddParsedSubObject(head)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "<body>" & vbCrLf & "    "))
            Dim form As HtmlForm = __BuildControlfrmMaster()
            parser.AddParsedSubObject(form)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "</body>" & vbCrLf & "</html>" & vbCrLf))
        End Sub

        <DebuggerNonUserCode()> Protected Overrides Sub FrameworkInitialize()
            MyBase.FrameworkInitialize()
            ' The pointer must be set before the tree is built, because the form builder takes its
            ' last literal from this resource.
            Me.SetStringResourcePointer(__stringResource, 0)
            __BuildControlTree(Me)
            Me.AddWrappedFileDependencies(__fileDependencies)
            ' This turns on request validation, so later reads of form, query string or cookie
            ' values are checked.
            Me.Request.ValidateInput()
        End Sub

        <DebuggerNonUserCode()> Public Overrides Function GetTypeHashCode() As Integer
            Return -2005985492
        End Function

        <DebuggerNonUserCode()> Public Overrides Sub ProcessRequest(ByVal context As HttpContext)
            MyBase.ProcessRequest(context)
        End Sub

    End Class

End Namespace
