Option Strict Off
Option Explicit On

Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.CellType
Imports FarPoint.Win

Namespace SpreadWinDemoVB
Public Class search
	Inherits System.Windows.Forms.Form
	
	Private Sub search_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
		'This just set the spreasheet data source to a datatable
		Me.FpSpread1.DataSource = databinding.GetNWINDDataComplete("Select * from Customers") 
	End Sub
	
	Private Sub btnSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSearch.Click
		''This search the spread sheet with the corrent sheet
		''this displays the dialog box
		''In this function your also able to set the start cell of your search
		If Me.rbStandard.Checked Then
			''In this version can you only search with standard 
			''It is not possible to search with regular expressions.
			Me.FpSpread1.SearchWithDialog(Me.FpSpread1.ActiveSheetIndex, "", False, False, False, False, 0, 0)
		Else
			''With this function you can search with regular expressions.
			Me.FpSpread1.SearchWithDialogAdvanced(Me.FpSpread1.ActiveSheetIndex, Me.FpSpread1.ActiveSheetIndex, "", False, False, False, False, 0, 0)
		End If
	End Sub
	
	Private Sub btnProgSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnProgSearch.Click
		Dim i As Integer
		Dim nFoundRow As Integer
		Dim nFoundCol As Integer
		
		
		lbResults.Items.Clear() 'Clear the result list box
		
		'this search for a item
		Dim nLastRow As Integer = Me.FpSpread1.ActiveSheet.RowCount - 1 'set a option integer with the numner of rows in the Gridsheet
		Dim nLastCol As Integer = Me.FpSpread1.ActiveSheet.ColumnCount - 1 'set a option integer with the numner of cols in the Gridsheet
		Dim nStartRow As Integer = 0
		Dim nStartCol As Integer = 0
		
		i = 0
		' Both found values start at 0, so the first pass always runs; the loop stops on a -1
		' result or after RowCount passes.
		Do While Not nFoundRow = - 1 And Not nFoundCol = - 1 And i <= nLastRow
			' Search writes the match into nFoundRow and nFoundCol, or -1 when none lies in the
			' range.
			Me.FpSpread1.Search(Me.FpSpread1.ActiveSheetIndex, Me.txtSearch.Text, False, False, False, False, nStartRow, nStartCol, nLastRow, nLastCol, nFoundRow, nFoundCol)
			If nFoundRow <> - 1 And nFoundCol <> - 1 Then
				' Indexes are zero-based, so a match at row 0, column 2 shows as row=1, col=3.
				lbResults.Items.Add("row=" & (nFoundRow + 1) & ", col=" & (nFoundCol + 1))
			End If
			' A match on a later row restarts the search one column right of it, or at column 0 of
			' the next row after the last column; a match on the start row moves one column right.
			If Not nFoundRow = - 1 And Not nFoundRow = nStartRow Then
				nStartRow = nFoundRow
				nStartCol = nFoundCol + 1
				If nStartCol > nLastCol Then
					nStartRow = nFoundRow + 1
					nStartCol = 0
				End If
			ElseIf Not nFoundCol = - 1 And nStartRow = nFoundRow Then 
				nStartCol = nFoundCol + 1
			End If
			i = i + 1
		Loop
		' An empty sheet gives nLastRow = -1, skips the loop and lands here.
		If lbResults.Items.Count = 0 Then
			lbResults.Items.Add("No Matches found.")
		End If
	End Sub
	
	Private Sub Label3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label3.Click
		
	End Sub
End Class
End Namespace
