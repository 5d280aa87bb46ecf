' Shows Spread row filtering on a customer table loaded from a query. The form lists the sheet's
' column indexes, and Apply builds a filter column definition from the chosen index and list
' behavior. That definition goes into either a filter that hides rows or one that restyles them.
' It is then installed as the sheet's row filter, and a custom filter can be appended to it. When
' a column is auto-filtered, the handler lists the rows that the installed filter has removed.
Imports FarPoint.Win.Spread

Namespace SpreadWinDemoVB
Partial Public Class filterAdvanced
    Inherits System.Windows.Forms.Form

    Private Sub filterAdvanced_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        FpSpread1.DataSource = databinding.GetNWINDDataComplete("Select CompanyName, ContactName, ContactTitle, Country from Customers")
        ' One entry per column is added as the integer index itself, so each combo item equals its
        ' own position.
        For i As Integer = 0 To FpSpread1.ActiveSheet.Columns.Count - 1
            cbColumn.Items.Add(i)
        Next
        cbColumn.SelectedIndex = 0
        cbFilter.SelectedItem = "Default"
    End Sub

    Private Sub btnApply_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnApply.Click
        Dim sSelectedItem As String = cbFilter.SelectedItem.ToString()
        Dim lBehavior As FilterListBehavior
        ' Each combo text maps to the FilterListBehavior member of the same name; a text matching
        ' no case leaves lBehavior at its default value.
        Select Case sSelectedItem
            Case "SortAlphabetically"
                lBehavior = FilterListBehavior.SortAlphabetically
            Case "Blank"
                lBehavior = FilterListBehavior.Blank
            Case "NonBlank"
                lBehavior = FilterListBehavior.NonBlank
            Case "SortByMostOccurrences"
                lBehavior = FilterListBehavior.SortByMostOccurrences
            Case "SortByLeastOccurrences"
                lBehavior = FilterListBehavior.SortByLeastOccurrences
            Case "DefaultFilter"
                lBehavior = FilterListBehavior.DefaultFilter
            Case "Default"
                lBehavior = FilterListBehavior.Default
        End Select
        ' The selected index serves as the sheet column index that this definition filters.
        Dim col As New FilterColumnDefinition(cbColumn.SelectedIndex, lBehavior)
        If (rbRows.Checked = True) Then
            Dim rf As New HideRowFilter(FpSpread1.ActiveSheet)
            rf.AddColumn(col)
            FpSpread1.ActiveSheet.RowFilter = rf
        Else
            ' The two styles use inverse colours and are passed to StyleRowFilter in the order
            ' filtered, then filtered-out.
            Dim nsFiltered As New NamedStyle, nsFilteredOut As New NamedStyle

            nsFiltered.BackColor = Color.Gray
            nsFiltered.ForeColor = Color.White

            nsFilteredOut.BackColor = Color.White
            nsFilteredOut.ForeColor = Color.Gray

            Dim rf As New StyleRowFilter(FpSpread1.ActiveSheet, nsFiltered, nsFilteredOut)
            rf.AddColumn(col)
            FpSpread1.ActiveSheet.RowFilter = rf
        End If
        If (ckCustomFilter.Checked = True) Then
            Dim bf As New BeginsWithFilter(FpSpread1.ActiveSheet)
            ' The definition is read back from the row filter assigned just above, so this step
            ' must follow that assignment.
            Dim fcd As FilterColumnDefinition = FpSpread1.ActiveSheet.RowFilter.GetFilterColumnDefinition(cbColumn.SelectedIndex)
            fcd.Filters.Add(bf)
        End If
        lbFilterList.Items.Clear()
        ' These dropdown items follow the chosen list behavior and are copied into the list box as
        ' a preview.
        Dim l As ArrayList = FpSpread1.ActiveSheet.GetDropDownFilterItems(cbColumn.SelectedIndex)
        lbFilterList.Items.AddRange(l.ToArray)
        ' SelectedItem is the boxed integer index, used both in the text and to look up the
        ' column's label.
        MessageBox.Show("Click on column " & cbColumn.SelectedItem & " (" & _
                FpSpread1.ActiveSheet.Columns.Item(cbColumn.SelectedItem).Label & _
                ") to view your changes", "Filter Applied")
    End Sub

    Private Sub FpSpread1_AutoFilteredColumn(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.AutoFilteredColumnEventArgs) Handles FpSpread1.AutoFilteredColumn
        ' Cleared first so that only rows removed by the latest filtering are listed.
        lbFilteredOut.Items.Clear()
        Dim l As ArrayList = FpSpread1.ActiveSheet.RowFilter.GetFilteredOutRowList
        lbFilteredOut.Items.AddRange(l.ToArray)
    End Sub

End Class
End Namespace
