''' <summary>
''' Switches the horizontal and vertical scroll bar policies of FpSpread1 together, one menu handler
''' per policy. The AsNeeded handler first sizes the active sheet to 30 columns and 8 rows, so
''' whether each bar appears depends on that content overflowing the visible area. Another handler
''' resets the control to its initial state.
''' </summary>
Public Class ScrollBarPolicyForm
    Inherits System.Windows.Forms.Form

#Region " Windows 窗体设计器生成的代码 "

    Public Sub New()
        MyBase.New()

        '该调用是 Windows 窗体设计器所必需的。
        InitializeComponent()

    End Sub

#End Region

    Private Sub MenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem2.Click
        Me.FpSpread1.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.Always
        Me.FpSpread1.VerticalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.Always

    End Sub

    Private Sub MenuItem3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem3.Click
        ' A wide, short sheet: 30 columns are more likely to overflow the width than 8 rows the
        ' height.
        Me.FpSpread1.ActiveSheet.ColumnCount = 30
        Me.FpSpread1.ActiveSheet.RowCount = 8
        Me.FpSpread1.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.AsNeeded
        Me.FpSpread1.VerticalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.AsNeeded

    End Sub

    Private Sub MenuItem4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem4.Click
        Me.FpSpread1.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.Never
        Me.FpSpread1.VerticalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.Never

    End Sub

    Private Sub MenuItem5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem5.Click
        ' Resetting also undoes the policies and the row and column counts set by the other
        ' handlers.
        Me.FpSpread1.Reset()
    End Sub
End Class
