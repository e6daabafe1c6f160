''' <summary>
''' A text control that repaints itself, with its own vertical and horizontal alignment and an
''' optional black border.
''' </summary>
Public Class ClickableLabel
    Inherits System.Windows.Forms.Control

    ' Vertical alignment of the text.
    Private vrtAlign As VAlign = VAlign.Middle
    Private hrzAlign As HAlign = HAlign.Middle
    Private bdrStyle As BorderStyle = BorderStyle.None

    Public Sub New()

        ' This call is required by the Component Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub

    ' Set or get the vertical alignment property.
    Public Property VAlign() As VAlign
        Get
            Return vrtAlign
        End Get
        Set(ByVal Value As VAlign)
            vrtAlign = Value

            ' Redraw the control.
            Invalidate()
        End Set
    End Property

    ' Set or get the horizontal alignment property.
    Public Property HAlign() As HAlign
        Get
            Return hrzAlign
        End Get
        Set(ByVal Value As HAlign)

            hrzAlign = Value

            ' Redraw the control.
            Invalidate()
        End Set
    End Property

    Public Property BorderStyle() As BorderStyle
        Get
            Return bdrStyle
        End Get
        Set(ByVal Value As BorderStyle)
            bdrStyle = Value
            Invalidate()
        End Set
    End Property

    ' Trap the Text changing so we know to redraw.
    Public Overrides Property Text() As String
        Get
            Return MyBase.Text
        End Get
        Set(ByVal Value As String)
            MyBase.Text = Value

            ' Redraw the control.
            Invalidate()
        End Set
    End Property

    ' Draw the control.
    Protected Overrides Sub OnPaint(ByVal pe As PaintEventArgs)

        ' Get the Graphics object.
        Dim buf_width As Integer = 0
        Dim gr As Graphics = pe.Graphics
        Dim black_pen As New Pen(Color.Black)

        ' Draw the border.
        Select Case BorderStyle
            Case Windows.Forms.BorderStyle.FixedSingle
                ' Width - 1 and Height - 1 keep the right and bottom lines inside the control,
                ' because a pen-drawn rectangle covers one pixel more than its size.
                gr.DrawRectangle(black_pen, 0, 0, Width - 1, Height - 1)
                ' With a border, text aligned to an edge is inset 2 pixels. Middle alignment
                ' ignores this inset.
                buf_width = 2

            Case Windows.Forms.BorderStyle.Fixed3D
                gr.DrawRectangle(black_pen, 0, 0, Width - 1, Height - 1)
                buf_width = 2

            Case Windows.Forms.BorderStyle.None
                buf_width = 0
        End Select


        ' Get the size of the text.
        Dim sz As SizeF = gr.MeasureString(Text, Font)

        ' Find the X position.
        Dim x As Single = 0
        Dim y As Single = 0

        ' Align horizontally.
        Select Case hrzAlign
            Case HAlign.Left
                x = buf_width
            Case HAlign.Middle
                ' For example, width 100 and text 40 wide give x = 30. Text wider than the control
                ' gives a negative x and is clipped on both sides.
                x = (Width - sz.Width) / 2
            Case HAlign.Right
                ' For example, width 100, text 40 wide and a border give x = 58.
                x = Width - sz.Width - buf_width
        End Select

        'Align vertically.
        Select Case vrtAlign
            Case VAlign.Top
                y = buf_width
            Case VAlign.Middle
                y = (Height - sz.Height) / 2
            Case VAlign.Bottom
                y = Height - sz.Height - buf_width
        End Select

        ' Make a brush.
        Dim the_brush As New SolidBrush(Me.ForeColor)

        ' Draw the text.
        gr.DrawString(Text, Font, the_brush, x, y)

        ' Dispose of the brush.
        the_brush.Dispose()

        ' Dispose of the pen.
        black_pen.Dispose()


        ' The base call raises the Paint event, so handlers draw on top of the text and border.
        MyBase.OnPaint(pe)
    End Sub

End Class
