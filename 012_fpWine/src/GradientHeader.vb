' Paints a spreadsheet cell with a vertical gradient between two configurable colors and draws
' string values in a bold 12-point font centered horizontally. The end colors default to the
' values set in the backing fields and are read on every paint, so setting a property takes effect
' on the next repaint.
Imports FarPoint.Win
Imports FarPoint.Win.Spread.CellType

Class GradientHeader
    Inherits TextCellType

#Region "Property TopColor"

    Private TopColorValue As System.Drawing.Color = System.Drawing.Color.FromArgb(188, 218, 134)
    Public Property TopColor() As System.Drawing.Color
        Get
            Return TopColorValue
        End Get
        Set(ByVal Value As System.Drawing.Color)
            TopColorValue = Value
        End Set
    End Property

#End Region

#Region "Property BottomColor"

    Private BottomColorValue As System.Drawing.Color = System.Drawing.Color.FromArgb(242, 242, 177)
    Public Property BottomColor() As System.Drawing.Color
        Get
            Return BottomColorValue
        End Get
        Set(ByVal Value As System.Drawing.Color)
            BottomColorValue = Value
        End Set
    End Property

#End Region

    Public Overrides Sub PaintCell(ByVal g As System.Drawing.Graphics, ByVal r As System.Drawing.Rectangle, ByVal appearance As FarPoint.Win.Spread.Appearance, ByVal value As Object, ByVal isSelected As Boolean, ByVal isLocked As Boolean, ByVal zoomFactor As Single)
        ' Vertical Gradient
        Dim B As System.Drawing.Brush = New System.Drawing.Drawing2D.LinearGradientBrush(r, TopColorValue, BottomColorValue, System.Drawing.Drawing2D.LinearGradientMode.Vertical)
        ' The text color comes from the cell's appearance, so it follows the sheet's style instead
        ' of being fixed.
        Dim b1 As System.Drawing.Brush = New SolidBrush(appearance.ForeColor)
        Dim font1 As Font = New System.Drawing.Font("Bradley Hand ITC", 12, FontStyle.Bold)

        g.FillRectangle(B, r)

        If TypeOf value Is String Then
            ' The text is centered by moving it in by half the leftover width: 80-wide text in a
            ' 120-wide cell starts 20 in.
            Dim rect1 As RectangleF = New RectangleF(r.X + (((r.Width - g.MeasureString(value.ToString, font1).Width)) / 2), r.Y, g.MeasureString(value.ToString, font1).Width, r.Height)
            g.DrawString(value, font1, b1, rect1)
        End If
        ' The brushes and font made for this paint are released here.
        B.Dispose()
        b1.Dispose()
        font1.Dispose()
    End Sub
End Class
