''' <summary>
''' Shows negative-number formats in a spreadsheet control. Each handler from MenuItem2 to MenuItem7
''' builds a number cell type with one negative format, applies it to the top-left cell of the
''' active sheet and writes -50 there. All of them share that one cell, so the latest click decides
''' how it looks, and MenuItem8 resets the control.
''' </summary>
Public Class NegFormatForm

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    Private Sub MenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem2.Click
        ' A new cell type is created on every click rather than reused, so settings from an
        ' earlier choice never carry over; these handlers differ only in the negative format.
        Dim objRule As New FarPoint.Win.Spread.CellType.NumberCellType
        objRule.NegativeFormat = FarPoint.Win.Spread.CellType.NegativeFormat.SignAfter
        ' Cells(0, 0) is the first row and column; the type is set first, then the negative value
        ' -50 gives the format something to show.
        Me.FpSpread1.ActiveSheet.Cells(0, 0).CellType = objRule
        Me.FpSpread1.ActiveSheet.Cells(0, 0).Value = -50

    End Sub

    Private Sub MenuItem3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem3.Click
        Dim objRule As New FarPoint.Win.Spread.CellType.NumberCellType
        objRule.NegativeFormat = FarPoint.Win.Spread.CellType.NegativeFormat.SignAfterWithSpace
        Me.FpSpread1.ActiveSheet.Cells(0, 0).CellType = objRule
        Me.FpSpread1.ActiveSheet.Cells(0, 0).Value = -50

    End Sub

    Private Sub MenuItem4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem4.Click
        Dim objRule As New FarPoint.Win.Spread.CellType.NumberCellType
        objRule.NegativeFormat = FarPoint.Win.Spread.CellType.NegativeFormat.SignBefore
        Me.FpSpread1.ActiveSheet.Cells(0, 0).CellType = objRule
        Me.FpSpread1.ActiveSheet.Cells(0, 0).Value = -50

    End Sub

    Private Sub MenuItem5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem5.Click
        Dim objRule As New FarPoint.Win.Spread.CellType.NumberCellType
        objRule.NegativeFormat = FarPoint.Win.Spread.CellType.NegativeFormat.SignBeforeWithSpace
        Me.FpSpread1.ActiveSheet.Cells(0, 0).CellType = objRule
        Me.FpSpread1.ActiveSheet.Cells(0, 0).Value = -50

    End Sub

    Private Sub MenuItem6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem6.Click
        Dim objRule As New FarPoint.Win.Spread.CellType.NumberCellType
        objRule.NegativeFormat = FarPoint.Win.Spread.CellType.NegativeFormat.Parentheses
        Me.FpSpread1.ActiveSheet.Cells(0, 0).CellType = objRule
        Me.FpSpread1.ActiveSheet.Cells(0, 0).Value = -50

    End Sub

    Private Sub MenuItem7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem7.Click
        Dim objRule As New FarPoint.Win.Spread.CellType.NumberCellType
        ' UseRegional takes the negative format from the system's regional settings, so how -50
        ' appears depends on the machine.
        objRule.NegativeFormat = FarPoint.Win.Spread.CellType.NegativeFormat.UseRegional
        Me.FpSpread1.ActiveSheet.Cells(0, 0).CellType = objRule
        Me.FpSpread1.ActiveSheet.Cells(0, 0).Value = -50

    End Sub

    Private Sub MenuItem8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem8.Click
        ' Reset returns the whole control to its defaults, dropping the cell type and value the
        ' other handlers set.
        Me.FpSpread1.Reset()

    End Sub
End Class
