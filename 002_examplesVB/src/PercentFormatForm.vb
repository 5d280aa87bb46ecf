Option Strict On
''' <summary>
''' Sample form whose menu items switch how one percent cell is displayed.
''' </summary>
Public Class PercentFormatForm

    Public Sub New()
        MyBase.New()

        '此调用是 Windows 窗体设计器所必需的。
        InitializeComponent()

    End Sub

  ''' <summary>
  ''' Each handler builds a new PercentCellType for cell (0, 0), replacing whatever format the
  ''' previous menu choice set there.
  ''' </summary>
  Private Sub MenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem2.Click
    Dim percentCell As New FarPoint.Win.Spread.CellType.PercentCellType
    percentCell.PositiveFormat = FarPoint.Win.Spread.CellType.PercentPositiveFormat.PercentSignAfter ' 34.00%
    FpSpread1.ActiveSheet.Cells(0, 0).CellType = percentCell ' apply cell type to specific cell
    ' The value is a fraction that the cell type shows times 100, so 0.34 displays as 34.00.
    FpSpread1.ActiveSheet.Cells(0, 0).Value = 0.34 ' set value of cell

  End Sub

  Private Sub MenuItem3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem3.Click
    Dim percentCell As New FarPoint.Win.Spread.CellType.PercentCellType
    percentCell.PositiveFormat = FarPoint.Win.Spread.CellType.PercentPositiveFormat.PercentSignAfterWithSpace ' 34.00 %
    FpSpread1.ActiveSheet.Cells(0, 0).CellType = percentCell ' apply cell type to specific cell
    FpSpread1.ActiveSheet.Cells(0, 0).Value = 0.34 ' set value of cell
  End Sub

  Private Sub MenuItem4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem4.Click
    Dim percentCell As New FarPoint.Win.Spread.CellType.PercentCellType
    percentCell.PositiveFormat = FarPoint.Win.Spread.CellType.PercentPositiveFormat.PercentSignBefore ' %34.00
    FpSpread1.ActiveSheet.Cells(0, 0).CellType = percentCell ' apply cell type to specific cell
    FpSpread1.ActiveSheet.Cells(0, 0).Value = 0.34 ' set value of cell

  End Sub

End Class
