// Part of the stand-in for the grid control library (shared/STANDIN.md): the grid's view settings
// (scroll bar sizes, note marks, tip delay, cursors for each area of the grid, bringing a cell into
// view), and the SpreadView that hands them on to its grid.
using System;
using System.Collections.Generic;
using System.Drawing;
using System.Windows.Forms;
using FarPoint.Win.Spread.Model;

namespace FarPoint.Win.Spread
{
    /// <summary>The areas of the grid that have a mouse pointer of their own.</summary>
    public enum CursorType
    {
        Normal, ColumnHeader, RowHeader, Corner, ColumnResize, RowResize, ColumnSplit, ColumnSplitBar, ColumnSplitBox,
        RowSplitBar, RowSplitBox, RowColumnSplitBar, DragDropArea, DragFill, LockedCell, TabStrip, TabStripSplitBox, GrayArea, OtherCursor
    }

    /// <summary>At which end of a scroll bar its split box stands.</summary>
    public enum SplitBoxAlignment { Leading, Trailing }

    /// <summary>Which headers a copy to the clipboard takes along.</summary>
    [Flags]
    public enum ClipboardOptions { NoHeaders = 0, ColumnHeaders = 1, RowHeaders = 2, AllHeaders = 3 }

    public partial class FpSpread
    {
        private readonly Dictionary<CursorType, Cursor> cursors = new Dictionary<CursorType, Cursor>();
        private readonly Dictionary<int, int> rowViewportHeights = new Dictionary<int, int>();
        private int verticalScrollBarWidth = SystemInformation.VerticalScrollBarWidth, horizontalScrollBarHeight = SystemInformation.HorizontalScrollBarHeight;

        /// <summary>Whether an edit may run past its cell's right edge; the stand-in's editor keeps the cell's width.</summary>
        public bool AllowEditOverflow { get; set; }

        /// <summary>Whether Ctrl and the wheel zoom the sheets.</summary>
        public bool AllowUserZoom { get; set; } = true;

        /// <summary>Whether Ctrl+C and Ctrl+V copy and paste through the clipboard, and which headers a copy takes.</summary>
        public bool AutoClipboard { get; set; } = true;
        public ClipboardOptions ClipboardOptions { get; set; } = ClipboardOptions.AllHeaders;

        /// <summary>Whether a cell with a note shows the red mark in its corner.</summary>
        public bool CellNoteIndicatorVisible { get; set; } = true;

        /// <summary>Where the split boxes stand (the stand-in draws none).</summary>
        public SplitBoxAlignment ColumnSplitBoxAlignment { get; set; }
        public SplitBoxAlignment RowSplitBoxAlignment { get; set; }

        /// <summary>How long the mouse rests on a cell before its tip shows, in milliseconds.</summary>
        public int TextTipDelay
        {
            get => hover.Interval;
            set => hover.Interval = Math.Max(1, value);
        }

        /// <summary>Whether focus coming to the grid moves the active cell; the stand-in keeps it where it was.</summary>
        public bool MoveActiveOnFocus { get; set; } = true;

        /// <summary>How the scroll bars reach the last row and column; the stand-in scrolls to the data's end.</summary>
        public bool ScrollBarMaxAlign { get; set; } = true;
        public bool ScrollBarShowMax { get; set; } = true;

        public int VerticalScrollBarWidth
        {
            get => verticalScrollBarWidth;
            set { verticalScrollBarWidth = value; Invalidate(); }
        }

        public int HorizontalScrollBarHeight
        {
            get => horizontalScrollBarHeight;
            set { horizontalScrollBarHeight = value; Invalidate(); }
        }

        /// <summary>How far text may run on into empty cells, in pixels (0: as far as the cells are empty).</summary>
        public int GetMaximumCellOverflowWidth() => maximumCellOverflowWidth;
        public void SetMaximumCellOverflowWidth(int width) { maximumCellOverflowWidth = width; Invalidate(); }
        private int maximumCellOverflowWidth;

        /// <summary>The mouse pointer of an area of the grid.</summary>
        public Cursor GetCursor(CursorType type) => cursors.TryGetValue(type, out var cursor) ? cursor : Cursors.Default;

        /// <summary>Gives an area of the grid its own mouse pointer; Normal and OtherCursor set the grid's at once.</summary>
        public void SetCursor(CursorType type, Cursor cursor)
        {
            cursors[type] = cursor;
            if (type == CursorType.Normal || type == CursorType.OtherCursor) Cursor = cursor;
        }

        /// <summary>The pointer for the area under a point: a header, the corner, a locked cell, the tab strip, the gray area or a cell.</summary>
        private Cursor CursorAt(Point p, Tuple<SheetView, int, int> cell)
        {
            var sheet = ActiveSheet;
            CursorType area;
            if (sheet == null) return Cursor;
            var edge = ResizeEdge(PlaceLines(), p);
            if (edge != null) area = edge.Value.Y < 0 ? CursorType.ColumnResize : CursorType.RowResize;
            else if (HasTabs && p.Y >= ClientSize.Height - BottomBar && p.X < TabStripWidth) area = CursorType.TabStrip;
            else if (p.Y >= TitleHeight + GroupBarHeight && p.Y < FixedTop) area = p.X < sheet.RowHeaderWidth ? CursorType.Corner : CursorType.ColumnHeader;
            else if (cell == null) area = p.X < sheet.RowHeaderWidth ? CursorType.RowHeader : CursorType.GrayArea;
            else if (cell.Item1.Protect && cell.Item1.GetStyle(cell.Item2, cell.Item3).Locked) area = CursorType.LockedCell;
            else area = CursorType.Normal;
            return cursors.TryGetValue(area, out var cursor) ? cursor : area == CursorType.ColumnResize ? Cursors.VSplit : area == CursorType.RowResize ? Cursors.HSplit
                : cursors.TryGetValue(CursorType.OtherCursor, out cursor) ? cursor : Cursors.Default;
        }

        /// <summary>Scrolls a row viewport so that a row stands at its top, middle or bottom (Nearest: just in view).</summary>
        public void ShowRow(int rowViewportIndex, int row, VerticalPosition position) => ShowRow(rowViewportIndex, ActiveSheet, row, position);

        /// <summary>Scrolls a row viewport to a row of a sheet shown (the active one or a child of it).</summary>
        private void ShowRow(int rowViewportIndex, SheetView sheet, int row, VerticalPosition position)
        {
            var line = LayLines().Find(l => l.Sheet == sheet && l.Row == row);
            int k = Math.Max(0, Math.Min(rowViewportIndex, rowViewports.Count - 1));
            // A frozen row is always in view: the rows under it stay where they are.
            if (line.Sheet == null || (k == 0 && sheet == ActiveSheet && row < sheet.FrozenRowCount)) return;
            int y = line.Y - FixedTop, view = GetViewportRectangle(k, 0).Height, offset = RowOffset(k);
            // A row that scrolls shows under the frozen rows.
            int frozen = k == 0 ? frozenRowsHeight : 0;
            y -= frozen;
            view -= frozen;
            SetRowOffset(k, position == VerticalPosition.Top ? y : position == VerticalPosition.Center ? y - (view - line.Height) / 2
                : position == VerticalPosition.Bottom ? y - view + line.Height
                : y < offset ? y : y + line.Height > offset + view ? y - view + line.Height : offset);
        }

        /// <summary>Scrolls a column viewport so that a column stands at its left, middle or right (Nearest: just in view).</summary>
        public void ShowColumn(int columnViewportIndex, int column, HorizontalPosition position) => ShowColumn(columnViewportIndex, ActiveSheet, column, position);

        /// <summary>
        /// Scrolls a column viewport to a column of a sheet shown (a child sheet's columns show right of its own row
        /// headers, which stay put, so the part of the viewport they leave it is narrower by their indent).
        /// </summary>
        private void ShowColumn(int columnViewportIndex, SheetView sheet, int column, HorizontalPosition position)
        {
            if (sheet == null || column < 0 || column >= sheet.ColumnCount) return;
            int indent = sheet == ActiveSheet ? 0 : LayLines().Find(l => l.Sheet == sheet).X + sheet.RowHeaderWidth - ActiveSheet.RowHeaderWidth;
            int k = Math.Max(0, Math.Min(columnViewportIndex, columnViewportLeft.Count - 1)), x = ColumnX(sheet, column);
            int width = sheet.ShownColumnWidth(column), view = GetViewportRectangle(0, k).Width - indent, offset = ColumnOffset(k);
            SetColumnOffset(k, position == HorizontalPosition.Left ? x : position == HorizontalPosition.Center ? x - (view - width) / 2
                : position == HorizontalPosition.Right ? x - view + width
                : x < offset ? x : x + width > offset + view ? x - view + width : offset);
        }

        /// <summary>How far a row viewport is scrolled down, in pixels: the first by the scroll bar, the others to their top row.</summary>
        private int RowOffset(int rowViewportIndex)
        {
            if (rowViewportIndex == 0) return vScroll.Value;
            var top = LayLines().Find(l => l.Sheet == ActiveSheet && l.Row == rowViewports[rowViewportIndex].TopRow);
            return top.Sheet == null ? 0 : top.Y - FixedTop;
        }

        /// <summary>Scrolls a row viewport down to an offset: the first by the scroll bar, the others to the first row from there.</summary>
        private void SetRowOffset(int rowViewportIndex, int offset)
        {
            if (rowViewportIndex == 0)
            {
                PlaceLines();
                vScroll.Value = Reachable(vScroll, offset);
                return;
            }
            var lines = LayLines().FindAll(l => l.Sheet == ActiveSheet && l.Row >= 0);
            int at = lines.FindIndex(l => l.Y - FixedTop >= offset);
            if (lines.Count > 0) SetViewportTopRow(rowViewportIndex, lines[at < 0 ? lines.Count - 1 : at].Row);
        }

        /// <summary>How far a column viewport is scrolled across, in pixels: the first by the scroll bar, the others to their left column.</summary>
        private int ColumnOffset(int columnViewportIndex) =>
            columnViewportIndex == 0 ? hScroll.Value : ColumnX(ActiveSheet, columnViewportLeft[columnViewportIndex]);

        /// <summary>Scrolls a column viewport across to an offset: the first by the scroll bar, the others to the first column from there.</summary>
        private void SetColumnOffset(int columnViewportIndex, int offset)
        {
            if (columnViewportIndex == 0)
            {
                PlaceLines();
                hScroll.Value = Reachable(hScroll, offset);
                return;
            }
            int column = 0;
            for (int x = 0; column < ActiveSheet.ColumnCount - 1 && x < offset; column++) x += ActiveSheet.ShownColumnWidth(column);
            SetViewportLeftColumn(columnViewportIndex, column);
        }

        /// <summary>Brings a cell into view at the positions given.</summary>
        public void ShowCell(int rowViewportIndex, int columnViewportIndex, int row, int column, VerticalPosition vertical, HorizontalPosition horizontal)
        {
            ShowRow(rowViewportIndex, row, vertical);
            ShowColumn(columnViewportIndex, column, horizontal);
        }

        /// <summary>Brings the active cell into view in the active viewport (a child sheet's clicked cell too).</summary>
        public void ShowActiveCell(VerticalPosition vertical, HorizontalPosition horizontal)
        {
            if (KeySheet == null) return;
            ShowRow(activeRowViewport, KeySheet, KeySheet.ActiveRowIndex, vertical);
            ShowColumn(activeColumnViewport, KeySheet, KeySheet.ActiveColumnIndex, horizontal);
        }

        /// <summary>The preferred height of a row viewport, or width of a column viewport (0: half of the area).</summary>
        public int GetViewportPreferredHeight(int rowViewportIndex) => rowViewportIndex < rowViewports.Count ? rowViewports[rowViewportIndex].Height : 0;
        public int GetViewportPreferredWidth(int columnViewportIndex) => columnViewportIndex < columnViewportWidth.Count ? columnViewportWidth[columnViewportIndex] : 0;

        /// <summary>Takes out a row viewport and a column viewport (the first of each stays).</summary>
        public void RemoveViewport(int rowViewportIndex, int columnViewportIndex)
        {
            if (rowViewports.Count > 1 && rowViewportIndex >= 0 && rowViewportIndex < rowViewports.Count) rowViewports.RemoveAt(rowViewportIndex);
            if (columnViewportLeft.Count > 1 && columnViewportIndex >= 0 && columnViewportIndex < columnViewportLeft.Count)
            {
                columnViewportLeft.RemoveAt(columnViewportIndex);
                columnViewportWidth.RemoveAt(columnViewportIndex);
            }
            activeRowViewport = Math.Min(activeRowViewport, rowViewports.Count - 1);
            activeColumnViewport = Math.Min(activeColumnViewport, columnViewportLeft.Count - 1);
            Invalidate();
        }

        /// <summary>Ends the edit in progress, throwing what was typed away.</summary>
        public void CancelCellEditing() => EndEdit(false);

        private NamedStyleCollection namedStyles;

        /// <summary>The named styles the grid's sheets share.</summary>
        public NamedStyleCollection NamedStyles
        {
            get => namedStyles ?? (namedStyles = new NamedStyleCollection { Spread = this });
            set
            {
                namedStyles = value;
                if (value != null) value.Spread = this;
                Invalidate();
            }
        }

        /// <summary>Gives a sheet the print settings.</summary>
        public void SetPrintInfo(PrintInfo printInfo, int sheetIndex) => Sheets[sheetIndex].PrintInfo = printInfo;
    }

    public partial class SpreadView
    {
        public FpSpread Parent => spread;
        public Rectangle Bounds => spread.Bounds;

        /// <summary>For the view of a child sheet: that sheet.</summary>
        private SheetView child;
        public SheetView GetSheetView() => child ?? spread.ActiveSheet;

        /// <summary>A view of each child sheet shown under an expanded row of the active sheet.</summary>
        public System.Collections.ArrayList GetChildWorkbooks()
        {
            var views = new System.Collections.ArrayList();
            foreach (var sheet in spread.ActiveSheet?.ShownChildViews() ?? new SheetView[0]) views.Add(new SpreadView(spread) { child = sheet });
            return views;
        }
        public int ActiveSheetIndex { get => spread.ActiveSheetIndex; set => spread.ActiveSheetIndex = value; }
        public bool AllowCellOverflow { get => spread.AllowCellOverflow; set => spread.AllowCellOverflow = value; }
        public bool AllowDragDrop { get => spread.AllowDragDrop; set => spread.AllowDragDrop = value; }
        public bool AllowDragFill { get => spread.AllowDragFill; set => spread.AllowDragFill = value; }
        public bool AllowEditOverflow { get => spread.AllowEditOverflow; set => spread.AllowEditOverflow = value; }
        public bool AllowUserFormulas { get => spread.AllowUserFormulas; set => spread.AllowUserFormulas = value; }
        public bool AllowUserZoom { get => spread.AllowUserZoom; set => spread.AllowUserZoom = value; }
        public bool AutoClipboard { get => spread.AutoClipboard; set => spread.AutoClipboard = value; }
        public ClipboardOptions ClipboardOptions { get => spread.ClipboardOptions; set => spread.ClipboardOptions = value; }
        public bool CellNoteIndicatorVisible { get => spread.CellNoteIndicatorVisible; set => spread.CellNoteIndicatorVisible = value; }
        public SplitBoxAlignment ColumnSplitBoxAlignment { get => spread.ColumnSplitBoxAlignment; set => spread.ColumnSplitBoxAlignment = value; }
        public SplitBoxAlignment RowSplitBoxAlignment { get => spread.RowSplitBoxAlignment; set => spread.RowSplitBoxAlignment = value; }
        public SplitBoxPolicy ColumnSplitBoxPolicy { get => spread.ColumnSplitBoxPolicy; set => spread.ColumnSplitBoxPolicy = value; }
        public SplitBoxPolicy RowSplitBoxPolicy { get => spread.RowSplitBoxPolicy; set => spread.RowSplitBoxPolicy = value; }
        public bool EditModePermanent { get => spread.EditModePermanent; set => spread.EditModePermanent = value; }
        public bool EditModeReplace { get => spread.EditModeReplace; set => spread.EditModeReplace = value; }
        public Control EditingControl => spread.EditingControl;
        public ScrollBarPolicy HorizontalScrollBarPolicy { get => spread.HorizontalScrollBarPolicy; set => spread.HorizontalScrollBarPolicy = value; }
        public ScrollBarPolicy VerticalScrollBarPolicy { get => spread.VerticalScrollBarPolicy; set => spread.VerticalScrollBarPolicy = value; }
        public int HorizontalScrollBarHeight { get => spread.HorizontalScrollBarHeight; set => spread.HorizontalScrollBarHeight = value; }
        public int VerticalScrollBarWidth { get => spread.VerticalScrollBarWidth; set => spread.VerticalScrollBarWidth = value; }
        public int LeftTab { get => spread.LeftTab; set => spread.LeftTab = value; }
        public bool MoveActiveOnFocus { get => spread.MoveActiveOnFocus; set => spread.MoveActiveOnFocus = value; }
        public bool RetainSelectionBlock { get => spread.RetainSelectionBlock; set => spread.RetainSelectionBlock = value; }
        public bool ScrollBarMaxAlign { get => spread.ScrollBarMaxAlign; set => spread.ScrollBarMaxAlign = value; }
        public bool ScrollBarShowMax { get => spread.ScrollBarShowMax; set => spread.ScrollBarShowMax = value; }
        public SelectionBlockOptions SelectionBlockOptions { get => spread.SelectionBlockOptions; set => spread.SelectionBlockOptions = value; }
        public ISelectionRenderer SelectionRenderer { get => spread.SelectionRenderer; set => spread.SelectionRenderer = value; }
        public TabStripPolicy TabStripPolicy { get => spread.TabStripPolicy; set => spread.TabStripPolicy = value; }
        public double TabStripRatio { get => spread.TabStripRatio; set => spread.TabStripRatio = value; }
        public int TextTipDelay { get => spread.TextTipDelay; set => spread.TextTipDelay = value; }
        public TextTipPolicy TextTipPolicy { get => spread.TextTipPolicy; set => spread.TextTipPolicy = value; }
        public TipAppearance TextTipAppearance { get => spread.TextTipAppearance; set => spread.TextTipAppearance = value; }
        public void AddViewport(int rowViewportIndex, int columnViewportIndex) => spread.AddViewport(rowViewportIndex, columnViewportIndex);
        public void RemoveViewport(int rowViewportIndex, int columnViewportIndex) => spread.RemoveViewport(rowViewportIndex, columnViewportIndex);
        public CellRange GetCellFromPixel(int rowViewportIndex, int columnViewportIndex, int x, int y) => spread.GetCellFromPixel(rowViewportIndex, columnViewportIndex, x, y);
        public Cursor GetCursor(CursorType type) => spread.GetCursor(type);
        public void SetCursor(CursorType type, Cursor cursor) => spread.SetCursor(type, cursor);
        public InputMap GetInputMap(InputMapMode mode) => spread.GetInputMap(mode);
        public void SetInputMap(InputMapMode mode, InputMap map) => spread.SetInputMap(mode, map);
        public InputMap GetInputMap(InputMapMode mode, OperationMode operationMode) => spread.GetInputMap(mode, operationMode);
        public void SetInputMap(InputMapMode mode, OperationMode operationMode, InputMap map) => spread.SetInputMap(mode, operationMode, map);
        public int GetMaximumCellOverflowWidth() => spread.GetMaximumCellOverflowWidth();
        public void SetMaximumCellOverflowWidth(int width) => spread.SetMaximumCellOverflowWidth(width);
        public int GetViewportLeftColumn(int columnViewportIndex) => spread.GetViewportLeftColumn(columnViewportIndex);
        public int GetViewportTopRow(int rowViewportIndex) => spread.GetViewportTopRow(rowViewportIndex);
        public int GetViewportPreferredHeight(int rowViewportIndex) => spread.GetViewportPreferredHeight(rowViewportIndex);
        public int GetViewportPreferredWidth(int columnViewportIndex) => spread.GetViewportPreferredWidth(columnViewportIndex);
        public void SetViewportLeftColumn(int columnViewportIndex, int column) => spread.SetViewportLeftColumn(columnViewportIndex, column);
        public void SetViewportTopRow(int rowViewportIndex, int row) => spread.SetViewportTopRow(rowViewportIndex, row);
        public void SetViewportPreferredHeight(int rowViewportIndex, int height) => spread.SetViewportPreferredHeight(rowViewportIndex, height);
        public void SetViewportPreferredWidth(int columnViewportIndex, int width) => spread.SetViewportPreferredWidth(columnViewportIndex, width);
        public void ShowActiveCell(VerticalPosition vertical, HorizontalPosition horizontal) => spread.ShowActiveCell(vertical, horizontal);
        public void ShowCell(int rowViewportIndex, int columnViewportIndex, int row, int column, VerticalPosition vertical, HorizontalPosition horizontal) =>
            spread.ShowCell(rowViewportIndex, columnViewportIndex, row, column, vertical, horizontal);
        public void ShowColumn(int columnViewportIndex, int column, HorizontalPosition position) => spread.ShowColumn(columnViewportIndex, column, position);
        public void ShowRow(int rowViewportIndex, int row, VerticalPosition position) => spread.ShowRow(rowViewportIndex, row, position);
        public bool StartCellEditing(EventArgs e, bool selectAll) => spread.StartCellEditing(e, selectAll);
        public bool StopCellEditing() => spread.StopCellEditing();
        public void CancelCellEditing() => spread.CancelCellEditing();
        public void Reset() => spread.Reset();
    }
}
