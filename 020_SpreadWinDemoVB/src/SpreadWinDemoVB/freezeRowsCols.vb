' Binds a customer query to the spread on load; two buttons freeze the leading rows or columns
' picked in each combo box. Each click sets the frozen count, clears all shading, then shades only
' the frozen part silver.
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.CellType

Namespace SpreadWinDemoVB
Public Class freezeRowsCols

    Public Sub New()
        InitializeComponent()
    End Sub

    Private Sub freezeRowsCols_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        FpSpread1.DataSource = databinding.GetNWINDDataComplete("Select CompanyName, ContactName, ContactTitle, Country from Customers")
    End Sub

    Private Sub btnRow_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRow.Click
        ' With no selection the click does nothing; otherwise the selected item converts
        ' implicitly to the count.
        If cbRow.SelectedItem = "" Then
            Exit Sub
        Else
            FpSpread1.Sheets(0).FrozenRowCount = cbRow.SelectedItem
        End If

        Dim nOldCount As Integer
        Dim bkColor As System.Drawing.Color
        ' bkColor is never assigned, so its default Color value resets every row's shading.
        FpSpread1.Sheets(0).Rows(0, FpSpread1.Sheets(0).RowCount - 1).BackColor = bkColor
        nOldCount = cbRow.SelectedItem
        ' A count of zero skips shading; a count of 3 shades rows 0 to 2.
        If nOldCount > 0 Then
            FpSpread1.Sheets(0).Rows(0, nOldCount - 1).BackColor = Color.Silver
        End If
    End Sub

    Private Sub btnCol_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCol.Click
        If cbCol.SelectedItem = "" Then
            Exit Sub
        Else
            FpSpread1.Sheets(0).FrozenColumnCount = cbCol.SelectedItem
        End If

        Dim nOldCount As Integer
        Dim bkColor As System.Drawing.Color
        FpSpread1.Sheets(0).Columns(0, FpSpread1.Sheets(0).ColumnCount - 1).BackColor = bkColor
        nOldCount = cbCol.SelectedItem
        ' Columns follow the same rule.
        If nOldCount > 0 Then
            FpSpread1.Sheets(0).Columns(0, nOldCount - 1).BackColor = Color.Silver
        End If
    End Sub

End Class
End Namespace
