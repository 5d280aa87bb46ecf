''' <summary>
''' Builds a form that exercises a spreadsheet control's root view from menu commands, with a list
''' box as a shared output log. Almost every handler fetches the root view with GetRootWorkbook,
''' changes one setting or calls one method, and sometimes reads the value back into ListBox1 so the
''' effect can be checked. A separate menu item binds a two-table DataSet, which the child-view
''' handler requires first. A mouse-move handler logs row numbers only while a checkable menu item
''' is on. A nested renderer class replaces the default drawing of selections.
''' </summary>
Public Class SpreadViewForm

    Public Sub New()
        MyBase.New()

        'This call is required by the Win Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
    End Sub

    ''' <summary>
    ''' Splits the root view by inserting a viewport at row-viewport 0 and column-viewport 0; each
    ''' click adds another split.
    ''' </summary>
    Private Sub MenuItem6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem6.Click
        Dim spreadView As FarPoint.Win.Spread.SpreadView = FpSpread1.GetRootWorkbook
        spreadView.AddViewport(0, 0)
    End Sub

    ''' <summary>
    ''' Discards any edit in progress, so the cell keeps the value it had before editing began.
    ''' </summary>
    Private Sub MenuItem7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem7.Click
        Dim spreadView As FarPoint.Win.Spread.SpreadView = FpSpread1.GetRootWorkbook
        spreadView.CancelCellEditing()
    End Sub

    ''' <summary>
    ''' Flips the check mark, which is the only switch FpSpread1_MouseMove reads to decide whether
    ''' to log rows.
    ''' </summary>
    Private Sub MenuItem8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem8.Click
        MenuItem8.Checked = Not MenuItem8.Checked
    End Sub

    ''' <summary>
    ''' While logging is on, every mouse-move event adds one line to the list box, so a single sweep
    ''' across the grid can add many entries, including repeats of the same row.
    ''' </summary>
    Private Sub FpSpread1_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles FpSpread1.MouseMove
        Dim spreadView As FarPoint.Win.Spread.SpreadView = FpSpread1.GetRootWorkbook
        If MenuItem8.Checked = True Then
            ' Pixel coordinates are taken relative to the control and hit-tested in the first row
            ' and column viewport (0, 0).
            Dim cr As FarPoint.Win.Spread.Model.CellRange = spreadView.GetCellFromPixel(0, 0, e.X, e.Y)
            ListBox1.Items.Add(cr.Row.ToString)
        End If

    End Sub

    ''' <summary>
    ''' Runs on the form's Load event despite its name, so both overflow options are on before any
    ''' menu item is used.
    ''' </summary>
    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        FpSpread1.AllowEditOverflow = True
        FpSpread1.AllowCellOverflow = True
    End Sub

    ''' <summary>
    ''' Lists the keystrokes bound for when the spreadsheet itself has focus, one list-box line per
    ''' key.
    ''' </summary>
    Private Sub MenuItem9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem9.Click
        Dim spreadView As FarPoint.Win.Spread.SpreadView = FpSpread1.GetRootWorkbook
        Dim inputMap As New FarPoint.Win.Spread.InputMap
        ' Only the map returned here is enumerated; the object created on the line above is
        ' replaced before it is used.
        inputMap = spreadView.GetInputMap(FarPoint.Win.Spread.InputMapMode.WhenFocused)
        Dim index As Integer
        For index = 0 To inputMap.AllKeys.Length - 1
            ListBox1.Items.Add(inputMap.AllKeys()(index).ToString)
        Next index
    End Sub

    ''' <summary>
    ''' Same listing as MenuItem9_Click, but for the map used when a child control, such as an
    ''' editor, holds focus.
    ''' </summary>
    Private Sub MenuItem12_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem12.Click
        Dim spreadView As FarPoint.Win.Spread.SpreadView = FpSpread1.GetRootWorkbook
        Dim inputMap As New FarPoint.Win.Spread.InputMap
        inputMap = spreadView.GetInputMap(FarPoint.Win.Spread.InputMapMode.WhenAncestorOfFocused)
        Dim index As Integer
        For index = 0 To inputMap.AllKeys.Length - 1
            ListBox1.Items.Add(inputMap.AllKeys()(index).ToString)
        Next index
    End Sub

    ''' <summary>
    ''' The two-argument overload asks for the focused-mode map of the Normal operation mode
    ''' specifically.
    ''' </summary>
    Private Sub MenuItem13_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem13.Click
        Dim spreadView As FarPoint.Win.Spread.SpreadView = FpSpread1.GetRootWorkbook
        Dim inputMap As New FarPoint.Win.Spread.InputMap
        inputMap = spreadView.GetInputMap(FarPoint.Win.Spread.InputMapMode.WhenFocused, FarPoint.Win.Spread.OperationMode.Normal)
        Dim index As Integer
        For index = 0 To inputMap.AllKeys.Length - 1
            ListBox1.Items.Add(inputMap.AllKeys()(index).ToString)
        Next index
    End Sub

    ''' <summary>
    ''' Combines the ancestor-of-focused mode with the Normal operation mode.
    ''' </summary>
    Private Sub MenuItem14_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem14.Click
        Dim spreadView As FarPoint.Win.Spread.SpreadView = FpSpread1.GetRootWorkbook
        Dim inputMap As New FarPoint.Win.Spread.InputMap
        inputMap = spreadView.GetInputMap(FarPoint.Win.Spread.InputMapMode.WhenAncestorOfFocused, FarPoint.Win.Spread.OperationMode.Normal)
        Dim index As Integer
        For index = 0 To inputMap.AllKeys.Length - 1
            ListBox1.Items.Add(inputMap.AllKeys()(index).ToString)
        Next index
    End Sub

    ''' <summary>
    ''' Overflow is turned on first, then capped at 130 and read back, so the list box shows the
    ''' value the view actually stored.
    ''' </summary>
    Private Sub MenuItem16_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem16.Click
        Dim spreadView As FarPoint.Win.Spread.SpreadView = FpSpread1.GetRootWorkbook
        spreadView.AllowCellOverflow = True
        spreadView.SetMaximumCellOverflowWidth(130)
        ListBox1.Items.Add(spreadView.GetMaximumCellOverflowWidth.ToString)
    End Sub

    ''' <summary>
    ''' The cursor file path is relative, so it is resolved against the process working directory,
    ''' and the Cursor constructor throws if the file cannot be opened.
    ''' </summary>
    Private Sub MenuItem18_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem18.Click
        Dim spreadView As FarPoint.Win.Spread.SpreadView = FpSpread1.GetRootWorkbook
        spreadView.SetCursor(FarPoint.Win.Spread.CursorType.ColumnHeader, New Cursor("..\bin\colhdr.cur"))
        ' The cursor is read back and the same Cursor object is assigned to column splitting, so
        ' both cursor types share one instance.
        Dim cursor As Cursor = spreadView.GetCursor(FarPoint.Win.Spread.CursorType.ColumnHeader)
        spreadView.SetCursor(FarPoint.Win.Spread.CursorType.ColumnSplit, cursor)
    End Sub

    ''' <summary>
    ''' Adds the text form of the sheet view object to the list box.
    ''' </summary>
    Private Sub MenuItem19_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem19.Click
        Dim spreadView As FarPoint.Win.Spread.SpreadView = FpSpread1.GetRootWorkbook
        Dim sheetView As FarPoint.Win.Spread.SheetView = spreadView.GetSheetView()
        ListBox1.Items.Add(sheetView.ToString())
    End Sub

    ''' <summary>
    ''' Viewport index 1 is set and then read back, so the list box shows the left column (5) the
    ''' view accepted; the split comes first so a second viewport can be addressed.
    ''' </summary>
    Private Sub MenuItem20_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem20.Click
        Dim spreadView As FarPoint.Win.Spread.SpreadView = FpSpread1.GetRootWorkbook
        spreadView.AddViewport(0, 0)
        spreadView.SetViewportLeftColumn(1, 5)
        ListBox1.Items.Add(spreadView.GetViewportLeftColumn(1).ToString)
    End Sub

    ''' <summary>
    ''' Same pattern as MenuItem20_Click, with a preferred height of 105 for viewport 1 echoed to
    ''' the list box.
    ''' </summary>
    Private Sub MenuItem21_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem21.Click
        Dim spreadView As FarPoint.Win.Spread.SpreadView = FpSpread1.GetRootWorkbook
        spreadView.AddViewport(0, 0)
        spreadView.SetViewportPreferredHeight(1, 105)
        ListBox1.Items.Add(spreadView.GetViewportPreferredHeight(1).ToString)
    End Sub

    ''' <summary>
    ''' Same pattern, with a preferred width of 90 for viewport 1.
    ''' </summary>
    Private Sub MenuItem22_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem22.Click
        Dim spreadView As FarPoint.Win.Spread.SpreadView = FpSpread1.GetRootWorkbook
        spreadView.AddViewport(0, 0)
        spreadView.SetViewportPreferredWidth(1, 90)
        ListBox1.Items.Add(spreadView.GetViewportPreferredWidth(1).ToString)
    End Sub

    ''' <summary>
    ''' Same pattern, with row 5 as the top row of viewport 1.
    ''' </summary>
    Private Sub MenuItem23_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem23.Click
        Dim spreadView As FarPoint.Win.Spread.SpreadView = FpSpread1.GetRootWorkbook
        spreadView.AddViewport(0, 0)
        spreadView.SetViewportTopRow(1, 5)
        ListBox1.Items.Add(spreadView.GetViewportTopRow(1).ToString)
    End Sub

    ''' <summary>
    ''' Removes the viewport at row-viewport 0 and column-viewport 0, undoing a split made by the
    ''' AddViewport handlers.
    ''' </summary>
    Private Sub MenuItem25_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem25.Click
        Dim spreadView As FarPoint.Win.Spread.SpreadView = FpSpread1.GetRootWorkbook
        spreadView.RemoveViewport(0, 0)
    End Sub

    ''' <summary>
    ''' Resets the root view only; unlike MenuItem29_Click, it leaves the list box contents alone.
    ''' </summary>
    Private Sub MenuItem27_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem27.Click
        Dim spreadView As FarPoint.Win.Spread.SpreadView = FpSpread1.GetRootWorkbook
        spreadView.Reset()
    End Sub

    ''' <summary>
    ''' Builds a new map holding only Enter mapped to MoveToNextRow and installs it for focused
    ''' mode. The loop lists the local map, so it always prints that single keystroke rather than
    ''' re-reading the view.
    ''' </summary>
    Private Sub MenuItem15_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem15.Click
        Dim spreadView As FarPoint.Win.Spread.SpreadView = FpSpread1.GetRootWorkbook
        Dim inputMap As New FarPoint.Win.Spread.InputMap
        inputMap.Put(New FarPoint.Win.Spread.Keystroke(Keys.Enter, Keys.None), FarPoint.Win.Spread.SpreadActions.MoveToNextRow)
        spreadView.SetInputMap(FarPoint.Win.Spread.InputMapMode.WhenFocused, inputMap)
        Dim index As Integer
        For index = 0 To inputMap.AllKeys.Length - 1
            ListBox1.Items.Add(inputMap.AllKeys()(index).ToString)
        Next index
    End Sub

    ''' <summary>
    ''' Same single Enter binding, installed for the ancestor-of-focused mode.
    ''' </summary>
    Private Sub MenuItem17_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem17.Click
        Dim spreadView As FarPoint.Win.Spread.SpreadView = FpSpread1.GetRootWorkbook
        Dim inputMap As New FarPoint.Win.Spread.InputMap
        inputMap.Put(New FarPoint.Win.Spread.Keystroke(Keys.Enter, Keys.None), FarPoint.Win.Spread.SpreadActions.MoveToNextRow)
        spreadView.SetInputMap(FarPoint.Win.Spread.InputMapMode.WhenAncestorOfFocused, inputMap)
        Dim index As Integer
        For index = 0 To inputMap.AllKeys.Length - 1
            ListBox1.Items.Add(inputMap.AllKeys()(index).ToString)
        Next index
    End Sub

    ''' <summary>
    ''' Installs the one-entry map only for focused mode under the Normal operation mode.
    ''' </summary>
    Private Sub MenuItem26_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem26.Click
        Dim spreadView As FarPoint.Win.Spread.SpreadView = FpSpread1.GetRootWorkbook
        Dim inputMap As New FarPoint.Win.Spread.InputMap
        inputMap.Put(New FarPoint.Win.Spread.Keystroke(Keys.Enter, Keys.None), FarPoint.Win.Spread.SpreadActions.MoveToNextRow)
        spreadView.SetInputMap(FarPoint.Win.Spread.InputMapMode.WhenFocused, FarPoint.Win.Spread.OperationMode.Normal, inputMap)
        Dim index As Integer
        For index = 0 To inputMap.AllKeys.Length - 1
            ListBox1.Items.Add(inputMap.AllKeys()(index).ToString)
        Next index
    End Sub

    ''' <summary>
    ''' Installs the one-entry map for ancestor-of-focused mode under the Normal operation mode.
    ''' </summary>
    Private Sub MenuItem28_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem28.Click
        Dim spreadView As FarPoint.Win.Spread.SpreadView = FpSpread1.GetRootWorkbook
        Dim inputMap As New FarPoint.Win.Spread.InputMap
        inputMap.Put(New FarPoint.Win.Spread.Keystroke(Keys.Enter, Keys.None), FarPoint.Win.Spread.SpreadActions.MoveToNextRow)
        spreadView.SetInputMap(FarPoint.Win.Spread.InputMapMode.WhenAncestorOfFocused, FarPoint.Win.Spread.OperationMode.Normal, inputMap)
        Dim index As Integer
        For index = 0 To inputMap.AllKeys.Length - 1
            ListBox1.Items.Add(inputMap.AllKeys()(index).ToString)
        Next index
    End Sub

    ''' <summary>
    ''' After adding a viewport, scrolls so the active cell comes into view, with Nearest asking for
    ''' the smallest scroll in each direction.
    ''' </summary>
    Private Sub MenuItem34_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem34.Click
        Dim spreadView As FarPoint.Win.Spread.SpreadView = FpSpread1.GetRootWorkbook
        spreadView.AddViewport(0, 0)
        spreadView.ShowActiveCell(FarPoint.Win.Spread.VerticalPosition.Nearest, FarPoint.Win.Spread.HorizontalPosition.Nearest)
    End Sub

    Private Sub MenuItem35_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem35.Click
        Dim spreadView As FarPoint.Win.Spread.SpreadView = FpSpread1.GetRootWorkbook
        Dim horizontal As FarPoint.Win.Spread.HorizontalPosition
        Dim vertical As FarPoint.Win.Spread.VerticalPosition
        spreadView.AddViewport(0, 0)
        ' Arguments are row-viewport 1, column-viewport 1, then cell row 6 and column 4, which are
        ' the seventh row and fifth column since indices start at 0. The cell is placed at the
        ' top-left of that viewport.
        spreadView.ShowCell(1, 1, 6, 4, FarPoint.Win.Spread.VerticalPosition.Top, FarPoint.Win.Spread.HorizontalPosition.Left)
    End Sub

    ''' <summary>
    ''' Scrolls column-viewport 1 so column 5 is centered horizontally.
    ''' </summary>
    Private Sub MenuItem36_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem36.Click
        Dim spreadView As FarPoint.Win.Spread.SpreadView = FpSpread1.GetRootWorkbook
        spreadView.AddViewport(0, 0)
        spreadView.ShowColumn(1, 5, FarPoint.Win.Spread.HorizontalPosition.Center)
    End Sub

    ''' <summary>
    ''' Scrolls row-viewport 1 so row 4 is centered vertically.
    ''' </summary>
    Private Sub MenuItem37_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem37.Click
        Dim spreadView As FarPoint.Win.Spread.SpreadView = FpSpread1.GetRootWorkbook
        spreadView.AddViewport(0, 0)
        spreadView.ShowRow(1, 4, FarPoint.Win.Spread.VerticalPosition.Center)
    End Sub

    ''' <summary>
    ''' Opens the editor on the active cell, passing an empty EventArgs as the triggering event.
    ''' </summary>
    Private Sub MenuItem38_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem38.Click
        Dim spreadView As FarPoint.Win.Spread.SpreadView = FpSpread1.GetRootWorkbook
        spreadView.StartCellEditing(New System.EventArgs, False)
    End Sub

    ''' <summary>
    ''' Ends editing, in contrast with MenuItem7_Click, which cancels it.
    ''' </summary>
    Private Sub MenuItem39_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem39.Click
        Dim spreadView As FarPoint.Win.Spread.SpreadView = FpSpread1.GetRootWorkbook
        spreadView.StopCellEditing()
    End Sub

    ''' <summary>
    ''' Full restart of the demo: resets the whole control, including sheets and any bound data, and
    ''' empties the output log.
    ''' </summary>
    Private Sub MenuItem29_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem29.Click
        FpSpread1.Reset()
        ListBox1.Items.Clear()
    End Sub

    ''' <summary>
    ''' The count must be raised before the index is set, because index 2 is only valid once three
    ''' sheets exist; it selects the last one.
    ''' </summary>
    Private Sub MenuItem41_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem41.Click
        Dim spreadView As FarPoint.Win.Spread.SpreadView = FpSpread1.GetRootWorkbook
        spreadView.Sheets.Count = 3
        spreadView.ActiveSheetIndex = 2
    End Sub

    ''' <summary>
    ''' Enables text overflow into neighboring empty cells, the same setting Form1_Load applies to
    ''' the control.
    ''' </summary>
    Private Sub MenuItem42_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem42.Click
        Dim spreadView As FarPoint.Win.Spread.SpreadView = FpSpread1.GetRootWorkbook
        spreadView.AllowCellOverflow = True
    End Sub

    Private Sub MenuItem43_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem43.Click
        Dim spreadView As FarPoint.Win.Spread.SpreadView = FpSpread1.GetRootWorkbook
        spreadView.AllowDragDrop = True
    End Sub

    Private Sub MenuItem44_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem44.Click
        Dim spreadView As FarPoint.Win.Spread.SpreadView = FpSpread1.GetRootWorkbook
        spreadView.AllowDragFill = True
    End Sub

    Private Sub MenuItem45_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem45.Click
        Dim spreadView As FarPoint.Win.Spread.SpreadView = FpSpread1.GetRootWorkbook
        spreadView.AllowEditOverflow = True
    End Sub

    Private Sub MenuItem46_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem46.Click
        Dim spreadView As FarPoint.Win.Spread.SpreadView = FpSpread1.GetRootWorkbook
        spreadView.AllowUserFormulas = True
    End Sub

    Private Sub MenuItem47_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem47.Click
        Dim spreadView As FarPoint.Win.Spread.SpreadView = FpSpread1.GetRootWorkbook
        spreadView.AllowUserZoom = True
    End Sub

    Private Sub MenuItem48_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem48.Click
        Dim spreadView As FarPoint.Win.Spread.SpreadView = FpSpread1.GetRootWorkbook
        spreadView.AutoClipboard = True
    End Sub

    Private Sub MenuItem49_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem49.Click
        Dim spreadView As FarPoint.Win.Spread.SpreadView = FpSpread1.GetRootWorkbook
        Dim bounds As Rectangle = spreadView.Bounds
        ListBox1.Items.Add("Left = " & bounds.Left)
        ListBox1.Items.Add("Top = " & bounds.Top)
        ListBox1.Items.Add("Width = " & bounds.Width)
        ListBox1.Items.Add("Height = " & bounds.Height)
    End Sub

    Private Sub MenuItem50_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem50.Click
        Dim spreadView As FarPoint.Win.Spread.SpreadView = FpSpread1.GetRootWorkbook
        ' Makes cell A1 on the first sheet a button cell, then limits button drawing to the
        ' current row. The button face therefore depends on which row is active.
        spreadView.Sheets(0).Cells(0, 0).CellType = New FarPoint.Win.Spread.CellType.ButtonCellType
        spreadView.ButtonDrawMode = FarPoint.Win.Spread.ButtonDrawModes.CurrentRow
    End Sub

    Private Sub MenuItem51_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem51.Click
        Dim spreadView As FarPoint.Win.Spread.SpreadView = FpSpread1.GetRootWorkbook
        ' Gives A1 a note but hides the indicator, so the note still exists with no marker drawn
        ' on the cell.
        spreadView.Sheets(0).Cells(0, 0).Note = "This is a CellNote"
        spreadView.CellNoteIndicatorVisible = False
    End Sub

    Private Sub MenuItem52_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem52.Click
        Dim spreadView As FarPoint.Win.Spread.SpreadView = FpSpread1.GetRootWorkbook
        ' Copies to the clipboard include column headers.
        spreadView.ClipboardOptions = FarPoint.Win.Spread.ClipboardOptions.ColumnHeaders
    End Sub

    Private Sub MenuItem53_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem53.Click
        Dim spreadView As FarPoint.Win.Spread.SpreadView = FpSpread1.GetRootWorkbook
        spreadView.ColumnSplitBoxAlignment = FarPoint.Win.Spread.SplitBoxAlignment.Trailing
    End Sub

    Private Sub MenuItem55_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem55.Click
        Dim spreadView As FarPoint.Win.Spread.SpreadView = FpSpread1.GetRootWorkbook
        ' A1 becomes a date-time cell before editing starts. EditingControl is read after EditMode
        ' is set, so the list box shows the type of the editor that was created.
        spreadView.Sheets(0).Cells(0, 0).CellType = New FarPoint.Win.Spread.CellType.DateTimeCellType
        spreadView.EditMode = True
        ListBox1.Items.Add("EditingCOntrol = " & spreadView.EditingControl.ToString())
    End Sub

    Private Sub MenuItem54_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem54.Click
        Dim spreadView As FarPoint.Win.Spread.SpreadView = FpSpread1.GetRootWorkbook
        spreadView.ColumnSplitBoxPolicy = FarPoint.Win.Spread.SplitBoxPolicy.Never
    End Sub

    Private Sub MenuItem56_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem56.Click
        Dim spreadView As FarPoint.Win.Spread.SpreadView = FpSpread1.GetRootWorkbook
        spreadView.EditMode = True
    End Sub

    Private Sub MenuItem57_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem57.Click
        Dim spreadView As FarPoint.Win.Spread.SpreadView = FpSpread1.GetRootWorkbook
        spreadView.EditModePermanent = True
    End Sub

    Private Sub MenuItem58_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem58.Click
        Dim spreadView As FarPoint.Win.Spread.SpreadView = FpSpread1.GetRootWorkbook
        spreadView.EditModeReplace = True
    End Sub

    Private Sub MenuItem59_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem59.Click
        Dim spreadView As FarPoint.Win.Spread.SpreadView = FpSpread1.GetRootWorkbook
        ' Sets the horizontal scroll bar to 100 pixels high.
        spreadView.HorizontalScrollBarHeight = 100
    End Sub

    Private Sub MenuItem60_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem60.Click
        Dim spreadView As FarPoint.Win.Spread.SpreadView = FpSpread1.GetRootWorkbook
        ' Trims the first sheet to 5 columns so the AsNeeded policy can hide the horizontal scroll
        ' bar when every column fits.
        spreadView.Sheets(0).ColumnCount = 5
        spreadView.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.AsNeeded
    End Sub

    Private Sub MenuItem61_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem61.Click
        Dim spreadView As FarPoint.Win.Spread.SpreadView = FpSpread1.GetRootWorkbook
        ' Creates five sheets, then makes the third tab (index 2) the first one visible in the tab
        ' strip.
        spreadView.Sheets.Count = 5
        spreadView.LeftTab = 2
    End Sub

    Private Sub MenuItem62_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem62.Click
        Dim spreadView As FarPoint.Win.Spread.SpreadView = FpSpread1.GetRootWorkbook
        ' Turns off moving the active cell when the control gains focus.
        spreadView.MoveActiveOnFocus = False
    End Sub

    Private Sub MenuItem63_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem63.Click
        ' Child views exist only for bound hierarchical data, so without the binding from
        ' MenuItem4_Click there would be nothing to read.
        If FpSpread1.ActiveSheet.DataSource Is Nothing Then
            MessageBox.Show("You must first click the Bind database menu item.")
            Return
        End If
        ' Takes the first child view, so at least one must exist; MenuItem4_Click expands row 1 to
        ' create one. The list box then shows the text of that child's parent.
        Dim childWorkbooks As ArrayList = FpSpread1.GetRootWorkbook.GetChildWorkbooks()
        Dim spreadView As FarPoint.Win.Spread.SpreadView = CType(childWorkbooks(0), FarPoint.Win.Spread.SpreadView)
        ListBox1.Items.Add(spreadView.Parent.ToString())

    End Sub

    ''' <summary>
    ''' Builds an in-memory DataSet of three customers and three city rows linked by a relation,
    ''' binds it to the active sheet, and opens one child.
    ''' </summary>
    Private Sub MenuItem4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem4.Click
        Dim ds As New DataSet
        Dim t As DataTable
        t = ds.Tables.Add("Customers")
        t.Columns.AddRange(New DataColumn() {New DataColumn("LastName", Type.GetType("System.String")), New DataColumn("FirstName", Type.GetType("System.String")), New DataColumn("ID", Type.GetType("System.Int32"))})
        t.Rows.Add(New Object() {"Fielding", "William", 0})
        t.Rows.Add(New Object() {"Williams", "Arthur", 1})
        t.Rows.Add(New Object() {"Zuchini", "Theodore", 2})

        t = ds.Tables.Add("City/State")
        t.Columns.AddRange(New DataColumn() {New DataColumn("City", Type.GetType("System.String")), New DataColumn("Owner", Type.GetType("System.Int32")), New DataColumn("State", Type.GetType("System.String"))})
        t.Rows.Add(New Object() {"Atlanta", 0, "Georgia"})
        t.Rows.Add(New Object() {"Boston", 1, "Mass."})
        t.Rows.Add(New Object() {"Tampa", 2, "Fla."})
        ' The relation joins Customers.ID to City/State.Owner, so each customer has exactly one
        ' child row, for example ID 1 (Williams) to Boston.
        ds.Relations.Add("City/State", ds.Tables("Customers").Columns("ID"), ds.Tables("City/State").Columns("Owner"))

        ' DataSource is set before DataMember so that the Customers table is the one picked from
        ' the set. The relation then appears as child rows under each customer.
        FpSpread1.ActiveSheet.DataSource = ds
        FpSpread1.ActiveSheet.DataMember = "Customers"


        ' Column 2 holds ID, the third bound column, widened to 150.
        FpSpread1.ActiveSheet.SetColumnWidth(2, 150)
        ' Expands row 1 (Williams, ID 1) to show its Boston child, which is the child view
        ' MenuItem63_Click reads.
        FpSpread1.ActiveSheet.ExpandRow(1, True)
    End Sub


    Private Sub MenuItem64_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem64.Click
        Dim spreadView As FarPoint.Win.Spread.SpreadView = FpSpread1.GetRootWorkbook
        ' Keeps the selection block visible when the control loses focus.
        spreadView.RetainSelectionBlock = True
    End Sub

    Private Sub MenuItem65_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem65.Click
        Dim spreadView As FarPoint.Win.Spread.SpreadView = FpSpread1.GetRootWorkbook
        spreadView.RowSplitBoxAlignment = FarPoint.Win.Spread.SplitBoxAlignment.Trailing
    End Sub

    Private Sub MenuItem66_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem66.Click
        Dim spreadView As FarPoint.Win.Spread.SpreadView = FpSpread1.GetRootWorkbook
        spreadView.RowSplitBoxPolicy = FarPoint.Win.Spread.SplitBoxPolicy.Never
    End Sub

    Private Sub MenuItem67_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem67.Click
        Dim spreadView As FarPoint.Win.Spread.SpreadView = FpSpread1.GetRootWorkbook
        spreadView.ScrollBarMaxAlign = False
    End Sub

    Private Sub MenuItem68_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem68.Click
        Dim spreadView As FarPoint.Win.Spread.SpreadView = FpSpread1.GetRootWorkbook
        spreadView.ScrollBarShowMax = True
    End Sub

    Private Sub MenuItem69_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem69.Click
        Dim spreadView As FarPoint.Win.Spread.SpreadView = FpSpread1.GetRootWorkbook
        spreadView.ScrollBarTrackPolicy = FarPoint.Win.Spread.ScrollBarTrackPolicy.Vertical
    End Sub

    Private Sub MenuItem70_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem70.Click
        Dim spreadView As FarPoint.Win.Spread.SpreadView = FpSpread1.GetRootWorkbook
        ' Lets the user select blocks of cells.
        spreadView.SelectionBlockOptions = FarPoint.Win.Spread.SelectionBlockOptions.Cells
    End Sub

    Private Sub MenuItem78_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem78.Click
        Dim spreadView As FarPoint.Win.Spread.SpreadView = FpSpread1.GetRootWorkbook
        ' Installs a new CustomBorder, so selections are drawn by its PaintSelection instead of
        ' the default renderer.
        spreadView.SelectionRenderer = New CustomBorder
    End Sub

    ''' <summary>
    ''' Paints a selection as two vertical lines only: a 2-pixel red line inside the left edge and a
    ''' 5-pixel blue line inside the right edge, with no top or bottom lines.
    ''' </summary>
    Public Class CustomBorder : Implements FarPoint.Win.Spread.ISelectionRenderer
        Public Sub PaintSelection(ByVal g As System.Drawing.Graphics, ByVal x As Integer, ByVal y As Integer, ByVal width As Integer, ByVal height As Integer) Implements FarPoint.Win.Spread.ISelectionRenderer.PaintSelection
            ' A zero or negative size means there is no visible area, so nothing is drawn and no
            ' pens are created.
            If (width > 0 And height > 0) Then
                Dim borderBorder As Single = 2.0F
                Dim borderTemp As Single = 5
                Dim pn1 As New Pen(Color.Red, borderBorder)
                Dim pn2 As New Pen(Color.Blue, borderTemp)
                Dim adjust As Integer = 0

                ' Pens draw centered on their path, so shifting by half the pen width keeps the
                ' line inside the area. For x = 10, the line sits at 11 and covers pixels 10 and
                ' 11.
                g.DrawLine(pn1, x + borderBorder / 2, y, _
                          x + borderBorder / 2, _
                          y + height)
                ' An odd pen width cannot be centered on a whole pixel, so one more pixel is taken
                ' off the right edge. For 5, the remainder 1 makes adjust = 1.
                If borderTemp Mod 2 > 0 Then
                    adjust = 1
                End If
                ' For x = 10 and width = 100, the center is 110 − 1 − 2.5 = 106.5. The 5-pixel
                ' line then covers 104 through 108, inside the last column, 109.
                g.DrawLine(pn2, x + width - adjust - borderTemp / 2, _
                                y, _
                                x + width - adjust - borderTemp / 2, _
                                y + height)

                ' Both pens are created on every call, so they are disposed here to release their
                ' GDI handles each time.
                pn1.Dispose()
                pn2.Dispose()
            End If
        End Sub

    End Class

    Private Sub MenuItem71_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem71.Click
        Dim spreadView As FarPoint.Win.Spread.SpreadView = FpSpread1.GetRootWorkbook
        ' Writes the current sheet count to the list box, which shows the effect of
        ' MenuItem41_Click or MenuItem61_Click.
        ListBox1.Items.Add("Number of Sheets = " & spreadView.Sheets.Count.ToString)
    End Sub

    Private Sub MenuItem72_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem72.Click
        Dim spreadView As FarPoint.Win.Spread.SpreadView = FpSpread1.GetRootWorkbook
        ' Shows the sheet tab strip only when there is more than one sheet to switch between.
        spreadView.TabStripPolicy = FarPoint.Win.Spread.TabStripPolicy.AsNeeded
    End Sub

    Private Sub MenuItem73_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem73.Click
        Dim spreadView As FarPoint.Win.Spread.SpreadView = FpSpread1.GetRootWorkbook
        spreadView.TabStripPolicy = FarPoint.Win.Spread.TabStripPolicy.AsNeeded
        ' With the strip shown as needed, 0.75 gives three quarters of the shared horizontal space
        ' to the tabs and the rest to the scroll bar.
        spreadView.TabStripRatio = 0.75
    End Sub

    Private Sub MenuItem74_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem74.Click
        Dim spreadView As FarPoint.Win.Spread.SpreadView = FpSpread1.GetRootWorkbook
        ' 1000 milliseconds is a one-second delay before a text tip appears, and Floating lets the
        ' tip follow the pointer.
        spreadView.TextTipDelay = 1000
        spreadView.TextTipPolicy = FarPoint.Win.Spread.TextTipPolicy.Floating
    End Sub

    Private Sub MenuItem75_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem75.Click
        ' Applies the same one-second floating text-tip settings as MenuItem74_Click.
        Dim spreadView As FarPoint.Win.Spread.SpreadView = FpSpread1.GetRootWorkbook
        spreadView.TextTipDelay = 1000
        spreadView.TextTipPolicy = FarPoint.Win.Spread.TextTipPolicy.Floating
    End Sub

    Private Sub MenuItem76_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem76.Click
        Dim spreadView As FarPoint.Win.Spread.SpreadView = FpSpread1.GetRootWorkbook
        ' Keeps the vertical scroll bar visible even when every row fits.
        spreadView.VerticalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.Always
    End Sub

    Private Sub MenuItem77_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem77.Click
        Dim spreadView As FarPoint.Win.Spread.SpreadView = FpSpread1.GetRootWorkbook
        ' Sets the vertical scroll bar to 45 pixels wide.
        spreadView.VerticalScrollBarWidth = 45
    End Sub
End Class
