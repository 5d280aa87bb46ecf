' A Windows Forms demo in which each menu handler takes the active sheet's column axis model,
' calls one of its set/get pairs, and shows the result in Label1. Two handlers first fill a
' 12-row, 5-column sheet from tab-separated clip text, then ask the user before turning on merging
' and, in one of them, a page break. Another handler resets the spread and clears the label,
' undoing what the others changed. The handlers share only FpSpread1 and Label1, and the two fill
' handlers overwrite whatever the sheet held.
Option Strict Off
Option Explicit On
Imports System
Imports System.Drawing
Imports System.ComponentModel
Imports System.Windows.Forms
Imports Microsoft.VisualBasic
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.Model

'Note : This form uses ISheet Model' s Axis.

Partial Public Class ISheetAxisModelForm

	Public Sub New()
		MyBase.New()

		'This call is required by the Windows Form Designer.
		InitializeComponent()

		'Add any initialization after the InitializeComponent() call
	End Sub

   ''' <summary>
   ''' Reset returns the spread to its defaults, so hidden, resized, tagged or merged columns from
   ''' the other handlers are undone, and clearing the label drops the stale result.
   ''' </summary>
   Private Sub MenuItem3_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem3.Click
       FpSpread1.Reset()
       Label1.Text = ""
   End Sub

   Private Sub MenuItem4_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem4.Click

       Dim axis As ISheetAxisModel
       ' ColumnAxis works on columns, so every index passed to it below is a zero-based column
       ' index; -1 addresses the whole axis instead of one column.
       axis = FpSpread1.ActiveSheet.Models.ColumnAxis

       Dim resp As Windows.Forms.DialogResult

       With FpSpread1.ActiveSheet
           ' The counts are set before pasting so that the 12 rows of 5 values fit, and the second
           ' column is widened so the city names show.
           .RowCount = 12
           .ColumnCount = 5
           .Columns(1).Width = 150

           ' SetClip(row, column, rowCount, columnCount, text) splits the text on tabs across one
           ' row, so row 0 gets "VS Live" in column 0, "San Francisco" in column 1 and "12:00" in
           ' column 4; runs of equal values down a column are what merging later joins.
           .SetClip(0, 0, 1, 5, "VS Live" & ControlChars.Tab & _
            "San Francisco" & ControlChars.Tab & "Alex" & ControlChars.Tab & "Alex" & ControlChars.Tab & "12:00")

           .SetClip(1, 0, 1, 5, "VS Live" & ControlChars.Tab & _
            "San Francisco" & ControlChars.Tab & "Alex" & ControlChars.Tab & "Sam" & ControlChars.Tab & "12:00")

           .SetClip(2, 0, 1, 5, "VS Live" & ControlChars.Tab & _
            "San Francisco" & ControlChars.Tab & "Alex" & ControlChars.Tab & "Sam" & ControlChars.Tab & "1:00")

           .SetClip(3, 0, 1, 5, "MSCE" & ControlChars.Tab & _
            "San Francisco" & ControlChars.Tab & "Alex" & ControlChars.Tab & "Alex" & ControlChars.Tab & "12:00")

           .SetClip(4, 0, 1, 5, "VS Live" & ControlChars.Tab & _
            "Orlando" & ControlChars.Tab & "Sam" & ControlChars.Tab & "Sam" & ControlChars.Tab & "1:00")

           .SetClip(5, 0, 1, 5, "VS Live" & ControlChars.Tab & _
            "Orlando" & ControlChars.Tab & "Alex" & ControlChars.Tab & "Sam" & ControlChars.Tab & "2:00")

           .SetClip(6, 0, 1, 5, "VS Live" & ControlChars.Tab & _
            "New York" & ControlChars.Tab & "Pat" & ControlChars.Tab & "Pat" & ControlChars.Tab & "2:00")

           .SetClip(7, 0, 1, 5, "VS Live" & ControlChars.Tab & _
            "New York" & ControlChars.Tab & "Pat" & ControlChars.Tab & "Lee" & ControlChars.Tab & "2:00")

           .SetClip(8, 0, 1, 5, "VS Live" & ControlChars.Tab & _
            "New York" & ControlChars.Tab & "Pat" & ControlChars.Tab & "Lee" & ControlChars.Tab & "3:00")

           .SetClip(9, 0, 1, 5, "VS Live" & ControlChars.Tab & _
            "New York" & ControlChars.Tab & "Alex" & ControlChars.Tab & "Lee" & ControlChars.Tab & "4:00")

           .SetClip(10, 0, 1, 5, "PRN" & ControlChars.Tab & _
            "Raleigh" & ControlChars.Tab & "Alex" & ControlChars.Tab & "Alex" & ControlChars.Tab & "7:00")

           .SetClip(11, 0, 1, 5, "PRN" & ControlChars.Tab & _
            "Cary" & ControlChars.Tab & "Kim" & ControlChars.Tab & "Dana" & ControlChars.Tab & "6:00")

       End With

       resp = MessageBox.Show("是否合并数据?", "合并策略", MessageBoxButtons.YesNo) '(1)SetMergePolicy

       If resp = DialogResult.Yes Then
           ' With Always on every column, equal neighbours merge down each column; column 0 joins
           ' rows 0-2, is broken by "MSCE" in row 3, then joins rows 4-9.
           axis.SetMergePolicy(-1, MergePolicy.Always) ' Use this method only if user selects Yes 

           ' Widening the control by one pixel changes its bounds so it lays out and redraws with
           ' the new merging; each Yes adds another pixel.
           FpSpread1.SetBounds(FpSpread1.Bounds.X, FpSpread1.Bounds.Y, FpSpread1.Bounds.Width + 1, FpSpread1.Bounds.Height)

           ' Reading the policy back with the same -1 index shows the value just stored for the
           ' whole axis.
           Label1.Text = "合并策略为 " & axis.GetMergePolicy(-1).ToString() ' (2)GetMergePolicy
       End If
   End Sub

   Private Sub MenuItem5_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem5.Click

       Dim axis As ISheetAxisModel
       axis = FpSpread1.ActiveSheet.Models.ColumnAxis

       Dim resp As Windows.Forms.DialogResult

       With FpSpread1.ActiveSheet
           .RowCount = 12
           .ColumnCount = 5
           .Columns(1).Width = 150

           .SetClip(0, 0, 1, 5, "VS Live" & ControlChars.Tab & _
            "San Francisco" & ControlChars.Tab & "Alex" & ControlChars.Tab & "Alex" & ControlChars.Tab & "12:00")

           .SetClip(1, 0, 1, 5, "VS Live" & ControlChars.Tab & _
            "San Francisco" & ControlChars.Tab & "Alex" & ControlChars.Tab & "Sam" & ControlChars.Tab & "12:00")

           .SetClip(2, 0, 1, 5, "VS Live" & ControlChars.Tab & _
            "San Francisco" & ControlChars.Tab & "Alex" & ControlChars.Tab & "Sam" & ControlChars.Tab & "1:00")

           .SetClip(3, 0, 1, 5, "MSCE" & ControlChars.Tab & _
            "San Francisco" & ControlChars.Tab & "Alex" & ControlChars.Tab & "Alex" & ControlChars.Tab & "12:00")

           .SetClip(4, 0, 1, 5, "VS Live" & ControlChars.Tab & _
            "Orlando" & ControlChars.Tab & "Sam" & ControlChars.Tab & "Sam" & ControlChars.Tab & "1:00")

           .SetClip(5, 0, 1, 5, "VS Live" & ControlChars.Tab & _
            "Orlando" & ControlChars.Tab & "Alex" & ControlChars.Tab & "Sam" & ControlChars.Tab & "2:00")

           .SetClip(6, 0, 1, 5, "VS Live" & ControlChars.Tab & _
            "New York" & ControlChars.Tab & "Pat" & ControlChars.Tab & "Pat" & ControlChars.Tab & "2:00")

           .SetClip(7, 0, 1, 5, "VS Live" & ControlChars.Tab & _
            "New York" & ControlChars.Tab & "Pat" & ControlChars.Tab & "Lee" & ControlChars.Tab & "2:00")

           .SetClip(8, 0, 1, 5, "VS Live" & ControlChars.Tab & _
            "New York" & ControlChars.Tab & "Pat" & ControlChars.Tab & "Lee" & ControlChars.Tab & "3:00")

           .SetClip(9, 0, 1, 5, "VS Live" & ControlChars.Tab & _
            "New York" & ControlChars.Tab & "Alex" & ControlChars.Tab & "Lee" & ControlChars.Tab & "4:00")

           .SetClip(10, 0, 1, 5, "PRN" & ControlChars.Tab & _
            "Raleigh" & ControlChars.Tab & "Alex" & ControlChars.Tab & "Alex" & ControlChars.Tab & "7:00")

           .SetClip(11, 0, 1, 5, "PRN" & ControlChars.Tab & _
            "Cary" & ControlChars.Tab & "Kim" & ControlChars.Tab & "Dana" & ControlChars.Tab & "6:00")

       End With

       resp = MessageBox.Show("是否合并数据并设置页分割符?", "提示", MessageBoxButtons.YesNo)

       If resp = DialogResult.Yes Then
           ' Merging is applied before the break, as in the merge-only handler, so the break is
           ' added to a sheet that already shows merged cells.
           axis.SetMergePolicy(-1, MergePolicy.Always) ' Use this method as a pre-requisite to the following method

           ' Index 3 on the column axis places the break at the fourth column, which takes effect
           ' when the sheet is paged for printing.
           axis.SetPageBreak(3, True) ' Merge the cells first then set the page breaks

           FpSpread1.SetBounds(FpSpread1.Bounds.X, FpSpread1.Bounds.Y, FpSpread1.Bounds.Width + 1, FpSpread1.Bounds.Height)

           Label1.Text = "页分割符会添加在 3 = " & axis.GetPageBreak(3).ToString()
       End If
   End Sub

   Private Sub MenuItem6_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem6.Click
       Dim axis As ISheetAxisModel
       axis = FpSpread1.ActiveSheet.Models.ColumnAxis

       ' Turning resizing off for the whole axis stops the user dragging column edges; the label
       ' invites them to try.
       axis.SetResizable(-1, False)

       ' The Boolean from GetResizable is joined with & and so appears as its text, here "False".
       Label1.Text = "可以调整列大小吗??  " & axis.GetResizable(-1) & " -  尝试!!!"
   End Sub

   Private Sub MenuItem7_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem7.Click
       Dim axis As ISheetAxisModel
       axis = FpSpread1.ActiveSheet.Models.ColumnAxis

       ' Index 1 is the second column, matching the label's "column 2"; 120 replaces the width of
       ' 150 set by the fill handlers.
       axis.SetSize(1, 120)
       Label1.Text = "列 2 的大小为 " & axis.GetSize(1).ToString
   End Sub

   Private Sub MenuItem8_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem8.Click
       Dim axis As ISheetAxisModel
       axis = FpSpread1.ActiveSheet.Models.ColumnAxis

       ' Only the header's indicator is set here; no sort of the data is called.
       axis.SetSortIndicator(1, SortIndicator.Descending)
       Label1.Text = "列 2 的排序指示符是 " & axis.GetSortIndicator(1).ToString
   End Sub

   Private Sub MenuItem9_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem9.Click
       Dim axis As ISheetAxisModel

       axis = FpSpread1.ActiveSheet.Models.ColumnAxis

       ' A tag holds any object per column; a string is stored so GetTag(1) can be turned back
       ' into text for the label.
       axis.SetTag(1, "TWO")

       Label1.Text = "列 2 的 Tag 为 " & axis.GetTag(1).ToString
   End Sub

   Private Sub MenuItem10_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem10.Click
       Dim axis As ISheetAxisModel
       axis = FpSpread1.ActiveSheet.Models.ColumnAxis

       ' The second column stays hidden until another call shows it, such as the reset handler.
       axis.SetVisible(1, False)

       Label1.Text = "列 2 的 Visible 是否为 " & axis.GetVisible(1).ToString
   End Sub

   Private Sub MenuItem11_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem11.Click
       Dim axis As ISheetAxisModel
       axis = FpSpread1.ActiveSheet.Models.ColumnAxis

       ' IsEmpty's result is shown without interpretation, so the label reads True or False
       ' straight from the axis model.
       Label1.Text = "Spreadsheet 中是否有列为 " & axis.IsEmpty().ToString
   End Sub

   Private Sub MenuItem12_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem12.Click

       Dim axis As ISheetAxisModel
       axis = FpSpread1.ActiveSheet.Models.ColumnAxis

       axis.SetSize(1, 120)

       ' Right after an explicit SetSize the Size property counts as set, so this first read gives
       ' True.
       Dim propertyIsSet As Boolean = axis.IsPropertySet(1, SheetAxisProperty.Size)

       Label1.Text = "Size 属性是否设置 " & propertyIsSet.ToString()

       Dim resp As Windows.Forms.DialogResult
       resp = MessageBox.Show("是否恢复大小??", "恢复", MessageBoxButtons.YesNo)

       If resp = DialogResult.Yes Then

           ' ResetProperty drops the explicit size so the column goes back to its default width
           ' and the second IsPropertySet read gives False; answering No leaves the label showing
           ' True.
           axis.ResetProperty(1, SheetAxisProperty.Size)

           propertyIsSet = axis.IsPropertySet(1, SheetAxisProperty.Size)

           Label1.Text = "Size 属性是否设置 " & propertyIsSet.ToString()
       End If
   End Sub
End Class
