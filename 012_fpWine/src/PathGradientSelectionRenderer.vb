' Fills a selected area with a gradient that fades from a translucent white center to a
' translucent blue edge. The rectangle is first turned into a path, and the path's corner points
' are used to build a PathGradientBrush.
Imports System.Drawing
Imports System.Drawing.Drawing2D
Imports FarPoint.Win.Spread

Public Class PathGradientSelectionRenderer
    Implements ISelectionRenderer

    Public Sub PaintSelection(ByVal g As Graphics, ByVal x As Integer, ByVal y As Integer, ByVal width As Integer, ByVal height As Integer) Implements ISelectionRenderer.PaintSelection

        ' Areas with zero or negative width or height draw nothing, so no brush is built from a
        ' degenerate path.
        If width > 0 And height > 0 Then
            Dim p As New GraphicsPath
            Dim outerRect As Rectangle = New Rectangle(x, y, width, height)
            Dim point() As PointF
            Dim pathBrush As PathGradientBrush
            Dim surroundColor() As Color

            p.AddRectangle(outerRect)
            point = p.PathPoints
            pathBrush = New PathGradientBrush(point)
            pathBrush.CenterColor = Color.FromArgb(100, 255, 255, 255)
            ' One surround color is used for all corner points. An alpha of 100 out of 255 lets
            ' the cell contents show through.
            surroundColor = New Color() {Color.FromArgb(100, 0, 0, 255)}
            pathBrush.SurroundColors = surroundColor
            g.FillRectangle(pathBrush, x, y, width, height)
            pathBrush.Dispose()
            p.Dispose()
        End If
    End Sub
End Class
