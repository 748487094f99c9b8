Imports System.Collections.Specialized
Imports System.IO
Imports System.Web
Imports System.Web.UI
Imports CALSANEX.XIA.Web.Controls
Imports Xunit

Public Class WebControlsTests

    Public Sub New()
        ' The test domain stands as the web application that hosts the controls, in a request
        AppDomain.CurrentDomain.SetData(".appVPath", "/")
        AppDomain.CurrentDomain.SetData(".appPath", AppDomain.CurrentDomain.BaseDirectory)
        AppDomain.CurrentDomain.SetData(".hostingVirtualPath", "/")
        HttpContext.Current = New HttpContext(New HttpRequest("Default.aspx", "http://localhost/Default.aspx", ""), New HttpResponse(New StringWriter()))
    End Sub

    ''' <summary>Renders the control in a page's form, as 005's forms add them, and returns its HTML</summary>
    Private Shared Function Render(ByVal oControl As Control) As String
        Dim oPage As New Page()
        oPage.EnableEventValidation = False
        Dim oForm As New HtmlControls.HtmlForm()
        oPage.Controls.Add(oForm)
        oForm.Controls.Add(oControl)
        Dim oWriter As New StringWriter()
        oForm.RenderControl(New HtmlTextWriter(oWriter))
        Return oWriter.ToString()
    End Function

    ''' <summary>Hands a posted value to the child control the way the page does on a postback</summary>
    Private Shared Sub Post(ByVal oControl As Control, ByVal ChildID As String, ByVal Value As String, Optional ByVal FieldName As String = Nothing)
        Dim oChild As Control = oControl.FindControl(ChildID)
        Dim oForm As New NameValueCollection()
        oForm.Add(If(FieldName, oChild.UniqueID), Value)
        CType(oChild, IPostBackDataHandler).LoadPostData(oChild.UniqueID, oForm)
    End Sub

    <Fact>
    Public Sub BooleanControlRendersAndReadsBackItsValue()
        Dim oBool As New BooleanControl("Enabled", 200)
        oBool.ID = "Enabled"
        oBool.HelpText = "Pick one"
        oBool.Value = False
        Dim sHtml As String = Render(oBool)
        Assert.Contains("Enabled&nbsp;", sHtml)
        Assert.Contains("ShowHelp(", sHtml)
        Assert.Equal(1, sHtml.Split({"checked=""checked"""}, StringSplitOptions.None).Length - 1)
        Assert.Equal("False", oBool.Text)
        Assert.Contains("name=""Enabled$bool""", sHtml)
        Post(oBool, "boolTrue", "boolTrue", "Enabled$bool")
        Assert.True(oBool.Value)
    End Sub

    <Fact>
    Public Sub ValidatedTextBoxRendersValidatorsAndReadsBackItsText()
        Dim oText As New ValidatedTextBox("User Name")
        oText.ID = "UserName"
        oText.ValidationExpression = "^[a-z]+$"
        oText.ValidationError = "Letters only"
        Dim sHtml As String = Render(oText)
        Assert.Contains("User Name", sHtml)
        Assert.Contains("id=""UserName_Text""", sHtml)
        Assert.Contains("Letters only", sHtml)
        Post(oText, "Text", "jsmith")
        Assert.Equal("jsmith", oText.Text)
    End Sub

    <Fact>
    Public Sub XIAComboRendersBothModesAndReadsBackTheChoice()
        Dim oList As New XIACombo("Office")
        oList.ID = "Office"
        oList.Items.AddRange({"London", "Paris"})
        oList.DefaultValue = " paris "
        Dim sHtml As String = Render(oList)
        Assert.Contains("[Please Select]", sHtml)
        Assert.Contains("<option selected=""selected"" value=""Paris"">Paris</option>", sHtml)
        Post(oList, "XIADropDownList", "London")
        Assert.Equal("London", oList.Text)

        ' A value given through Text picks its entry in the drop-down as well
        Dim oChosen As New XIACombo("Office")
        oChosen.ID = "OfficeChosen"
        oChosen.Items.AddRange({"London", "Paris"})
        oChosen.Text = "London"
        Assert.Contains("<option selected=""selected"" value=""London"">London</option>", Render(oChosen))

        Dim oEdit As New XIACombo("Office")
        oEdit.ID = "OfficeEdit"
        oEdit.EnableEdit = True
        oEdit.Items.AddRange({"London", "Paris"})
        sHtml = Render(oEdit)
        Assert.Contains("xiacomboitem", sHtml)
        Assert.Contains("London", sHtml)
        Post(oEdit, "XIAComboTextBox", "Berlin")
        Assert.Equal("Berlin", oEdit.Text)
    End Sub

    <Fact>
    Public Sub HelpPopupEncodesItsMessage()
        Dim sHtml As String = Render(New HelpPopup("Use <b>A\B</b>" & vbCrLf & "then"))
        Assert.Contains("ShowHelp(&#39;Use &amp;lt;b&amp;gt;A\\B&amp;lt;/b&amp;gt;&lt;br />then&#39;);", sHtml)
        Assert.Contains("helpimage", sHtml)
    End Sub

    <Fact>
    Public Sub XIATableRendersHeaderDataAndErrorRows()
        Dim oTable As New XIATable()
        oTable.AddRow({"Name", "Value"}, True)
        oTable.AddRow({"<b>", ""})
        oTable.AddRow({"Failed", Nothing}, False, True)
        Dim sHtml As String = Render(oTable)
        Assert.Contains("<th>Name</th>", sHtml)
        Assert.Contains("<td>&lt;b&gt;</td><td>&nbsp;</td>", sHtml.Replace(vbCrLf, "").Replace(vbTab, "").Replace(vbLf, ""))
        Assert.Contains("errortext", sHtml)
    End Sub

End Class
