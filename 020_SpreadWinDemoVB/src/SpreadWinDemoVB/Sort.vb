' Binds a spreadsheet control to customer data when the form loads, then offers two buttons that
' re-sort that data. Loading reorders the columns, hides one, turns on header-click sorting for
' every column and sizes each column to fit its content. Each button keeps its own flag, so its
' sort direction alternates from one click to the next and the first click is always ascending.
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.CellType
Imports FarPoint.Win

Namespace SpreadWinDemoVB
Public Partial Class Sort

    Public Sub New()
        Me.InitializeComponent()
    End Sub

    Private sortAscendingCol As Boolean = True

    ' Sort the columns by the data in the active row
    Private Sub btnSortColumn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSortColumn.Click
        ' The flag holds the direction for this click and is then flipped, so clicks alternate
        ' ascending, descending, ascending; columns are reordered by their values in whichever row
        ' is active.
        If sortAscendingCol Then
            Me.fpSpread1.Sheets(0).SortColumns(Me.fpSpread1.Sheets(0).ActiveRowIndex, True)
            sortAscendingCol = False
        Else
            Me.fpSpread1.Sheets(0).SortColumns(Me.fpSpread1.Sheets(0).ActiveRowIndex, False)
            sortAscendingCol = True
        End If
    End Sub

    ''' <summary>
    ''' Holds the direction for column 0 on the next multi-column sort and is flipped after each
    ''' sort.
    ''' </summary>
    Private sortAscendingMultiple As Boolean = True

    ' Sort the data using the sort order of multiple columns
    Private Sub btnMultiple_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMultiple.Click
        Dim rangeinfo(2) As SortInfo
        ' Column 0 is the primary key and column 1 breaks ties; only column 0's direction
        ' alternates, and column 1 stays ascending in both branches.
        If sortAscendingMultiple Then
            rangeinfo(0) = New SortInfo(0, True, System.Collections.Comparer.Default)
            rangeinfo(1) = New SortInfo(1, True, System.Collections.Comparer.Default)
            ' Starting at row 0 with a count of RowCount covers every row of the sheet.
            Me.fpSpread1.Sheets(0).SortRows(0, Me.fpSpread1.Sheets(0).RowCount, rangeinfo)
            sortAscendingMultiple = False
        Else
            rangeinfo(0) = New SortInfo(0, False, System.Collections.Comparer.Default)
            rangeinfo(1) = New SortInfo(1, True, System.Collections.Comparer.Default)
            Me.fpSpread1.Sheets(0).SortRows(0, Me.fpSpread1.Sheets(0).RowCount, rangeinfo)
            sortAscendingMultiple = True
        End If
        ' The note is attached after sorting, so it sits on whichever record has ended up in the
        ' top-left cell.
        Me.fpSpread1.Sheets(0).Cells(0, 0).Note = "The sheet has now been sorted based on the Country and then the Contact Title column.  In this way it is possible to organize complex data into a helpful order with or without requiring action from the user."
    End Sub

    Private Sub New_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.fpSpread1.DataSource = databinding.GetNWINDData("Customers")
        Me.fpSpread1.ScrollBarTrackPolicy = FarPoint.Win.Spread.ScrollBarTrackPolicy.Both

        Me.fpSpread1.AllowUndo = True

        ' rearrange columns
        Me.fpSpread1.Sheets(0).MoveColumn(8, 0, True)
        ' The second move reads index 4 from the order left by the first move, because moving
        ' column 8 to position 0 shifts the earlier columns one place right.
        Me.fpSpread1.Sheets(0).MoveColumn(4, 1, True)
        Me.fpSpread1.Sheets(0).Columns(2).Visible = False
        Dim i As Integer
        For i = 0 To Me.fpSpread1.Sheets(0).ColumnCount - 1
            Me.fpSpread1.Sheets(0).Columns(i).AllowAutoSort = True
        Next i

        For i = 0 To Me.fpSpread1.Sheets(0).ColumnCount - 1
            ' Widths are measured after the moves and the hiding, so each visible position is
            ' sized from its current content.
            Me.fpSpread1.Sheets(0).Columns(i).Width = Me.fpSpread1.Sheets(0).GetPreferredColumnWidth(i)
        Next i
        Me.fpSpread1.Sheets(0).DefaultStyle.BackColor = Color.AliceBlue
    End Sub

End Class
End Namespace
