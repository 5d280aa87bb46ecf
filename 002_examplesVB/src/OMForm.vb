' Switches how the spreadsheet's active sheet responds to mouse and keyboard, one menu item per
' operation mode, and shows that mode's description in Label1. Every handler works on the same two
' controls, FpSpread1's active sheet and Label1, so each menu choice simply replaces whatever mode
' and text the previous one set. The last handler resets the whole spreadsheet instead of choosing
' a mode.
Imports FarPoint.Win.Spread
Public Class OMForm

    Public Sub New()
        InitializeComponent()
    End Sub

    Private Sub MenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem2.Click
        ' The mode is set on ActiveSheet only, so any other sheet in the control keeps its own
        ' operation mode.
        FpSpread1.ActiveSheet.OperationMode = FarPoint.Win.Spread.OperationMode.ExtendedSelect
        Label1.Text = MenuItem2.Text & " - Users can select multiple discontiguous rows in the spreadsheet, similar to an extended-select list box."
    End Sub

    Private Sub MenuItem3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem3.Click
        FpSpread1.ActiveSheet.OperationMode = FarPoint.Win.Spread.OperationMode.MultiSelect
        Label1.Text = MenuItem3.Text & " - Users can select multiple contiguous rows in the spreadsheet, similar to a multi-select list box."
    End Sub

    Private Sub MenuItem4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem4.Click
        FpSpread1.ActiveSheet.OperationMode = FarPoint.Win.Spread.OperationMode.Normal
        Label1.Text = MenuItem4.Text & " - (Default) Performs default spreadsheet operations."
    End Sub

    Private Sub MenuItem5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem5.Click
        ' The label text is built from the menu item's own caption, so renaming the menu item
        ' changes the displayed heading too.
        FpSpread1.ActiveSheet.OperationMode = FarPoint.Win.Spread.OperationMode.ReadOnly
        Label1.Text = MenuItem5.Text & " - Sets spreadsheet to read-only mode (Within this mode, there is no current active cell)."
    End Sub

    Private Sub MenuItem6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem6.Click
        FpSpread1.ActiveSheet.OperationMode = FarPoint.Win.Spread.OperationMode.RowMode
        Label1.Text = MenuItem6.Text & " - Users can select rows in the spreadsheet, and edit individual cells in rows by double-clicking the cell."
    End Sub

    Private Sub MenuItem7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem7.Click
        FpSpread1.ActiveSheet.OperationMode = FarPoint.Win.Spread.OperationMode.SingleSelect
        Label1.Text = MenuItem7.Text & " - Users can select single rows in the spreadsheet, similar to a single-selection list box."
    End Sub

    Private Sub MenuItem8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem8.Click
        ' Reset returns the entire control to its defaults, not just the operation mode, so any
        ' sheet data and settings are lost as well.
        FpSpread1.Reset()
        ' Cleared because no specific mode is selected after a reset.
        Label1.Text = ""
    End Sub

End Class
