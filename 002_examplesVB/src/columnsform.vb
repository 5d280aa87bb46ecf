' Menu handlers on a form each run one operation on the columns of FpSpread1's active sheet. The
' handlers are independent and share only the spread and ListBox1. The default and parent handlers
' append text to the list box, and the reset handler restores the spread and empties the list.
Imports System
Imports System.Drawing
Imports System.ComponentModel

Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.CellType

Public Class ColumnsForm

	Public Sub New()
		MyBase.New()

		'This call is required by the Windows Form Designer.
		InitializeComponent()

		'Add any initialization after the InitializeComponent() call

	End Sub

    Private Sub MenuItem4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem4.Click
        ' add   
        FpSpread1.ActiveSheet.ColumnCount = 1
        ' Setting the count to one first makes sure column index 0 exists before Add is called on
        ' it.
        FpSpread1.ActiveSheet.Columns(0).Add()
    End Sub

    Private Sub MenuItem5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem5.Click
        ' remove   
        FpSpread1.ActiveSheet.Columns.Remove(0, 400)
    End Sub

    Private Sub MenuItem6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem6.Click
        ' count
        FpSpread1.ActiveSheet.Columns.Count = 5
    End Sub

    Private Sub MenuItem7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem7.Click
        ' default
        ListBox1.Items.Add(FpSpread1.ActiveSheet.Columns.Default.ToString)
    End Sub

    Private Sub MenuItem8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem8.Click
        ' item propety
        FpSpread1.ActiveSheet.Columns(0).BackColor = Color.Teal
        ' The two-argument indexer addresses a range of columns starting at column 1, so one
        ' assignment colors all of them.
        FpSpread1.ActiveSheet.Columns(1, 2).BackColor = Color.DarkSeaGreen
    End Sub

    Private Sub MenuItem9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem9.Click
        ' parent
        ListBox1.Items.Add(FpSpread1.ActiveSheet.Columns.Parent.ToString)
    End Sub

    Private Sub MenuItem10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem10.Click
        ' reset
        FpSpread1.Reset()
        ' The list box is a separate control, so resetting the spread leaves its earlier text in
        ' place until it is cleared here.
        ListBox1.Items.Clear()
    End Sub
End Class
