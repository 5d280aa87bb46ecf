' Menu handlers let the user place the spread control's split boxes at the leading or trailing
' end, and show them always, only as needed, or never. Every handler sets the column and row
' properties together, so both split boxes always share one setting. Placement and visibility are
' set independently, and each click overwrites only its own pair.
Imports FarPoint.Win
Imports FarPoint.Win.Spread

Partial Public Class SBAPForm

    Public Sub New()
        MyBase.New()

        '該呼叫是 Windows Form 設計工具所需的。
        InitializeComponent()

    End Sub

#Region " Menu "
    Private Sub MenuItem3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem3.Click
        ' Only the placement changes here, so a policy of Never set earlier still keeps both boxes
        ' hidden.
        FpSpread1.ColumnSplitBoxAlignment = SplitBoxAlignment.Leading
        FpSpread1.RowSplitBoxAlignment = SplitBoxAlignment.Leading
    End Sub
    Private Sub MenuItem4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem4.Click
        FpSpread1.ColumnSplitBoxAlignment = SplitBoxAlignment.Trailing
        FpSpread1.RowSplitBoxAlignment = SplitBoxAlignment.Trailing
    End Sub
    Private Sub MenuItem5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem5.Click
        FpSpread1.ColumnSplitBoxPolicy = SplitBoxPolicy.Always
        FpSpread1.RowSplitBoxPolicy = SplitBoxPolicy.Always
    End Sub
    Private Sub MenuItem6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem6.Click
        ' AsNeeded lets the control decide when each box appears.
        FpSpread1.ColumnSplitBoxPolicy = SplitBoxPolicy.AsNeeded
        FpSpread1.RowSplitBoxPolicy = SplitBoxPolicy.AsNeeded
    End Sub
    Private Sub MenuItem7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem7.Click
        FpSpread1.ColumnSplitBoxPolicy = SplitBoxPolicy.Never
        FpSpread1.RowSplitBoxPolicy = SplitBoxPolicy.Never
    End Sub
#End Region

End Class
