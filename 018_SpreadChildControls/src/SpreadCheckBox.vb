' A CheckBox made embeddable in a Spread sheet through IEmbeddedControlSupport, with its move,
' size and activation flags kept in fields behind overridable properties. ControlPaint draws only
' a check glyph sized to the control, checked or unchecked according to CheckState. The
' CheckStateChanged handler recolors the live control green or coral, but the painted glyph does
' not use BackColor.
Imports System.Windows.Forms
Imports FarPoint.Win.Spread.DrawingSpace
Imports FarPoint.Win.Spread
Imports System.Drawing
Imports System.Drawing.Drawing2D

Public Class SpreadCheckBox
    Inherits CheckBox
    Implements IEmbeddedControlSupport
    ''' <summary>
    ''' The defaults are no moving, no sizing and activation RequiresEnabled, and all three can be
    ''' changed through the properties below.
    ''' </summary>
    Private _moving As Moving = Moving.None
    Private _sizing As Sizing = Sizing.None
    Private _activation As ChildActivationPolicy = ChildActivationPolicy.RequiresEnabled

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

        ' The clip is saved before narrowing so the exact caller clip can be put back with Replace
        ' at the end. Intersect keeps drawing inside both that clip and r.
        Dim clipRegion As Region = g.Clip
        'reset clip region
        g.SetClip(r, CombineMode.Intersect)

        r.Width = Me.Width
        r.Height = Me.Height

        ' The glyph state comes from the control's CheckState, not from selection on the sheet.
        If Me.CheckState = CheckState.Checked Then
            System.Windows.Forms.ControlPaint.DrawCheckBox(g, r, ButtonState.Checked)
        Else
            ' Unchecked and Indeterminate both take this branch and draw an empty box.
            System.Windows.Forms.ControlPaint.DrawCheckBox(g, r, ButtonState.Normal)
        End If

        g.SetClip(clipRegion, CombineMode.Replace)
        clipRegion.Dispose()

    End Sub

    Sub New()
        MyBase.New()
    End Sub

    Public Sub Me_CheckStateChanged(ByVal sender As Object, ByVal e As EventArgs) Handles Me.CheckStateChanged
        If Me.CheckState = CheckState.Checked Then
            Me.BackColor = Color.Green
        Else
            Me.BackColor = Color.Coral
        End If
    End Sub
End Class
