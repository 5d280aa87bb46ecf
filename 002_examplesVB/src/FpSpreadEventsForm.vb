' Demonstrates the events of a FarPoint spreadsheet control (FpSpread1). Each menu handler
' prepares the control by adding sheets, cell types, values, data binding, viewports or feature
' flags, then shows an instruction in Label1 or a message box. The matching FpSpread1 event
' handler reports that the event fired, mostly by appending a line to ListBox1 and in a few cases
' by rewriting Label1. The handlers share only FpSpread1, ListBox1 and Label1, so setups from
' different menu items pile up on the same control until MenuItem3 resets everything. A demo works
' only if its menu item runs before the user performs the action it describes.
Imports FarPoint.Win.Spread
Imports FarPoint.Win
Imports System.Drawing
Imports FarPoint.Win.Spread.CellType
Imports System.Runtime.InteropServices.Marshal
Imports FarPoint.Win.Spread.Model
Imports FarPoint.Win.Spread.Design
Imports System.Drawing.Drawing2D
Imports System.Drawing.Imaging
Imports FarPoint.CalcEngine
Imports FarPoint.Win.Spread.UndoRedo


Public Class FpSpreadEventsForm
    Inherits System.Windows.Forms.Form

    Public Sub New()

        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Three sheets plus an always-visible tab strip give the user other tabs to click, which is
    ''' the only way the sheet-change handlers below get triggered. MenuItem4 repeats this exact
    ''' setup.
    ''' </summary>
    Private Sub MenuItem2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem2.Click
        FpSpread1.Sheets.Count = 3
        FpSpread1.TabStripPolicy = FarPoint.Win.Spread.TabStripPolicy.Always
        Label1.Text = "单击其他的表标签以引发事件。"

    End Sub

    ''' <summary>
    ''' Logs after the switch to another sheet has happened, as the counterpart of the
    ''' ActiveSheetChanging log entry.
    ''' </summary>
    Private Sub FpSpread1_ActiveSheetChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles FpSpread1.ActiveSheetChanged
        ListBox1.Items.Add("Active Sheet Changed")

    End Sub

    ''' <summary>
    ''' Returns the demo to a blank state. Reset undoes sheets, cell types, bindings, viewports and
    ''' flags added by other items, and the log and label are cleared.
    ''' </summary>
    Private Sub MenuItem3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem3.Click
        FpSpread1.Reset()
        ListBox1.Items.Clear()
        Label1.Text = ""
        ' SelectionChanging paints the label blue, so the default Control colour is restored here
        ' explicitly; clearing the text alone would leave it blue.
        Label1.BackColor = System.Drawing.Color.FromKnownColor(System.Drawing.KnownColor.Control)
    End Sub

    Private Sub MenuItem4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem4.Click
        FpSpread1.Sheets.Count = 3
        FpSpread1.TabStripPolicy = FarPoint.Win.Spread.TabStripPolicy.Always
        Label1.Text = "单击其他的表标签以引发事件。"
    End Sub

    ''' <summary>
    ''' Logged while the change of sheet is still pending, before ActiveSheetChanged.
    ''' </summary>
    Private Sub FpSpread1_ActiveSheetChanging(ByVal sender As System.Object, ByVal e As FarPoint.Win.Spread.ActiveSheetChangingEventArgs) Handles FpSpread1.ActiveSheetChanging
        ListBox1.Items.Add("Active Sheet Changing")

    End Sub


    ''' <summary>
    ''' Pressing the up arrow in row 0 has no row above to move to, which is the situation the
    ''' Advance event reports.
    ''' </summary>
    Private Sub MenuItem5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem5.Click
        Label1.Text = "单击单击第一行的单元格，然后按下向上箭头键。"

    End Sub

    Private Sub FpSpread1_Advance(ByVal sender As System.Object, ByVal e As FarPoint.Win.Spread.AdvanceEventArgs) Handles FpSpread1.Advance
        ListBox1.Items.Add("Advance 事件!!")
    End Sub

    Private Sub MenuItem6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem6.Click
        ' Turns cell A1 (row 0, column 0) into a button, so clicking it raises ButtonClicked
        ' rather than starting a normal edit.
        Dim buttonType1 As New ButtonCellType()
        FpSpread1.ActiveSheet.Cells(0, 0).CellType = buttonType1
        Label1.Text = "单击第一个单元格中的按钮。"

    End Sub

    Private Sub FpSpread1_ButtonClicked(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.EditorNotifyEventArgs) Handles FpSpread1.ButtonClicked
        ListBox1.Items.Add("ButtonClicked 事件!!")

    End Sub

    Private Sub MenuItem7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem7.Click
        Label1.Text = "单击一个单元格，以引发 CellClick 事件"

    End Sub

    Private Sub FpSpread1_CellClick(ByVal sender As System.Object, ByVal e As FarPoint.Win.Spread.CellClickEventArgs) Handles FpSpread1.CellClick
        ListBox1.Items.Add("CellClick 事件!!")
    End Sub

    Private Sub MenuItem8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem8.Click
        Label1.Text = "Double click in a cell to fire the CellDoubleClick event"

    End Sub

    Private Sub FpSpread1_CellDoubleClick(ByVal sender As System.Object, ByVal e As FarPoint.Win.Spread.CellClickEventArgs) Handles FpSpread1.CellDoubleClick
        ListBox1.Items.Add("CellDoubleClick 事件!!")
    End Sub

    ''' <summary>
    ''' The cell is pre-filled so the user has a value to edit. The Change event comes only after
    ''' the edit is committed by moving focus, not while typing.
    ''' </summary>
    Private Sub MenuItem9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem9.Click
        FpSpread1.ActiveSheet.SetValue(0, 0, "Change Me")
        Label1.Text = "改变第一个单元格的值，然后把焦点移动到别的单元格。"

    End Sub

    ''' <summary>
    ''' Receives committed cell value changes, for example after the user edits A1 and leaves it.
    ''' </summary>
    Private Sub FpSpread1_Change(ByVal sender As System.Object, ByVal e As FarPoint.Win.Spread.ChangeEventArgs) Handles FpSpread1.Change
        ListBox1.Items.Add("Change 事件!!")
    End Sub

    ''' <summary>
    ''' Binds the control to a two-table DataSet with a parent-child relation so that parent rows
    ''' get expand (+) buttons. MenuItem20 builds the identical data for the Expand demo.
    ''' </summary>
    Private Sub MenuItem10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem10.Click
        Dim ds As DataSet = New DataSet()
        Dim dt1 As DataTable = ds.Tables.Add("Customers")
        ' Column types are resolved from type-name strings. ID is Int32 so it can be related to
        ' the Int32 Owner column of the child table.
        dt1.Columns.AddRange(New DataColumn() {New DataColumn("LastName", System.Type.GetType("System.String")), _
                                   New DataColumn("FirstName", System.Type.GetType("System.String")), New DataColumn("ID", System.Type.GetType("System.Int32"))})
        dt1.Rows.Add(New Object() {"Fielding", "William", 0})
        dt1.Rows.Add(New Object() {"Williams", "Arthur", 1})
        dt1.Rows.Add(New Object() {"Zuchini", "Theodore", 2})
        Dim dt2 As DataTable = ds.Tables.Add("City/State")
        dt2.Columns.AddRange(New DataColumn() {New DataColumn("City", System.Type.GetType("System.String")), _
        New DataColumn("Owner", System.Type.GetType("System.Int32")), New DataColumn("State", System.Type.GetType("System.String"))})
        dt2.Rows.Add(New Object() {"Atlanta", 0, "Georgia"})
        dt2.Rows.Add(New Object() {"Boston", 1, "Mass."})
        dt2.Rows.Add(New Object() {"Tampa", 2, "Fla."})
        ' ID in Customers is the parent key and Owner in City/State the child key. IDs 0, 1 and 2
        ' each match exactly one Owner value, so every customer row expands to one city row; an
        ' Owner value with no matching ID would make the Add fail.
        ds.Relations.Add("City/State", dt1.Columns("ID"), dt2.Columns("Owner"))
        ' DataMember picks Customers as the top-level table; the relation then supplies the child
        ' rows shown under each one.
        FpSpread1.DataSource = ds
        FpSpread1.DataMember = "Customers"
        Label1.Text = "Click on one of the +'s next to a row to fire the event"

    End Sub

    ''' <summary>
    ''' Raised when expanding a parent row creates its child sheet view, so it fires alongside the
    ''' Expand demo of MenuItem20.
    ''' </summary>
    Private Sub FpSpread1_ChildViewCreated(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.ChildViewCreatedEventArgs) Handles FpSpread1.ChildViewCreated
        ListBox1.Items.Add("ChildViewCreated 事件!!")
    End Sub

    Private Sub MenuItem11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem11.Click
        Label1.Text = "改变一个列的宽度以引发事件。"

    End Sub

    Private Sub FpSpread1_ColumnWidthChanged(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.ColumnWidthChangedEventArgs) Handles FpSpread1.ColumnWidthChanged
        ListBox1.Items.Add("ColumnWidthChange 事件!!")
    End Sub

    Private Sub MenuItem12_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem12.Click
        ' A combo box cell type in A1 supplies the drop-down whose opening, selection change and
        ' closing are logged by the three handlers below.
        Dim combo As New ComboBoxCellType()
        FpSpread1.ActiveSheet.Cells(0, 0).CellType = combo
        Label1.Text = "单击组合框按钮以引发事件"

    End Sub

    Private Sub FpSpread1_ComboCloseUp(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.EditorNotifyEventArgs) Handles FpSpread1.ComboCloseUp
        ListBox1.Items.Add("ComboCloseUp event fired")
    End Sub

    Private Sub FpSpread1_ComboDropDown(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.EditorNotifyEventArgs) Handles FpSpread1.ComboDropDown
        ListBox1.Items.Add("ComboDropDown event fired")
    End Sub

    Private Sub FpSpread1_ComboSelChange(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.EditorNotifyEventArgs) Handles FpSpread1.ComboSelChange
        ListBox1.Items.Add("ComboSelChange event fired")
    End Sub

    ''' <summary>
    ''' Fills A1:A3 with three words so there is a block to drag.
    ''' </summary>
    Private Sub MenuItem13_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem13.Click
        FpSpread1.ActiveSheet.SetValue(0, 0, "Drag")
        FpSpread1.ActiveSheet.SetValue(1, 0, "And")
        FpSpread1.ActiveSheet.SetValue(2, 0, "Drop")
        Dim dlgResult As DialogResult = MessageBox.Show("要想拖拽操作，选择'是'，然后把鼠标指针放在选择区域的边缘拖拽。事件将会触发。", "拖拽", System.Windows.Forms.MessageBoxButtons.YesNo)
        ' The selection and drag permission are applied only if the user answers Yes; choosing No
        ' leaves the values in place with dragging still off.
        If dlgResult = DialogResult.Yes Then
            ' AddSelection(row 0, column 0, 3 rows, 1 column) selects exactly A1:A3, the cells
            ' just filled, so the user can grab the edge of that block.
            FpSpread1.ActiveSheet.AddSelection(0, 0, 3, 1)
            FpSpread1.AllowDragDrop = True
        End If
    End Sub

    ''' <summary>
    ''' Logged when a selected block is dropped at a new position, which is only possible after
    ''' MenuItem13 has turned on AllowDragDrop.
    ''' </summary>
    Private Sub FpSpread1_DragDropBlock(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.DragDropBlockEventArgs) Handles FpSpread1.DragDropBlock
        ListBox1.Items.Add("DragDropBlock 事件!!")
    End Sub

    Private Sub MenuItem14_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem14.Click
        ' Same A1:A3 block as the drag-and-drop demo, but this time used as the source range for a
        ' drag-fill.
        FpSpread1.ActiveSheet.SetValue(0, 0, "Drag")
        FpSpread1.ActiveSheet.SetValue(1, 0, "And")
        FpSpread1.ActiveSheet.SetValue(2, 0, "Fill")
        Dim dlgResult As DialogResult = MessageBox.Show("要想拖拽填充操作，选择'是'，然后把鼠标指针放在选择区域的右下边缘拖拽，事件将会触发。", "拖拽填充", System.Windows.Forms.MessageBoxButtons.YesNo)
        If dlgResult = DialogResult.Yes Then
            FpSpread1.ActiveSheet.AddSelection(0, 0, 3, 1)
            ' With AllowDragFill on, dragging the lower-right corner of the A1:A3 selection
            ' extends it, and DragFillBlock is raised.
            FpSpread1.AllowDragFill = True
        End If

    End Sub

    Private Sub FpSpread1_DragFillBlock(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.DragFillBlockEventArgs) Handles FpSpread1.DragFillBlock
        ListBox1.Items.Add("DragFillBlock 事件!!")
    End Sub

    Private Sub MenuItem15_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem15.Click
        FpSpread1.ActiveSheet.SetValue(0, 0, "ChangeMe")
        Label1.Text = "进入编辑模式并改变文字，这会触发事件。"

    End Sub

    ''' <summary>
    ''' Raised on each text change made inside the cell editor, unlike Change, which waits for the
    ''' edit to be committed.
    ''' </summary>
    Private Sub FpSpread1_EditChange(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.EditorNotifyEventArgs) Handles FpSpread1.EditChange
        ListBox1.Items.Add("EditChange 事件!!")
    End Sub

    ''' <summary>
    ''' Locks A1 and paints it black so the user can see which cell refuses editing; trying to edit
    ''' it is what raises EditError.
    ''' </summary>
    Private Sub MenuItem16_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem16.Click
        FpSpread1.ActiveSheet.Cells(0, 0).Locked = True
        FpSpread1.ActiveSheet.Cells(0, 0).BackColor = System.Drawing.Color.Black
        Label1.Text = "在黑色单元格上双击，它被锁定，这会引发事件。"

    End Sub

    ''' <summary>
    ''' Logs the kind of error reported by the event argument, using its string form, instead of a
    ''' fixed message.
    ''' </summary>
    Private Sub FpSpread1_EditError(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.EditErrorEventArgs) Handles FpSpread1.EditError
        ListBox1.Items.Add(e.EditError.ToString)
    End Sub

    Private Sub MenuItem17_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem17.Click
        Label1.Text = "进入编辑模式然后在离开编辑模式以触发 EditModeOff 事件"

    End Sub

    ''' <summary>
    ''' Paired with EditModeOn; leaving the cell editor logs this entry.
    ''' </summary>
    Private Sub FpSpread1_EditModeOff(ByVal sender As Object, ByVal e As System.EventArgs) Handles FpSpread1.EditModeOff
        ListBox1.Items.Add("EditModeOff 事件!!")
    End Sub

    Private Sub MenuItem18_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem18.Click
        Label1.Text = "进入编辑模式以触发 EditModeOn 事件"

    End Sub

    Private Sub FpSpread1_EditModeOn(ByVal sender As Object, ByVal e As System.EventArgs) Handles FpSpread1.EditModeOn
        ListBox1.Items.Add("EditModeOn 事件!!")
    End Sub

    Private Sub MenuItem19_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem19.Click
        Label1.Text = "单击一个不同的单元格，以引发 EnterCell 事件"

    End Sub

    Private Sub FpSpread1_EnterCell(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.EnterCellEventArgs) Handles FpSpread1.EnterCell
        ListBox1.Items.Add("EnterCell 事件!!")
    End Sub

    ''' <summary>
    ''' Rebuilds the same related Customers and City/State data as MenuItem10, so the + buttons are
    ''' there for the Expand demo.
    ''' </summary>
    Private Sub MenuItem20_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem20.Click
        Dim ds As DataSet = New DataSet()
        Dim dt1 As DataTable = ds.Tables.Add("Customers")
        dt1.Columns.AddRange(New DataColumn() {New DataColumn("LastName", System.Type.GetType("System.String")), _
                                   New DataColumn("FirstName", System.Type.GetType("System.String")), New DataColumn("ID", System.Type.GetType("System.Int32"))})
        dt1.Rows.Add(New Object() {"Fielding", "William", 0})
        dt1.Rows.Add(New Object() {"Williams", "Arthur", 1})
        dt1.Rows.Add(New Object() {"Zuchini", "Theodore", 2})
        Dim dt2 As DataTable = ds.Tables.Add("City/State")
        dt2.Columns.AddRange(New DataColumn() {New DataColumn("City", System.Type.GetType("System.String")), _
        New DataColumn("Owner", System.Type.GetType("System.Int32")), New DataColumn("State", System.Type.GetType("System.String"))})
        dt2.Rows.Add(New Object() {"Atlanta", 0, "Georgia"})
        dt2.Rows.Add(New Object() {"Boston", 1, "Mass."})
        dt2.Rows.Add(New Object() {"Tampa", 2, "Fla."})
        ds.Relations.Add("City/State", dt1.Columns("ID"), dt2.Columns("Owner"))
        FpSpread1.DataSource = ds
        FpSpread1.DataMember = "Customers"
        Label1.Text = "Click on one of the +'s next to a row to fire the event"

    End Sub

    ''' <summary>
    ''' Raised when the user clicks a + button to open a parent row's child rows.
    ''' </summary>
    Private Sub FpSpread1_Expand(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.ExpandEventArgs) Handles FpSpread1.Expand
        ListBox1.Items.Add("Expand 事件!!")
    End Sub

    Private Sub MenuItem21_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem21.Click
        ' Starts the active cell in edit mode so that clicking elsewhere makes the control leave a
        ' cell that is being edited.
        FpSpread1.EditMode = True
        Label1.Text = "单击一个不同的单元格，以引发事件"

    End Sub

    ''' <summary>
    ''' Logged each time the active cell moves away from a cell.
    ''' </summary>
    Private Sub FpSpread1_LeaveCell(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.LeaveCellEventArgs) Handles FpSpread1.LeaveCell
        ListBox1.Items.Add("LeaveCell 事件!!")
    End Sub

    Private Sub MenuItem22_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem22.Click
        ' Adds a viewport, then ShowColumn scrolls column viewport 0 so column 5 sits at its left
        ' edge; changing the leftmost visible column is what raises LeftChange.
        FpSpread1.AddViewport(0, 0)
        FpSpread1.ShowColumn(0, 5, FarPoint.Win.Spread.HorizontalPosition.Left)

    End Sub

    Private Sub FpSpread1_LeftChange(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.LeftChangeEventArgs) Handles FpSpread1.LeftChange
        ListBox1.Items.Add("LeftChange 事件!!")

    End Sub

    Private Sub MenuItem23_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem23.Click
        ' The print settings are applied to sheet 0 and then sheet 0 is printed, so the
        ' print-related events can occur during this call.
        Dim Info As New PrintInfo()
        Info.AbortMessage = "Abort Printing?"
        ' Settings are passed for sheet index 0, the same index printed on the next line; printing
        ' another sheet would not use this AbortMessage.
        FpSpread1.SetPrintInfo(Info, 0)
        FpSpread1.PrintSheet(0)

    End Sub

    Private Sub FpSpread1_PrintAbort(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.PrintAbortEventArgs) Handles FpSpread1.PrintAbort
        ListBox1.Items.Add("PrintAbort 事件!!")

    End Sub

    Private Sub MenuItem24_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem24.Click
        ' Reuses the print setup of MenuItem23 unchanged, forwarding this item's sender and
        ' arguments.
        MenuItem23_Click(sender, e)

    End Sub


    ''' <summary>
    ''' Logged when the print process raises its message-box event, which this demo reaches by
    ''' printing through MenuItem23.
    ''' </summary>
    Private Sub FpSpread1_PrintMessageBox(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.PrintMessageBoxEventArgs) Handles FpSpread1.PrintMessageBox
        ListBox1.Items.Add("PrintMessageBox 事件!!")

    End Sub


    ''' <summary>
    ''' Raised when the user resizes a column viewport; the viewports created by MenuItem25 provide
    ''' the splitter needed for that.
    ''' </summary>
    Private Sub FpSpread1_ColumnViewportWidthChanged(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.ColumnViewportWidthChangedEventArgs) Handles FpSpread1.ColumnViewportWidthChanged
        ListBox1.Items.Add("ColumnViewportWidthChanged 事件!!")
    End Sub

    Private Sub MenuItem26_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem25.Click
        ' Two AddViewport calls split the view, giving a column viewport whose width the user can
        ' drag.
        FpSpread1.AddViewport(0, 0)
        FpSpread1.AddViewport(1, 1)
        Label1.Text = "改变一个列视口的宽度以引发事件。"

    End Sub

    ''' <summary>
    ''' Raised for row height changes made by the user, as asked for by the MenuItem27 instruction.
    ''' </summary>
    Private Sub FpSpread1_RowHeightChanged(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.RowHeightChangedEventArgs) Handles FpSpread1.RowHeightChanged
        ListBox1.Items.Add("RowHeightChange 事件!!")
    End Sub

    Private Sub MenuItem27_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem27.Click
        Label1.Text = "改变一个行的高度以引发事件。"

    End Sub

    Private Sub MenuItem28_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem28.Click
        ' A single extra viewport gives a row viewport pane whose height the user can change,
        ' which raises RowViewportHeightChanged.
        FpSpread1.AddViewport(0, 0)
        Label1.Text = "改变一个行视口面板的高度。"

    End Sub

    ''' <summary>
    ''' The log text says "Changing", but the handler is attached to the RowViewportHeightChanged
    ''' event.
    ''' </summary>
    Private Sub FpSpread1_RowViewportHeightChanged(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.RowViewportHeightChangedEventArgs) Handles FpSpread1.RowViewportHeightChanged
        ListBox1.Items.Add("RowViewportHeightChanging 事件!!")

    End Sub


    Private Sub MenuItem29_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        FpSpread1.AddViewport(0, 0)
        Label1.Text = "改变一个行视口面板的高度。"

    End Sub

    Private Sub MenuItem30_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem30.Click
        ' Only shows instructions; the selection handlers below react to what the user then
        ' selects. MenuItem31 shows the same prompt.
        MessageBox.Show("在Spread工作表中选择一个区域然后改变它！！！", "SelectionChanged", System.Windows.Forms.MessageBoxButtons.OK)


    End Sub

    Private Sub MenuItem31_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem31.Click
        MessageBox.Show("在Spread工作表中选择一个区域然后改变它！！！", "SelectionChanged", System.Windows.Forms.MessageBoxButtons.OK)

    End Sub

    ''' <summary>
    ''' Reports the top-left cell of the first selection range on sheet 0 of the view, whichever
    ''' sheet is currently active.
    ''' </summary>
    Private Sub FpSpread1_SelectionChanged(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.SelectionChangedEventArgs) Handles FpSpread1.SelectionChanged
        ' GetSelection(0) returns the first range. For a selection dragged from C2 to E5 it
        ' reports column 2 and row 1, because indexes are zero-based.
        Dim range As CellRange = e.View.Sheets(0).GetSelection(0)
        Label1.Text = "The first column in the selection is " & range.Column & " and the first row is " & range.Row
    End Sub

    Private Sub FpSpread1_SelectionChanging(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.SelectionChangingEventArgs) Handles FpSpread1.SelectionChanging
        ' Reads the same first selection range of sheet 0 while the selection is still changing.
        Dim range As CellRange = e.View.Sheets(0).GetSelection(0)
        ' When no selection range exists yet, GetSelection returns Nothing; returning here avoids
        ' reading Column and Row from a null range.
        If range Is Nothing Then Return
        ' The blue background marks that the changing event ran. It stays blue until MenuItem3
        ' restores the default colour.
        Label1.BackColor = System.Drawing.Color.Blue
        Label1.Text = "The first column in the selection is " & range.Column & " and the first row is " & range.Row

    End Sub

    Private Sub MenuItem32_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem32.Click
        ' Same three-sheet, always-visible tab setup as the sheet-change demo, here used to report
        ' which tab was clicked.
        FpSpread1.Sheets.Count = 3
        FpSpread1.TabStripPolicy = FarPoint.Win.Spread.TabStripPolicy.Always
        MessageBox.Show("选择一个工作表！！", "SheetTabClick", System.Windows.Forms.MessageBoxButtons.OK)

    End Sub


    Private Sub FpSpread1_SheetTabClick(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.SheetTabClickEventArgs) Handles FpSpread1.SheetTabClick
        ' SheetTabIndex is the zero-based position of the clicked tab, so clicking the second tab
        ' shows 1.
        Label1.Text = "The sheet tab you clicked is " + e.SheetTabIndex.ToString

    End Sub

    Private Sub MenuItem33_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem33.Click
        FpSpread1.Sheets.Count = 3
        FpSpread1.TabStripPolicy = FarPoint.Win.Spread.TabStripPolicy.Always
        MessageBox.Show("双击一个工作表！！", "SheetTabDoubleClick", System.Windows.Forms.MessageBoxButtons.OK)

    End Sub

    Private Sub FpSpread1_SheetTabDoubleClick(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.SheetTabDoubleClickEventArgs) Handles FpSpread1.SheetTabDoubleClick
        ' Same zero-based index as SheetTabClick, shown for a double-click instead.
        Label1.Text = "The sheet tab you DOUBLE-clicked is " + e.SheetTabIndex.ToString

    End Sub

    Private Sub MenuItem34_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem34.Click
        ' Gives A1 text to hover over. Floating tips with a delay of 600 let TextTipFetch supply
        ' the tip content when the pointer rests on a cell.
        FpSpread1.ActiveSheet.SetValue(0, 0, "TestTextTipEvent")
        FpSpread1.TextTipPolicy = TextTipPolicy.Floating
        FpSpread1.TextTipDelay = 600
        MessageBox.Show("将鼠标放置在第一个单元格来显示文本提示！！", "TextTipFetch", System.Windows.Forms.MessageBoxButtons.OK)

    End Sub

    ''' <summary>
    ''' Built once per form and reused by every TextTipFetch call, so no new Font object is created
    ''' each time a tip is shown.
    ''' </summary>
    Private ReadOnly tipFont As New System.Drawing.Font("Comic Sans MS", 10, System.Drawing.FontStyle.Bold)

    Private Sub FpSpread1_TextTipFetch(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.TextTipFetchEventArgs) Handles FpSpread1.TextTipFetch
        ' ShowTip must be set to True for the tip to appear; the text and colours below would
        ' otherwise go unused.
        e.ShowTip = True
        e.TipText = "I am over cell " & e.Row & " ," & e.Column
        ' The appearance is set on the view on every fetch, so all tips get the bold font, yellow
        ' background and red text.
        e.View.TextTipAppearance.Font = tipFont
        e.View.TextTipAppearance.BackColor = System.Drawing.Color.Yellow
        e.View.TextTipAppearance.ForeColor = System.Drawing.Color.Red

    End Sub

    Private Sub MenuItem35_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem35.Click
        ' Making row 20, column 2 active and showing it at the top scrolls the sheet vertically,
        ' which raises TopChange when the top row actually changes.
        FpSpread1.ActiveSheet.SetActiveCell(20, 2)
        FpSpread1.ShowActiveCell(FarPoint.Win.Spread.VerticalPosition.Top, FarPoint.Win.Spread.HorizontalPosition.Center)

    End Sub

    Private Sub FpSpread1_TopChange(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.TopChangeEventArgs) Handles FpSpread1.TopChange
        ' NewTop is the index of the row now at the top of the viewport after the scroll started
        ' by MenuItem35.
        Label1.Text = "The new top is " + e.NewTop.ToString

    End Sub

    Private Sub MenuItem36_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem36.Click
        ' A1, A2 and C2 become number cells, and A1 and A2 are set to 20, so typing =Sum(A1,A2)
        ' into C2 (row 1, column 2) evaluates to 40.
        FpSpread1.ActiveSheet.Cells(0, 0).CellType = New NumberCellType()
        FpSpread1.ActiveSheet.Cells(1, 0).CellType = New NumberCellType()
        FpSpread1.ActiveSheet.Cells(1, 2).CellType = New NumberCellType()
        FpSpread1.ActiveSheet.SetValue(0, 0, 20)
        FpSpread1.ActiveSheet.SetValue(1, 0, 20)

        Dim dlgResult As DialogResult = MessageBox.Show("Without going into edit mode, type =Sum(A1,A2) in the second row of the third column.", "AllowUserFormulas", MessageBoxButtons.OKCancel)

        ' User formula entry is switched on only if the user confirms with OK; with Cancel, typing
        ' the formula starts no formula entry and the event does not fire.
        If dlgResult = DialogResult.OK Then
            FpSpread1.AllowUserFormulas = True
        End If

    End Sub

    Private Sub FpSpread1_UserFormulaEntered(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.UserFormulaEnteredEventArgs) Handles FpSpread1.UserFormulaEntered
        ' e.Row and e.Column are zero-based, so a formula typed into C2 reports cell 1 ,2.
        MessageBox.Show("The formulas is entered in cell " & e.Row & " ," & e.Column, "UserFormulaEntered", MessageBoxButtons.OK)

    End Sub


End Class
