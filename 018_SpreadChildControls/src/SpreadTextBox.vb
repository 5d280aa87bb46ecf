' A TextBox made embeddable in a Spread sheet through IEmbeddedControlSupport, starting with
' activation RequiresEnabledAndVisible and with no moving or sizing. ControlPaint mirrors the live
' control's look: it fills the given area with BackColor and writes Text in ForeColor at the
' top-left. Because the TextChanged handler sets BackColor to beige, any text change also changes
' the painted background.
Imports System.Windows.Forms
Imports FarPoint.Win.Spread.DrawingSpace
Imports FarPoint.Win.Spread
Imports System.Drawing
Imports System.Drawing.Drawing2D

Public Class SpreadTextBox
    Inherits TextBox
    Implements IEmbeddedControlSupport
    Private _moving As Moving = Moving.None
    Private _sizing As Sizing = Sizing.None
    Private _activation As ChildActivationPolicy = ChildActivationPolicy.RequiresEnabledAndVisible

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

        ' The caller's clip is saved and narrowed to r with Intersect for the drawing. It is then
        ' restored with Replace, and the saved region is disposed.
        Dim clipRegion As Region = g.Clip

        'reset clip region
        g.SetClip(r, CombineMode.Intersect)

        'paint back color
        Using backBrush As New SolidBrush(Me.BackColor)
            g.FillRectangle(backBrush, r)
        End Using

        ' Text is drawn from r's corner with no layout rectangle, so text wider than r is cut off
        ' at the clip edge rather than wrapped.
        Using foreBrush As New SolidBrush(Me.ForeColor)
            g.DrawString(Me.Text, Me.Font, foreBrush, r.X, r.Y)
        End Using

        g.SetClip(clipRegion, CombineMode.Replace)
        clipRegion.Dispose()

    End Sub

    Sub New()
        MyBase.New()
    End Sub

    Public Sub Me_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles Me.TextChanged
        Me.BackColor = System.Drawing.Color.Beige
    End Sub

End Class
