' Menu handlers that each show one of the active sheet's document models in FpSpread1 by changing
' one model at index 0 or cell (0,0). They cover axis sizes, header text, spans, direct styles,
' data and selection. Every handler except the last reads FpSpread1.ActiveSheet.Models afresh, so
' its change lands on whichever sheet is active at the click. The last handler resets FpSpread1
' and clears ListBox1.
Option Strict Off
Option Explicit On 

Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.Model
Imports System.ComponentModel
Imports FarPoint.Win
Imports System.Drawing.Printing


Public Class DocumentModelForm

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub
    
    Private Sub MenuItem3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem3.Click
        ' The new instance is replaced at once by the sheet's own Models, so the calls below
        ' change the live sheet rather than a detached copy.
        Dim docModels As New FarPoint.Win.Spread.SheetView.DocumentModels
        docModels = FpSpread1.ActiveSheet.Models
        ' Sets the width of column 0 in the data area to 120.
        docModels.ColumnAxis.SetSize(0, 120)
    End Sub
    Private Sub MenuItem4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem4.Click
        Dim docModels As New FarPoint.Win.Spread.SheetView.DocumentModels
        docModels = FpSpread1.ActiveSheet.Models

        ' Writes the caption of column header cell row 0, column 0, so the first column shows "Col
        ' 1" in place of its default header label.
        docModels.ColumnHeaderData.SetValue(0, 0, "Col 1")
      
    End Sub

    Private Sub MenuItem5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem5.Click
        Dim docModels As New FarPoint.Win.Spread.SheetView.DocumentModels
        docModels = FpSpread1.ActiveSheet.Models
        ' Sets the height of column header row 0 to 120.
        docModels.ColumnHeaderRowAxis.SetSize(0, 120)

    End Sub

    Private Sub MenuItem6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem6.Click
        Dim docModels As New FarPoint.Win.Spread.SheetView.DocumentModels
        docModels = FpSpread1.ActiveSheet.Models
        ' The span below covers two header rows, so the header gets four rows first and the span
        ' stays inside existing rows.
        FpSpread1.ActiveSheet.ColumnHeader.RowCount = 4
        ' Arguments are row, column, row count, column count: header cells rows 0–1, columns 0–1
        ' are joined into one cell.
        docModels.ColumnHeaderSpan.Add(0, 0, 2, 2)
    End Sub

    Private Sub MenuItem7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem7.Click
        Dim docModels As New FarPoint.Win.Spread.SheetView.DocumentModels
        docModels = FpSpread1.ActiveSheet.Models
        Dim styleinfo1 As New StyleInfo

        styleinfo1.BackColor = Color.Red
        ' Only BackColor is set on styleinfo1, so header cell (0,0) turns red.
        docModels.ColumnHeaderStyle.SetDirectInfo(0, 0, styleinfo1)

    End Sub

    Private Sub MenuItem8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem8.Click
        Dim docModels As New FarPoint.Win.Spread.SheetView.DocumentModels
        docModels = FpSpread1.ActiveSheet.Models
        ' Puts the text "DataTest" into data cell row 0, column 0.
        docModels.Data.SetValue(0, 0, "DataTest")
    End Sub

    Private Sub MenuItem9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem9.Click
        Dim docModels As New FarPoint.Win.Spread.SheetView.DocumentModels
        docModels = FpSpread1.ActiveSheet.Models
        ' Sets the height of data row 0 to 60.
        docModels.RowAxis.SetSize(0, 60)
    End Sub

    Private Sub MenuItem10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem10.Click
        Dim docModels As New FarPoint.Win.Spread.SheetView.DocumentModels
        docModels = FpSpread1.ActiveSheet.Models
        ' Sets the width of row header column 0 to 120.
        docModels.RowHeaderColumnAxis.SetSize(0, 120)
    End Sub

    Private Sub MenuItem11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem11.Click
        Dim docModels As New FarPoint.Win.Spread.SheetView.DocumentModels
        docModels = FpSpread1.ActiveSheet.Models
        ' Writes "Row 1" as the label of row header cell row 0, column 0.
        docModels.RowHeaderData.SetValue(0, 0, "Row 1")

    End Sub

    Private Sub MenuItem12_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem12.Click
        Dim docModels As New FarPoint.Win.Spread.SheetView.DocumentModels
        docModels = FpSpread1.ActiveSheet.Models
        ' Row header spans need row header columns, so four are created before a span two columns
        ' wide is added.
        FpSpread1.ActiveSheet.RowHeaderColumnCount = 4
        docModels.RowHeaderSpan.Add(0, 0, 2, 2)
    End Sub

    Private Sub MenuItem13_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem13.Click
        Dim docModels As New FarPoint.Win.Spread.SheetView.DocumentModels
        docModels = FpSpread1.ActiveSheet.Models
        Dim styleinfo1 As New StyleInfo

        styleinfo1.BackColor = Color.Red
        ' Gives row header cell (0,0) a red background through a direct style.
        docModels.RowHeaderStyle.SetDirectInfo(0, 0, styleinfo1)
    End Sub

    Private Sub MenuItem14_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem14.Click
        Dim docModels As New FarPoint.Win.Spread.SheetView.DocumentModels
        docModels = FpSpread1.ActiveSheet.Models
        ' Selects the block starting at cell (0,0) that is two rows by two columns, i.e. rows 0–1
        ' and columns 0–1.
        docModels.Selection.AddSelection(0, 0, 2, 2)
    End Sub

    Private Sub MenuItem15_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem15.Click
        Dim docModels As New FarPoint.Win.Spread.SheetView.DocumentModels
        docModels = FpSpread1.ActiveSheet.Models

        ' Joins data cells rows 0–2, columns 0–2 into one 3×3 cell anchored at (0,0).
        docModels.Span.Add(0, 0, 3, 3)
    End Sub

    Private Sub MenuItem16_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem16.Click
        Dim docModels As New FarPoint.Win.Spread.SheetView.DocumentModels
        docModels = FpSpread1.ActiveSheet.Models
        Dim styleinfo1 As New StyleInfo

        styleinfo1.BackColor = Color.Red
        ' Gives data cell (0,0) a red background through a direct style.
        docModels.Style.SetDirectInfo(0, 0, styleinfo1)
    End Sub


    
    Private Sub MenuItem17_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem17.Click
        ' Returns FpSpread1 to its default state, undoing what the other handlers changed.
        FpSpread1.Reset()
        Me.ListBox1.Items.Clear()
    End Sub
End Class
