Imports FarPoint.Win.Spread

''' <summary>
''' Sizes rows and columns to what they show: the preferred width and height the sheet works out
''' for A1, the preferred size of the cell, and bound columns sized to their data.
''' </summary>
Public Class AutoSizeForm

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    Private Sub MenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem2.Click
        'GetPreferredColumnWidth
        FpSpread1.ActiveSheet.Cells(0, 0).Text = "A column sized to its longest text"
        FpSpread1.ActiveSheet.Columns(0).Width = FpSpread1.ActiveSheet.GetPreferredColumnWidth(0)
        ListBox1.Items.Add(FpSpread1.ActiveSheet.Columns(0).Width.ToString())
    End Sub

    Private Sub MenuItem3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem3.Click
        'GetPreferredRowHeight
        FpSpread1.ActiveSheet.Cells(0, 0).Text = "Tall"
        FpSpread1.ActiveSheet.Cells(0, 0).Font = New Font("Arial", 24)
        FpSpread1.ActiveSheet.Rows(0).Height = FpSpread1.ActiveSheet.GetPreferredRowHeight(0)
        ListBox1.Items.Add(FpSpread1.ActiveSheet.Rows(0).Height.ToString())
    End Sub

    Private Sub MenuItem4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem4.Click
        'GetPreferredCellSize
        FpSpread1.ActiveSheet.Cells(0, 0).Text = "Preferred size"
        Dim size As Size = FpSpread1.ActiveSheet.GetPreferredCellSize(0, 0)
        ListBox1.Items.Add(size.ToString())
    End Sub

    Private Sub MenuItem5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem5.Click
        'DataAutoSizeColumns: bound columns take the width of their data
        Dim table As New DataTable("Cities")
        table.Columns.Add("Name")
        table.Columns.Add("Country")
        table.Rows.Add(New Object() {"Rio de Janeiro", "Brazil"})
        table.Rows.Add(New Object() {"Kuala Lumpur", "Malaysia"})
        FpSpread1.ActiveSheet.DataAutoSizeColumns = True
        FpSpread1.ActiveSheet.DataSource = table
        ListBox1.Items.Add(FpSpread1.ActiveSheet.Columns(0).Width.ToString())
    End Sub

    Private Sub MenuItem6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem6.Click
        FpSpread1.Reset()
        ListBox1.Items.Clear()
    End Sub
End Class
