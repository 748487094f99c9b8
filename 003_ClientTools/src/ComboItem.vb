''' <summary>
''' Holds display text with an arbitrary tag; ToString returns the text, so that text is what a list
''' shows.
''' </summary>
Public Class ComboItem

    Public Text As String = ""
    Public Tag As Object

    Public Sub New(ByVal Text As String, ByVal Tag As Object)
        Me.Text = Text
        Me.Tag = Tag
    End Sub

    Public Overrides Function ToString() As String
        Return Me.Text
    End Function

End Class
