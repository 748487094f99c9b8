''' <summary>
''' A tab header that shows an icon chosen by index from an image list, a title label, and a line
''' placed a set distance from the title's left edge.
''' </summary>
Public Class TabHeader
    ''' <summary>
    ''' The default index is only stored, and no image is loaded until Icon is set.
    ''' </summary>
    Dim _Icon As Integer = 0
    Dim _LineOffset As Integer = 100

    Public Property Icon() As Integer
        Get
            Return _Icon
        End Get
        Set(Value As Integer)
            _Icon = Value
            imgIcon.Image = imglIcons.Images.Item(_Icon)
        End Set
    End Property

    Public Property HeaderText() As String
        Get
            Return lblTabTitle.Text
        End Get
        Set(Value As String)
            lblTabTitle.Text = Value
        End Set
    End Property

    Public Property LineOffset() As Integer
        Get
            Return _LineOffset
        End Get
        Set(Value As Integer)
            _LineOffset = Value
            ' With the title at 10 and offset 100, the line sits at 110, and it does not follow
            ' the label if the label moves later.
            Me.Line.Left = lblTabTitle.Left + _LineOffset
        End Set
    End Property

    Private Sub TabHeader_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
    End Sub
End Class
