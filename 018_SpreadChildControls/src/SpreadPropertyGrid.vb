' A PropertyGrid made embeddable in a Spread sheet through IEmbeddedControlSupport. It starts with
' activation RequiresEnabledAndVisible rather than RequiresEnabled, and with moving and sizing set
' to None. Its ControlPaint fills the whole given rectangle with the grid's BackColor and writes
' the fixed label PropertyGrid in white at the top-left. The class declares no constructor or
' event handlers of its own.
Imports System.Windows.Forms
Imports FarPoint.Win.Spread.DrawingSpace
Imports FarPoint.Win.Spread
Imports System.Drawing
Imports System.Drawing.Drawing2D

Public Class SpreadPropertyGrid
    Inherits PropertyGrid
    Implements IEmbeddedControlSupport

    Private _moving As Moving = Moving.None
    Private _sizing As Sizing = Sizing.None
    Private _activation As ChildActivationPolicy = ChildActivationPolicy.RequiresEnabledAndVisible

    Public Overridable Property ActivationPolicy() As ChildActivationPolicy Implements FarPoint.Win.Spread.DrawingSpace.IEmbeddedControlSupport.ActivationPolicy
        Get
            Return _activation
        End Get
        Set(ByVal value As ChildActivationPolicy)
            _activation = value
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

        ' Turns the cell value into text: Nothing leaves text as Nothing, a String is taken as it
        ' is, and anything else goes through ToString.
        Dim text As String = Nothing
        If Not value Is Nothing Then
            If TypeOf value Is String Then
                text = CStr(value)
            Else
                text = value.ToString()
            End If
        End If

        Dim clipRegion As Region = g.Clip

        'reset clip region
        g.SetClip(r, CombineMode.Intersect)

        'draw background
        Using backBrush As New SolidBrush(Me.BackColor)
            ' r is never resized here, so the fill covers the whole given area, trimmed only by
            ' the caller's clip.
            g.FillRectangle(backBrush, r)
        End Using

        Using textBrush As New SolidBrush(System.Drawing.Color.White)
            g.DrawString("PropertyGrid", Me.Font, textBrush, r.X, r.Y)
        End Using

        g.SetClip(clipRegion, CombineMode.Replace)
        clipRegion.Dispose()

    End Sub
End Class
