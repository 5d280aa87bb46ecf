' Provides a rectangle drawing shape for a spreadsheet that shows its text word-wrapped inside an
' inset, clipped area and removes itself from the active sheet on a right click.
' PaintSpecialForeground shrinks the bounds, clips drawing to them and draws the string that
' FormatText builds. FormatText breaks the text into lines by measuring words against a fixed
' width held in a field.
Imports System
Imports FarPoint.Win
Imports FarPoint.Win.Spread.DrawingSpace

Public Class FramedTextShape
       Inherits FarPoint.Win.Spread.DrawingSpace.RectangleShape
       ''' <summary>
       ''' Wrap width in pixels used by FormatText; it does not follow the shape's own size.
       ''' </summary>
       Private textDrawWidth As Integer = 118

       Public Sub New()
           MyBase.New()
       End Sub
       Public Overrides Sub DoMouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
           MyBase.DoMouseDown(sender, e)
           ' The shape is found by its Name on whichever sheet is active when the click happens.
           If e.Button = Windows.Forms.MouseButtons.Right AndAlso Me.Parent IsNot Nothing AndAlso TypeOf Me.Parent Is FarPoint.Win.Spread.FpSpread Then
               DirectCast(Me.Parent, FarPoint.Win.Spread.FpSpread).ActiveSheet.RemoveShape(Me.Name)
           End If
       End Sub
       Protected Overrides Sub PaintSpecialForeground(ByVal g As System.Drawing.Graphics, ByVal r As System.Drawing.Rectangle)

           ' Negative values shrink the rectangle by 7 on the left and right and by 10 on the top
           ' and bottom, so 140x80 becomes 126x60.
           r.Inflate(-7, -10)
           g.SetClip(r)
           Using textBrush As New SolidBrush(Me.ForeColor)
               g.DrawString(FormatText(g, Me.Font, Me.Text), Me.Font, textBrush, r.X, r.Y)
           End Using
       End Sub
       Private Function FormatText(ByVal g As System.Drawing.Graphics, ByVal myFont As Font, ByVal note As String) As String
           If note.Length = 0 Then
               Return ""
           End If
           Dim ndx As Integer
           Dim s As String = ""
           Dim words As String()
           Dim strOut As String = ""
           Dim sz As System.Drawing.SizeF
           Dim runLength As Integer = 0
           Dim runHeight As Integer = 0
           ' The added leading space makes the first split element empty, so every result begins
           ' with a space.
           note = " " & note
           words = note.Split(" ")
           For ndx = 0 To UBound(words)
               sz = g.MeasureString(words(ndx) & " ", myFont, Me.textDrawWidth)
               ' The sum is converted back to Integer, so fractional widths are rounded at each
               ' step.
               runLength += sz.Width
               ' With width 118 and words measuring 50, 40 and 45, the first two total 90 and fit.
               ' The third brings the total to 135, so the current line is flushed and a new one
               ' starts at 45.
               If runLength <= Me.textDrawWidth Then
                   strOut &= words(ndx) & " "
               Else
                   runHeight += sz.Height
                   s &= strOut & vbCrLf
                   strOut = words(ndx) & " "
                   runLength = sz.Width
               End If
           Next ndx
           ' Flushes the last partial line, so every output line ends with CRLF.
           s &= strOut & vbCrLf
           Return s
       End Function
   End Class
