Imports System.Windows.Forms
Imports FarPoint.Win.Spread.DrawingSpace
Imports FarPoint.Win.Spread
Imports System.Drawing
Imports System.Drawing.Drawing2D

Public Class SpreadComboBox
    Inherits ComboBox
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

        ' Set after the clip, so anything past the original r stays hidden.
        r.Width = Me.Width
        r.Height = Me.Height

        Using fillBrush As New SolidBrush(Color.Yellow)
            g.FillRectangle(fillBrush, r)
        End Using
        Using textBrush As New SolidBrush(Color.Black)
            g.DrawString("ComboBox", Me.Font, textBrush, r.X, r.Y)
        End Using
        ' Moves the button rectangle to the right end of the control-sized box. With a control 121
        ' wide and a caption button 18 wide, r.X grows by 103 and the button covers the last 18
        ' pixels. The button width follows the system caption button size, not the control.
        r.X += r.Width - SystemInformation.CaptionButtonSize.Width
        r.Width = SystemInformation.CaptionButtonSize.Width
        System.Windows.Forms.ControlPaint.DrawComboButton(g, r, ButtonState.Normal)

        g.SetClip(clipRegion, CombineMode.Replace)
        clipRegion.Dispose()
    End Sub

    Sub New()
        MyBase.New()
    End Sub

    Public Sub Me_SelectedValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles Me.SelectedValueChanged
        Me.BackColor = System.Drawing.Color.Orange
    End Sub

End Class
