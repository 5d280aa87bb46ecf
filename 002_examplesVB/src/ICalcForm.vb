' Demonstrates formula calculation on the spreadsheet control through menu handlers. Each handler
' fills A1 and B1, places formulas, asks a yes/no question, and then changes B1 under a chosen
' calculation mode. The sheet's data model, reached through ICalculationSupport, triggers
' recalculation or switches automatic calculation. A fourth handler resets the control.
Imports FarPoint.Win.Spread
Imports System.Windows.Forms

Public Class ICalcForm
    Inherits System.Windows.Forms.Form

#Region " Windows 窗体设计器生成的代码 "

    Public Sub New()
        MyBase.New()

        '该调用是 Windows 窗体设计器所必需的。
        InitializeComponent()

        'InitializeComponent() 调用之后添加任何初始化

    End Sub

#End Region

    Private Sub MenuItem3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem3.Click
        FpSpread1.ActiveSheet.SetValue(0, 0, 20)
        FpSpread1.ActiveSheet.SetValue(0, 1, 10)
        ' Row and column indexes are zero-based, so (3, 0) is A4; with A1 = 20 and B1 = 10 it
        ' shows 30.
        FpSpread1.ActiveSheet.SetFormula(3, 0, "SUM(A1,B1)")
        Dim dr As DialogResult = MessageBox.Show("是否重新计算公式？", "重新计算", MessageBoxButtons.YesNo)
        If dr = DialogResult.Yes Then
            ' With automatic calculation off, setting B1 to 100 does not update A4 by itself; the
            ' explicit Recalculate call then gives 20 + 100 = 120.
            FpSpread1.ActiveSheet.AutoCalculation = False
            FpSpread1.ActiveSheet.SetValue(0, 1, 100)
            Dim ics As FarPoint.Win.Spread.Model.ICalculationSupport = FpSpread1.ActiveSheet.Models.Data
            ics.Recalculate()
        End If
    End Sub

    Private Sub MenuItem4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem4.Click
        FpSpread1.ActiveSheet.SetValue(0, 0, 20)
        FpSpread1.ActiveSheet.SetValue(0, 1, 10)
        FpSpread1.ActiveSheet.SetFormula(3, 0, "SUM(A1,B1)")
        ' After B1 becomes 100 and RecalculateAll runs, A4 reads 120 and A5 reads 20 * 100 = 2000.
        FpSpread1.ActiveSheet.SetFormula(4, 0, "A1*B1")
        Dim dr As DialogResult = MessageBox.Show("是否重新计算公式?", "重新计算", MessageBoxButtons.YesNo)
        If dr = DialogResult.Yes Then
            FpSpread1.ActiveSheet.AutoCalculation = False
            FpSpread1.ActiveSheet.SetValue(0, 1, 100)
            Dim ics As FarPoint.Win.Spread.Model.ICalculationSupport = FpSpread1.ActiveSheet.Models.Data
            ics.RecalculateAll()
        End If
    End Sub

    Private Sub MenuItem6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem6.Click
        FpSpread1.ActiveSheet.SetValue(0, 0, 10)
        FpSpread1.ActiveSheet.SetValue(0, 1, 20)
        FpSpread1.ActiveSheet.SetFormula(3, 0, "SUM(A1,B1)")
        Dim dr As DialogResult = MessageBox.Show("是否自动计算公式?", "自动计算", MessageBoxButtons.YesNo)
        If dr = DialogResult.Yes Then
            Dim ics As FarPoint.Win.Spread.Model.ICalculationSupport = FpSpread1.ActiveSheet.Models.Data
            ' With automatic calculation on, setting B1 to 50 changes A4 from 30 to 60
            ' immediately.
            ics.AutoCalculation = True
            FpSpread1.ActiveSheet.SetValue(0, 1, 50)
        ElseIf dr = DialogResult.No Then
            Dim ics As FarPoint.Win.Spread.Model.ICalculationSupport = FpSpread1.ActiveSheet.Models.Data
            ' With automatic calculation off, A4 keeps showing 30 after B1 changes.
            ics.AutoCalculation = False
            FpSpread1.ActiveSheet.SetValue(0, 1, 50)
        End If
    End Sub

    Private Sub MenuItem7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem7.Click
        FpSpread1.Reset()
    End Sub
End Class
