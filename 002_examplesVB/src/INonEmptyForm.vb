Imports FarPoint.Win.Spread.Model

''' <summary>
''' How far a model's data reaches: the number of rows and columns up to the last one that holds
''' a value.
''' </summary>
Public Class INonEmptyForm

    Public Sub New()
        MyBase.New()
        InitializeComponent()
        FpSpread1.ActiveSheet.Cells(3, 2).Text = "C4"
        FpSpread1.ActiveSheet.Cells(6, 1).Text = "B7"
    End Sub

    Private Sub MenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem2.Click
        Dim cells As INonEmptyCells = FpSpread1.ActiveSheet.Models.Data
        ListBox1.Items.Add("NonEmptyRowCount = " & cells.NonEmptyRowCount.ToString())
    End Sub

    Private Sub MenuItem3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem3.Click
        Dim cells As INonEmptyCells = FpSpread1.ActiveSheet.Models.Data
        ListBox1.Items.Add("NonEmptyColumnCount = " & cells.NonEmptyColumnCount.ToString())
    End Sub

    Private Sub MenuItem4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem4.Click
        FpSpread1.Reset()
        ListBox1.Items.Clear()
    End Sub
End Class
