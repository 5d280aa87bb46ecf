' A RadioButton made embeddable in a Spread sheet through IEmbeddedControlSupport, with its move,
' size and activation flags held in fields behind overridable properties. ControlPaint draws a
' small radio glyph at the top-left of the given area, filled when Checked, and then writes the
' control's Text just to its right. Every CheckedChanged sets the live control's BackColor to
' plum, whether the button becomes checked or unchecked, but the painted picture does not use that
' color.
Imports System.Windows.Forms
Imports FarPoint.Win.Spread.DrawingSpace
Imports FarPoint.Win.Spread
Imports System.Drawing
Imports System.Drawing.Drawing2D

Public Class SpreadRadioButton
    Inherits RadioButton
    Implements IEmbeddedControlSupport
    Private _moving As Moving = Moving.None
    Private _sizing As Sizing = Sizing.None
    Private _activation As ChildActivationPolicy = ChildActivationPolicy.RequiresEnabled

    Public Overridable Property ActivationPolicy() As ChildActivationPolicy Implements FarPoint.Win.Spread.DrawingSpace.IEmbeddedControlSupport.ActivationPolicy
        Get
            Return _activation
        End Get
        Set(ByVal value As ChildActivationPolicy)
        End Set
    End Property

    Public Overridable Property CanMove() As Moving Implements FarPoint.Win.Spread.DrawingSpace.IEmbeddedControlSupport.CanMove
        Get
            Return _moving
        End Get
        Set(ByVal value As Moving)
            _moving = value
        End Set
    End Property

    Public Overridable Property CanSize() As Sizing Implements FarPoint.Win.Spread.DrawingSpace.IEmbeddedControlSupport.CanSize
        Get
            Return _sizing
        End Get
        Set(ByVal value As Sizing)
            _sizing = value
        End Set
    End Property

    Public Sub ControlPaint(ByVal g As Graphics, ByVal r As Rectangle, ByVal appearance As FarPoint.Win.Spread.Appearance, ByVal value As Object, ByVal isSelected As Boolean, ByVal isLocked As Boolean, ByVal zoomFactor As Single) Implements IEmbeddedControlSupport.ControlPaint

        Dim clipRegion As Region = g.Clip

        'reset clip region
        g.SetClip(r, CombineMode.Intersect)

        ' Caps the glyph box at 12 by 16. A 100 by 20 control gets a 12 by 16 box, while an 8 by
        ' 10 control keeps 8 by 10.
        r.Width = Math.Min(Me.Width, 12)
        r.Height = Math.Min(Me.Height, 16)

        If Me.Checked Then
            System.Windows.Forms.ControlPaint.DrawRadioButton(g, r, ButtonState.Checked)
        Else
            System.Windows.Forms.ControlPaint.DrawRadioButton(g, r, ButtonState.Normal)
        End If

        'draw text
        If Me.ForeColor.IsEmpty Then
            Using textBrush As New SolidBrush(Color.Black)
                g.DrawString(Me.Text, Me.Font, textBrush, r.X + r.Width, r.Y)
            End Using
        Else
            Using textBrush As New SolidBrush(Me.ForeColor)
                g.DrawString(Me.Text, Me.Font, textBrush, r.X + r.Width, r.Y)
            End Using
        End If

        g.SetClip(clipRegion, CombineMode.Replace)
        clipRegion.Dispose()

    End Sub

    Sub New()
        MyBase.New()
    End Sub

    Public Sub Me_CheckChanged(ByVal sender As Object, ByVal e As EventArgs) Handles Me.CheckedChanged
        Me.BackColor = System.Drawing.Color.Plum
    End Sub
End Class
