' Custom cell borders for the Spread control, each implementing IBorder with an Inset that
' reserves space inside the cell and a Paint that draws into the rectangle it is given. Two
' classes draw red underlines at the cell bottom over an optional wrapped base border, and differ
' only in underline width. The other three first fill a matte band as deep as Inset.Bottom and
' then draw a flat, cornered or graded frame on top. Throughout, later fills overwrite earlier
' ones, so the order of the drawing steps decides what is visible.
Imports FarPoint.Win
Imports FarPoint.Win.Spread
Imports System.Drawing
Namespace SpreadWinDemoVB
        ''' <summary>
        ''' Wraps an optional base border and adds underlineCount red lines, each 1 pixel high with
        ''' a 1-pixel gap, across the middle 75% of the cell bottom.
        ''' </summary>
        Public Class customunderline
            Implements IBorder
            Private underlineCount As Integer
            Private baseBorder As IBorder
#Region "IBorder"
            Private m_Inset As Inset
            ''' <summary>
            ''' A count below 1 raises ArgumentException. The bottom inset becomes the larger of the
            ''' base border's bottom and 2n-1, the rows needed for n lines with gaps. For n = 2 over
            ''' a base bottom of 1 that is Max(1, 3) = 3. A Nothing base border counts as zero on
            ''' every side, and the other three sides are copied from the base.
            ''' </summary>
            Public Sub New(ByVal underlineCount As Integer, ByVal baseBorder As IBorder)
                If underlineCount < 1 Then
                    Throw New ArgumentException
                End If

                Dim baseInset As Inset
                If baseBorder Is Nothing Then
                    baseInset = New Inset(0, 0, 0, 0)
                Else
                    baseInset = baseBorder.Inset
                End If
                Me.underlineCount = underlineCount
                Me.baseBorder = baseBorder
                m_Inset = New Inset(baseInset.Left, baseInset.Top, baseInset.Right, Math.Max(baseInset.Bottom, 2 * underlineCount - 1))
            End Sub    'New


            Public ReadOnly Property Inset() As Inset Implements IBorder.Inset
                Get
                    Return m_Inset
                End Get
            End Property

            Private Sub IBorder_Paint(ByVal g As System.Drawing.Graphics, ByVal x As Integer, ByVal y As Integer, ByVal width As Integer, ByVal height As Integer) Implements IBorder.Paint
                If (width > 0) And (height > 0) Then
                    ' The band is clamped to the cell height, so a short cell shows fewer lines.
                    ' With n = 2 and height 20 at y = 0, linesToPaint is 3 and underlineY is 17.
                    Dim linesToPaint As Integer = Math.Min(2 * underlineCount - 1, height)
                    ' 75 * width / 100 is floating-point division and CInt rounds half to even, so
                    ' width 10 gives 7.5 and then 8. The centring offset (10 - 8) / 2 = 1 is
                    ' likewise rounded on the implicit conversion to Integer.
                    Dim underlineWidth As Integer = CInt(75 * width / 100)
                    Dim underlineX As Integer = x + (width - underlineWidth) / 2
                    Dim underlineY As Integer = y + height - linesToPaint

                    ' Paint background on underline area - don't paint outside the inset area
                    g.FillRectangle(Brushes.White, x, underlineY, width, linesToPaint)

                    ' The base border is painted after the white band, so its own bottom edge
                    ' stays visible over the band. It is painted before the underlines, so they
                    ' land on top of it.
                    If Not baseBorder Is Nothing Then
                        ' paint base border
                        baseBorder.Paint(g, x, y, width, height)
                    End If

                    ' Paint underline(s)
                    While linesToPaint > 0
                        ' Lines start at the bottom row and move up two rows each pass, so in the
                        ' example above they land on rows 19 and 17 and leave row 18 white. With
                        ' the height clamped to 2, only the bottom row is drawn before the count
                        ' drops to 0.
                        g.FillRectangle(Brushes.Red, underlineX, underlineY + linesToPaint - 1, underlineWidth, 1)

                        linesToPaint = linesToPaint - 2
                    End While    'while
                End If
            End Sub
#End Region    ' IBorder

        End Class
        ''' <summary>
        ''' Built and painted the same way as customunderline, except that each underline spans the
        ''' full cell width, so the centring offset is always 0.
        ''' </summary>
        Public Class underlineborder
            Implements IBorder
            Private underlineCount As Integer
            Private m_Inset As Inset

            Private baseBorder As IBorder

            Public ReadOnly Property Inset() As Inset Implements IBorder.Inset
                Get
                    Return m_Inset
                End Get
            End Property

            Sub New(ByVal underlineCount As Integer, ByVal baseBorder As IBorder)
                If underlineCount < 1 Then
                    Throw New ArgumentException
                End If

                Dim baseInset As Inset
                If baseBorder Is Nothing Then
                    baseInset = New Inset(0, 0, 0, 0)
                Else
                    baseInset = baseBorder.Inset
                End If
                Me.underlineCount = underlineCount
                Me.baseBorder = baseBorder
                m_Inset = New Inset(baseInset.Left, baseInset.Top, baseInset.Right, Math.Max(baseInset.Bottom, 2 * underlineCount - 1))
            End Sub    'New

            Private Sub IBorder_Paint(ByVal g As System.Drawing.Graphics, ByVal x As Integer, ByVal y As Integer, ByVal width As Integer, ByVal height As Integer) Implements IBorder.Paint
                If (width > 0) And (height > 0) Then
                    Dim linesToPaint As Integer = Math.Min(2 * underlineCount - 1, height)
                    Dim underlineWidth As Integer = width
                    Dim underlineX As Integer = x + (width - underlineWidth) / 2
                    Dim underlineY As Integer = y + height - linesToPaint

                    ' Paint background on underline area - don't paint outside the inset area
                    g.FillRectangle(Brushes.White, x, underlineY, width, linesToPaint)

                    If Not baseBorder Is Nothing Then
                        ' paint base border
                        baseBorder.Paint(g, x, y, width, height)
                    End If

                    ' Paint underline(s)
                    While linesToPaint > 0
                        g.FillRectangle(Brushes.Red, underlineX, underlineY + linesToPaint - 1, underlineWidth, 1)
                        linesToPaint = linesToPaint - 2
                    End While    ' while
                End If
            End Sub
        End Class

        ''' <summary>
        ''' Draws a frame with thickened corners over a matte band. The band is 20 pixels deep with
        ''' the matte flag set and 8 without it, so a matte margin remains even without the flag.
        ''' Its Paint is public, unlike the private IBorder_Paint of the other classes.
        ''' </summary>
        Public Class AntiqueBorder
            Implements IBorder

            Private m_Inset As Inset
            Private m_clr As Color = System.Drawing.Color.Black
            Private _matteColor As Color = Color.White

            Public Sub New(ByVal c As Color, ByVal matte As Boolean, ByVal matteColor As Color)
                m_clr = c
                _matteColor = matteColor
                ' IIf returns Object, hence the CInt; all four sides get the same value.
                Dim i As Integer = CInt(IIf(matte, 20, 8))
                m_Inset = New Inset(i, i, i, i)
            End Sub

            Public ReadOnly Property Inset() As Inset Implements IBorder.Inset
                Get
                    Return m_Inset
                End Get
            End Property

            Public ReadOnly Property Color() As Color
                Get
                    Return m_clr
                End Get
            End Property

            Public ReadOnly Property MatteColor() As Color
                Get
                    Return _matteColor
                End Get
            End Property

            Sub Paint(ByVal g As System.Drawing.Graphics, ByVal x As Integer, ByVal y As Integer, ByVal width As Integer, ByVal height As Integer) Implements IBorder.Paint
                If width > 0 And height > 0 Then
                    ' The matte band, as wide as the inset, on each side.
                    Dim matPen As New Pen(_matteColor)
                    Dim matIns As Integer = Inset.Bottom
                    ' Each pass draws one 1-pixel column from the left edge and one from the
                    ' right, and the Min stops at the cell width. When the band is deeper than
                    ' half the cell, the two sides meet: a 30-pixel cell with a 20-pixel band is
                    ' filled completely.
                    For i As Integer = 0 To Math.Min(matIns, width) - 1
                        g.DrawLine(matPen, x + i, y, x + i, y + height - 1)
                        g.DrawLine(matPen, x + width - 1 - i, y, x + width - 1 - i, y + height - 1)
                    Next
                    For i As Integer = 0 To Math.Min(matIns, height) - 1
                        g.DrawLine(matPen, x, y + i, x + width - 1, y + i)
                        g.DrawLine(matPen, x, y + height - 1 - i, x + width - 1, y + height - 1 - i)
                    Next
                    matPen.Dispose()

                    Dim frameBrush As New SolidBrush(m_clr)
                    Dim matteBrush As New SolidBrush(_matteColor)
                    ' Bands of 3, 5 and 7 pixels, clamped to the cell.
                    Dim t1 As Integer = Math.Min(3, width)
                    Dim t2 As Integer = Math.Min(5, width)
                    Dim t3 As Integer = Math.Min(7, width)
                    Dim tt1 As Integer = Math.Min(3, height)
                    Dim tt2 As Integer = Math.Min(5, height)
                    Dim tt3 As Integer = Math.Min(7, height)

                    ' A 5-pixel matte band, whose outer 3 pixels the frame line then covers.
                    g.FillRectangle(matteBrush, x, y, t2, height)
                    g.FillRectangle(matteBrush, x, y, width, tt2)
                    g.FillRectangle(matteBrush, x + width - t2, y, t2, height)
                    g.FillRectangle(matteBrush, x, y + height - tt2, width, tt2)
                    ' The frame fills come after the matte fills so they cover the outer 3 pixels.
                    ' At width 100 with x at 0, the right frame line covers columns 97 to 99, and
                    ' the matte shows from column 96 inward.
                    g.FillRectangle(frameBrush, x, y, t1, height)
                    g.FillRectangle(frameBrush, x, y, width, tt1)
                    g.FillRectangle(frameBrush, x + width - t1, y, t1, height)
                    g.FillRectangle(frameBrush, x, y + height - tt1, width, tt1)

                    ' An L-shaped block at each corner.
                    g.FillRectangle(frameBrush, x, y, t3, tt2)
                    g.FillRectangle(frameBrush, x, y, t2, tt3)
                    ' Each corner gets a 7 by 5 block along the horizontal edge and a 5 by 7 block
                    ' along the vertical edge. At the top right of a 100-pixel cell, these cover
                    ' columns 93 to 99 on rows 0 to 4 and columns 95 to 99 on rows 0 to 6.
                    g.FillRectangle(frameBrush, x + width - t3, y, t3, tt2)
                    g.FillRectangle(frameBrush, x + width - t2, y, t2, tt3)
                    g.FillRectangle(frameBrush, x + width - t3, y + height - tt2, t3, tt2)
                    g.FillRectangle(frameBrush, x + width - t2, y + height - tt3, t2, tt3)
                    g.FillRectangle(frameBrush, x, y + height - tt2, t3, tt2)
                    g.FillRectangle(frameBrush, x, y + height - tt3, t2, tt3)

                    frameBrush.Dispose()
                    matteBrush.Dispose()
                End If
            End Sub
        End Class


        ''' <summary>
        ''' Draws a flat one-color frame over a matte band whose depth comes from the inset, which
        ''' is 0 without the matte flag. Paint is Overridable and forwards to InnerPaint, which does
        ''' all the drawing.
        ''' </summary>
        Public Class LineBorderNew
            Implements IBorder
            Private _color As System.Drawing.Color
            Private _thickness As Integer = 7
            Private _inset As Inset
            Private _matteColor As Color

            Public Sub New(ByVal color As Color, ByVal matte As Boolean, ByVal matteColor As Color)
                _color = color
                _matteColor = matteColor
                ' The inset is built from a single value, 20 with the matte flag and 0 without it.
                ' InnerPaint reads its Bottom as the matte depth.
                _inset = New Inset(CInt(IIf(matte, 20, 0)))
            End Sub

            Public ReadOnly Property Color() As Color
                Get
                    Return Me._color
                End Get
            End Property

            Public ReadOnly Property MatteColor() As Color
                Get
                    Return Me._matteColor
                End Get
            End Property

            Public ReadOnly Property Inset() As Inset Implements IBorder.Inset
                Get
                    Return _inset
                End Get
            End Property

            Public ReadOnly Property Thickness() As Integer
                Get
                    Return _thickness
                End Get
            End Property

            Public Overridable Sub Paint(ByVal g As Graphics, ByVal x As Integer, ByVal y As Integer, ByVal width As Integer, ByVal height As Integer) Implements IBorder.Paint
                ' The Integer arguments widen to Single, so InnerPaint works in Single
                ' coordinates.
                InnerPaint(g, x, y, width, height)
            End Sub

            ''' <summary>
            ''' Nothing checks for an empty rectangle. Every loop bound is Min(limit, size - 2), so
            ''' a cell 1 pixel across gets a bound of -1 and that loop does not run. Because the
            ''' bounds are inclusive, fill 0 still draws the outermost line on each side in the
            ''' matte color, and the frame loops then cover it.
            ''' </summary>
            Private Overloads Sub InnerPaint(ByVal g As Graphics, ByVal x As Single, ByVal y As Single, ByVal width As Single, ByVal height As Single)
                ' fil the inset corners with the matte color
                Dim i As Integer
                Dim p As New Pen(MatteColor)
                Dim fill As Integer = Inset.Bottom

                For i = 0 To CInt(Math.Min(fill, width - 2))
                    g.DrawLine(p, x + i, y, x + i, y + height - 1)
                Next

                For i = 0 To CInt(Math.Min(fill, height - 2))
                    g.DrawLine(p, x, y + i, x + width - 1, y + i)
                Next

                For i = 0 To CInt(Math.Min(fill, width - 2))
                    g.DrawLine(p, x + width - 1 - i, y, x + width - 1 - i, y + height - 1)
                Next

                For i = 0 To CInt(Math.Min(fill, height - 2))
                    g.DrawLine(p, x, y + height - 1 - i, x + width - 1, y + height - 1 - i)
                Next
                p.Dispose()
                p = New Pen(Color)

                ' Thickness 7 is an inclusive bound, so a cell at least 9 pixels across gets 8
                ' lines per side. On a 5-pixel-wide cell the bound becomes 3, and the left and
                ' right bands of 4 columns each overlap and fill the cell.
                For i = 0 To CInt(Math.Min(Thickness, width - 2))
                    g.DrawLine(p, x + i, y, x + i, y + height - 1)
                Next

                For i = 0 To CInt(Math.Min(Thickness, height - 2))
                    g.DrawLine(p, x, y + i, x + width - 1, y + i)
                Next

                For i = 0 To CInt(Math.Min(Thickness, width - 2))
                    g.DrawLine(p, x + width - 1 - i, y, x + width - 1 - i, y + height - 1)
                Next

                For i = 0 To CInt(Math.Min(Thickness, height - 2))
                    g.DrawLine(p, x, y + height - 1 - i, x + width - 1, y + height - 1 - i)
                Next
                p.Dispose()
            End Sub
        End Class 'LineBorderNew

        ''' <summary>
        ''' Draws a beveled frame seven 1-pixel rings deep over a matte band that is 20 pixels deep
        ''' with the matte flag and 0 without it. The shades come from ControlPaint: Dark on the
        ''' outer and inner rings, the color itself next, then Light, and LightLight on the middle
        ''' ring, so the frame brightens toward its center line.
        ''' </summary>
        Public Class GlossyBorder
            Implements IBorder

            Private m_clr As Color = System.Drawing.Color.Black
            Private m_Inset As Inset
            Private _matteColor As Color = Color.White

            Public Sub New(ByVal c As Color, ByVal matte As Boolean, ByVal matteColor As Color)
                m_clr = c
                Dim i As Integer = CInt(IIf(matte, 20, 0))
                _matteColor = matteColor
                m_Inset = New Inset(i, i, i, i)
            End Sub

            Public ReadOnly Property Inset() As Inset Implements IBorder.Inset
                Get
                    Return m_Inset
                End Get
            End Property

            Public ReadOnly Property Color() As Color
                Get
                    Return m_clr
                End Get
            End Property

            Public ReadOnly Property MatteColor() As Color
                Get
                    Return _matteColor
                End Get
            End Property

#Region "IBorder"
            ''' <summary>
            ''' The matte loops match LineBorderNew's with inclusive bounds, so with the flag off,
            ''' the single outer matte line is covered by the Dark ring.
            ''' </summary>
            Private Sub IBorder_Paint(ByVal g As System.Drawing.Graphics, ByVal x As Integer, ByVal y As Integer, ByVal width As Integer, ByVal height As Integer) Implements IBorder.Paint
                If (width > 0) And (height > 0) Then
                    'fil the inset corners with the matte color
                    Dim i As Integer
                    Dim p As New Pen(MatteColor)
                    Dim Fill As Integer = Inset.Bottom

                    For i = 0 To Math.Min(Fill, width - 2)
                        g.DrawLine(p, x + i, y, x + i, y + height - 1)
                    Next

                    For i = 0 To Math.Min(Fill, height - 2)
                        g.DrawLine(p, x, y + i, x + width - 1, y + i)
                    Next

                    For i = 0 To Math.Min(Fill, width - 2)
                        g.DrawLine(p, x + width - 1 - i, y, x + width - 1 - i, y + height - 1)
                    Next

                    For i = 0 To Math.Min(Fill, height - 2)
                        g.DrawLine(p, x, y + height - 1 - i, x + width - 1, y + height - 1 - i)
                    Next
                    p.Dispose()

                    Dim a As SolidBrush = New SolidBrush(m_clr)
                    Dim b As SolidBrush = New SolidBrush(ControlPaint.Light(m_clr))
                    Dim c As SolidBrush = New SolidBrush(ControlPaint.LightLight(m_clr))
                    Dim d As SolidBrush = New SolidBrush(ControlPaint.Dark(m_clr))

                    ' Ring k, for k from 0 to 6, starts k pixels in from each side and is 2k
                    ' pixels shorter than the cell, so the rings nest. At width 20, the innermost
                    ' top row spans x + 6 to x + 13. Each ring uses one brush on all four sides,
                    ' so the corners where its strips overlap keep the same color.
                    g.FillRectangle(d, x, y, width, 1)
                    g.FillRectangle(a, x + 1, y + 1, width - 2, 1)
                    g.FillRectangle(b, x + 2, y + 2, width - 4, 1)
                    g.FillRectangle(c, x + 3, y + 3, width - 6, 1)
                    g.FillRectangle(b, x + 4, y + 4, width - 8, 1)
                    g.FillRectangle(a, x + 5, y + 5, width - 10, 1)
                    g.FillRectangle(d, x + 6, y + 6, width - 12, 1)
                    g.FillRectangle(d, x, y + height - 1, width, 1)
                    g.FillRectangle(a, x + 1, y + height - 2, width - 2, 1)
                    g.FillRectangle(b, x + 2, y + height - 3, width - 4, 1)
                    g.FillRectangle(c, x + 3, y + height - 4, width - 6, 1)
                    g.FillRectangle(b, x + 4, y + height - 5, width - 8, 1)
                    g.FillRectangle(a, x + 5, y + height - 6, width - 10, 1)
                    g.FillRectangle(d, x + 6, y + height - 7, width - 12, 1)
                    g.FillRectangle(d, x, y, 1, height)
                    g.FillRectangle(a, x + 1, y + 1, 1, height - 2)
                    g.FillRectangle(b, x + 2, y + 2, 1, height - 4)
                    g.FillRectangle(c, x + 3, y + 3, 1, height - 6)
                    g.FillRectangle(b, x + 4, y + 4, 1, height - 8)
                    g.FillRectangle(a, x + 5, y + 5, 1, height - 10)
                    g.FillRectangle(d, x + 6, y + 6, 1, height - 12)
                    g.FillRectangle(d, x + width - 1, y, 1, height)
                    g.FillRectangle(a, x + width - 2, y + 1, 1, height - 2)
                    g.FillRectangle(b, x + width - 3, y + 2, 1, height - 4)
                    g.FillRectangle(c, x + width - 4, y + 3, 1, height - 6)
                    g.FillRectangle(b, x + width - 5, y + 4, 1, height - 8)
                    g.FillRectangle(a, x + width - 6, y + 5, 1, height - 10)
                    g.FillRectangle(d, x + width - 7, y + 6, 1, height - 12)
                    a.Dispose()
                    b.Dispose()
                    c.Dispose()
                    d.Dispose()
                End If
            End Sub
#End Region    ' IBorder
        End Class

End Namespace
