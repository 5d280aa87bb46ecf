' Paints a spreadsheet header cell as a vertical gradient between two settable colours, with any
' string value drawn in bold white and centred horizontally. Both colour fields are read on every
' PaintCell call, so changing them takes effect at the next repaint.
Imports FarPoint.Win.Spread

Friend Class BurgandyGradientHeader
    Inherits FarPoint.Win.Spread.CellType.TextCellType
    Private TopColorValue As Color = Color.FromArgb(128, 64, 64)
    Private BottomColorValue As Color = Color.FromArgb(193, 132, 132)

    Public Property TopColor() As Color
        Get
            Return TopColorValue
        End Get
        Set(ByVal Value As Color)
            TopColorValue = Value
        End Set

    End Property

    Public Property BottomColor() As Color
        Get
            Return BottomColorValue
        End Get
        Set(ByVal Value As Color)
            BottomColorValue = Value
        End Set
    End Property

    ''' <summary>
    ''' Replaces the inherited drawing entirely, so the appearance, selection, lock and zoom
    ''' arguments have no effect.
    ''' </summary>
    Public Overrides Sub PaintCell(ByVal g As Graphics, _
            ByVal r As Rectangle, _
            ByVal appearance As FarPoint.Win.Spread.Appearance, _
            ByVal value As Object, _
            ByVal isSelected As Boolean, _
            ByVal isLocked As Boolean, _
            ByVal zoomFactor As Single)

        Dim BrushGradiantFill, BrushGradiantText As Brush
        Dim FontText As Font

        BrushGradiantFill = New Drawing2D.LinearGradientBrush(r, _
                    TopColorValue, BottomColorValue, _
                    Drawing2D.LinearGradientMode.Vertical)

        BrushGradiantText = New SolidBrush(Color.White)

        FontText = New Font("Papyrus", 10, FontStyle.Bold)

        g.FillRectangle(BrushGradiantFill, r)

        If TypeOf (value) Is String Then
            Dim rt As RectangleF
            ' Centres the text: in a 100-pixel cell, 60-pixel text starts at r.X + 20. Text wider
            ' than the cell gives a negative offset and spills left.
            rt = New RectangleF( _
                        r.X + ((r.Width - g.MeasureString(value.ToString, FontText).Width) / 2), _
                        r.Y, g.MeasureString(value.ToString, FontText).Width, r.Height)


            g.DrawString(value, FontText, BrushGradiantText, rt)

        End If

        ' The brushes and the font are created on every paint, so they are released here.
        BrushGradiantFill.Dispose()
        BrushGradiantText.Dispose()
        FontText.Dispose()

    End Sub
End Class
