' Extends the Web Forms table with helpers that build a row from an array of strings,
' HTML-encoding each value and appending the row to the table.
Imports System.web
Imports System.Web.UI

<ToolboxData("<{0}:XIATable runat=server></{0}:XIATable>")> _
Public Class XIATable
    Inherits System.Web.UI.WebControls.Table

    ''' <summary>
    ''' The shorter overloads pass False for TableHeader and ErrorRow.
    ''' </summary>
    Public Function AddRow(ByVal Values() As String) As System.Web.UI.WebControls.TableRow
        Return AddRow(Values, False, False)
    End Function

    Public Function AddRow(ByVal Values() As String, ByVal TableHeader As Boolean) As System.Web.UI.WebControls.TableRow
        Return AddRow(Values, TableHeader, False)
    End Function

    Public Function AddRow(ByVal Values() As String, ByVal TableHeader As Boolean, ByVal ErrorRow As Boolean) As System.Web.UI.WebControls.TableRow

        Dim _TableRow As New System.Web.UI.WebControls.TableRow

        For Each Value As String In Values
            ' Encoding goes through the current request's HttpContext, so AddRow works only while
            ' a request is being handled; "a<b" becomes "a&lt;b".
            Value = HttpContext.Current.Server.HtmlEncode(Value)

            ' Checked after encoding so the entity is not escaped; an empty cell gets a
            ' non-breaking space and still renders with content.
            If Value = "" Then Value = "&nbsp;"

            If TableHeader Then
                Dim _TableHeaderCell As New System.Web.UI.WebControls.TableHeaderCell
                _TableHeaderCell.Text = Value
                _TableRow.Cells.Add(_TableHeaderCell)
            Else
                Dim _TableCell As New System.Web.UI.WebControls.TableCell
                _TableCell.Text = Value
                ' ErrorRow styles only ordinary cells; header cells ignore it.
                If ErrorRow Then
                    _TableCell.CssClass = "errortext"
                End If
                _TableRow.Cells.Add(_TableCell)
            End If

        Next
        MyBase.Rows.Add(_TableRow)
        ' Returned after being added so callers can style the row further.
        Return _TableRow
    End Function

End Class
