' Paints a spreadsheet cell with a vertical color gradient and, when the cell value is a string,
' draws it over the gradient in white bold text centered horizontally. The two gradient end colors
' live in fields that the properties expose, and PaintCell reads them on every paint, so a change
' appears on the next repaint.
Imports FarPoint.Win
Imports FarPoint.Win.Spread.CellType

Class BurgandyGradientHeader
    Inherits TextCellType

    Private TopColorValue As System.Drawing.Color = System.Drawing.Color.FromArgb(128, 64, 64)
    Private BottomColorValue As System.Drawing.Color = System.Drawing.Color.FromArgb(193, 132, 132)

    Public Property TopColor() As System.Drawing.Color
        Get
            Return TopColorValue
        End Get
        Set(ByVal Value As System.Drawing.Color)
            TopColorValue = Value
        End Set
    End Property

    Public Property BottomColor() As System.Drawing.Color
        Get
            Return BottomColorValue
        End Get
        Set(ByVal Value As System.Drawing.Color)
            BottomColorValue = Value
        End Set
    End Property

    Public Overrides Sub PaintCell(ByVal g As System.Drawing.Graphics, ByVal r As System.Drawing.Rectangle, ByVal appearance As FarPoint.Win.Spread.Appearance, ByVal value As Object, ByVal isSelected As Boolean, ByVal isLocked As Boolean, ByVal zoomFactor As Single)
        ' Vertical Gradient
        Dim B As System.Drawing.Brush = New System.Drawing.Drawing2D.LinearGradientBrush(r, TopColorValue, BottomColorValue, System.Drawing.Drawing2D.LinearGradientMode.Vertical)
        Dim b1 As System.Drawing.Brush = New SolidBrush(Color.White)
        Dim font1 As Font = New System.Drawing.Font("Bradley Hand ITC", 10, FontStyle.Bold)

        g.FillRectangle(B, r)

        If TypeOf value Is String Then
            ' The left edge is moved in by half the unused width, so a 100-wide cell with 60-wide
            ' text starts the text 20 in. Text wider than the cell gets a negative offset and
            ' starts left of the cell.
            Dim rect1 As RectangleF = New RectangleF(r.X + (((r.Width - g.MeasureString(value.ToString, font1).Width)) / 2), r.Y, g.MeasureString(value.ToString, font1).Width, r.Height)
            g.DrawString(value, font1, b1, rect1)
        End If
        ' The brushes and font are created on each paint call and released here.
        B.Dispose()
        b1.Dispose()
        font1.Dispose()
    End Sub

End Class
