' A Button made embeddable in a Spread sheet through IEmbeddedControlSupport, with its move, size
' and activation settings kept in fields behind the interface properties. ControlPaint draws a
' fixed picture of a yellow-backed button. The click handler only sets the live control's
' BackColor, which ControlPaint does not read.
Imports System.Windows.Forms
Imports FarPoint.Win.Spread.DrawingSpace
Imports FarPoint.Win.Spread
Imports System.Drawing
Imports System.Drawing.Drawing2D

Public Class SpreadButton
    Inherits Button
    Implements IEmbeddedControlSupport

    ''' <summary>
    ''' Moving and sizing start at None, and only the CanMove and CanSize setters change them.
    ''' </summary>
    Private _moving As Moving = Moving.None
    Private _sizing As Sizing = Sizing.None
    Private _activation As ChildActivationPolicy = ChildActivationPolicy.RequiresEnabled

    Public Property ActivationPolicy() As ChildActivationPolicy Implements IEmbeddedControlSupport.ActivationPolicy
        Get
            Return _activation
        End Get
        Set(ByVal value As ChildActivationPolicy)
        End Set
    End Property

    Public Property CanMove() As Moving Implements IEmbeddedControlSupport.CanMove
        Get
            Return _moving
        End Get
        Set(ByVal value As Moving)
            _moving = value
        End Set
    End Property

    Public Property CanSize() As Sizing Implements IEmbeddedControlSupport.CanSize
        Get
            Return _sizing
        End Get
        Set(ByVal value As Sizing)
            _sizing = value
        End Set
    End Property


    ''' <summary>
    ''' Clips to r first and only then widens r to the control's own size, so a control larger than
    ''' the area is drawn at full size but cut off at r's edges. The caller's clip is restored at
    ''' the end.
    ''' </summary>
    Public Sub ControlPaint(ByVal g As Graphics, ByVal r As Rectangle, ByVal appearance As FarPoint.Win.Spread.Appearance, ByVal value As Object, ByVal isSelected As Boolean, ByVal isLocked As Boolean, ByVal zoomFactor As Single) Implements IEmbeddedControlSupport.ControlPaint

        Dim clipRegion As Region = g.Clip

        'reset clip region
        g.SetClip(r, CombineMode.Intersect)

        r.Width = Me.Width
        r.Height = Me.Height

        Using fillBrush As New SolidBrush(Color.Yellow)
            g.FillRectangle(fillBrush, r)
        End Using
        System.Windows.Forms.ControlPaint.DrawButton(g, r, ButtonState.All)

        g.SetClip(clipRegion, CombineMode.Replace)
        clipRegion.Dispose()
    End Sub

    Sub New()
        MyBase.New()
    End Sub

    Public Sub Me_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Click
        Me.BackColor = System.Drawing.Color.Red
    End Sub
End Class
