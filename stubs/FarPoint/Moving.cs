// Part of the stand-in for the grid control library (shared/STANDIN.md): moving rows and columns
// (by code, or by dragging a header where the grid allows it), filling cells by dragging the
// selection's corner, and undoing the user's moves, sorts and renames.
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;
using FarPoint.Win.Spread.Model;

namespace FarPoint.Win.Spread
{
    public delegate void DragMoveEventHandler(object sender, DragMoveEventArgs e);

    /// <summary>A user is about to move Count columns (or rows) from From to To; MoveContent says whether their cells' contents go with them.</summary>
    public class DragMoveEventArgs : CancelEventArgs
    {
        public DragMoveEventArgs(int from, int to, int count)
        {
            From = from;
            To = to;
            Count = count;
        }

        public int From { get; }
        public int To { get; }
        public int Count { get; }
        public bool MoveContent { get; set; } = true;
    }

    /// <summary>Takes back the user's last changes, newest first.</summary>
    public class UndoManager
    {
        private readonly Stack<Action> undo = new Stack<Action>();

        internal void Add(Action takeBack) => undo.Push(takeBack);

        public bool CanUndo => undo.Count > 0;

        public void Undo()
        {
            if (undo.Count > 0) undo.Pop()();
        }
    }

    public partial class SheetView
    {
        /// <summary>Moves a column to another index; those between shift by one. The column's settings, header and (with moveContent) its cells go with it; a bound column always takes its field.</summary>
        public void MoveColumn(int column, int toColumn, bool moveContent) => Shift(false, column, toColumn, moveContent);

        /// <summary>Moves a row to another index, as MoveColumn does a column.</summary>
        public void MoveRow(int row, int toRow, bool moveContent) => Shift(true, row, toRow, moveContent);

        private void Shift(bool rows, int from, int to, bool moveContent)
        {
            if (from == to) return;
            Func<int, int?> map = i => i == from ? to : from < to && i > from && i <= to ? i - 1 : from > to && i >= to && i < from ? i + 1 : i;
            if (moveContent) DataCells.Move(rows, map);
            (rows ? rowAxis : columnAxis).Move(map);
            StyleModel.Move(rows, map);
            if (rows)
            {
                RowHeader.Store.Move(true, map);
                RowHeader.StyleModel.Move(true, map);
            }
            else
            {
                ColumnHeader.Store.Move(false, map);
                ColumnHeader.StyleModel.Move(false, map);
            }
            (Models.Data as DefaultSheetDataModel)?.Shift(rows, from, to, moveContent, map);
            Invalidate();
        }
    }

    public partial class FpSpread
    {
        public bool AllowColumnMove { get; set; }
        public bool AllowRowMove { get; set; }

        /// <summary>Whether a selected block of whole columns (or rows) moves together when one of them is dragged.</summary>
        public bool AllowColumnMoveMultiple { get; set; }
        public bool AllowRowMoveMultiple { get; set; }

        /// <summary>Whether dragging the corner of the selection fills the cells it is dragged over.</summary>
        public bool AllowDragFill { get; set; }

        /// <summary>Whether the user's moves, sorts and tab renames are kept in UndoManager.</summary>
        public bool AllowUndo { get; set; } = true;
        public UndoManager UndoManager { get; } = new UndoManager();

        public event DragMoveEventHandler ColumnDragMove;
        public event DragMoveEventHandler RowDragMove;

        /// <summary>The header being dragged: a column (Row -1) or a row (Column -1) of the active sheet.</summary>
        private Point? headerDrag;

        /// <summary>The selected block whose corner is being dragged to fill.</summary>
        private CellRange fillFrom;

        /// <summary>The column (Y -1) or row (X -1) whose header edge is being dragged, where the drag began and the size it had.</summary>
        private Point? resizing;
        private Point resizeStart;
        private float resizeSize;

        /// <summary>The bar between the viewports being dragged: the rows' (X -1) or the columns' (Y -1).</summary>
        private Point? splitDrag;
        private int rowSplitY = -1, columnSplitX = -1;

        /// <summary>The selected block being dragged by its edge, and the cell the drag began in.</summary>
        private CellRange dropFrom;
        private Tuple<SheetView, int, int> dropStart;

        /// <summary>The column whose header's right edge (Y -1), or the row whose header's bottom edge (X -1), lies at a point, where it may be resized.</summary>
        private Point? ResizeEdge(List<Line> lines, Point p)
        {
            var sheet = ActiveSheet;
            if (sheet == null) return null;
            if (p.Y >= TitleHeight + GroupBarHeight && p.Y < FixedTop)
            {
                int x = sheet.RowHeaderWidth - hScroll.Value;
                for (int c = 0; c < sheet.ColumnCount; c++)
                {
                    x += sheet.ShownColumnWidth(c);
                    if (Math.Abs(p.X - x) <= 2 && sheet.Columns[c].Resizable && sheet.Models.ColumnAxis.GetResizable(-1) && x > sheet.RowHeaderWidth) return new Point(c, -1);
                }
                return null;
            }
            if (p.X >= sheet.RowHeaderWidth || p.Y < FixedTop) return null;
            foreach (var line in lines)
                if (line.Sheet == sheet && line.Row >= 0 && Math.Abs(p.Y - (line.Y + line.Height)) <= 2 && line.Clip.Contains(new Point(p.X, Math.Min(p.Y, line.Y + line.Height - 1))) && sheet.Rows[line.Row].Resizable && sheet.Models.RowAxis.GetResizable(-1))
                    return new Point(-1, line.Row);
            return null;
        }

        /// <summary>Starts dragging a header edge, a viewport bar, the selection's edge or fill corner, or a header that may move; returns whether one started.</summary>
        private bool StartDrag(List<Line> lines, MouseEventArgs e)
        {
            var sheet = ActiveSheet;
            if (sheet == null || e.Button != MouseButtons.Left) return false;
            if (rowSplitY >= 0 && e.Y >= rowSplitY - 1 && e.Y <= rowSplitY + 3)
            {
                splitDrag = new Point(-1, e.Y);
                return true;
            }
            if (columnSplitX >= 0 && e.Y >= FixedTop && e.X >= columnSplitX - 1 && e.X <= columnSplitX + 3)
            {
                splitDrag = new Point(e.X, -1);
                return true;
            }
            var edge = ResizeEdge(lines, e.Location);
            if (edge != null)
            {
                resizing = edge;
                resizeStart = e.Location;
                resizeSize = edge.Value.Y < 0 ? sheet.Columns[edge.Value.X].Width : sheet.Rows[edge.Value.Y].Height;
                return true;
            }
            var block = sheet.GetSelection(0);
            // With no selection the active cell is the block that fills.
            var fill = block ?? (sheet.ActiveRowIndex >= 0 && sheet.ActiveColumnIndex >= 0 ? new CellRange(sheet.ActiveRowIndex, sheet.ActiveColumnIndex, 1, 1) : null);
            if (AllowDragFill && fill != null)
            {
                var last = CellRectangle(lines, fill.Row + fill.RowCount - 1, fill.Column + fill.ColumnCount - 1);
                if (!last.IsEmpty && Math.Abs(e.X - last.Right) <= 3 && Math.Abs(e.Y - last.Bottom) <= 3)
                {
                    fillFrom = fill;
                    return true;
                }
            }
            if (AllowDragDrop && block != null && OnSelectionBorder(e.Location))
            {
                dropFrom = block;
                dropStart = CellAt(e.Location) ?? Tuple.Create(sheet, block.Row, block.Column);
                return true;
            }
            var header = HeaderAt(lines, e.Location);
            if (header == null || (header.Value.Y < 0 ? !AllowColumnMove && !(sheet.AllowGroup && sheet.GroupBarVisible) : !AllowRowMove)) return false;
            headerDrag = header;
            return true;
        }

        /// <summary>The column header cell (Y -1) or row header cell (X -1) of the active sheet under a point.</summary>
        private Point? HeaderAt(List<Line> lines, Point p)
        {
            var sheet = ActiveSheet;
            if (p.Y < FixedTop)
            {
                int x = sheet.RowHeaderWidth - hScroll.Value;
                for (int c = 0; c < sheet.ColumnCount; x += sheet.ShownColumnWidth(c), c++)
                    if (p.X >= x && p.X < x + sheet.ShownColumnWidth(c)) return new Point(c, -1);
                return null;
            }
            foreach (var line in lines)
                if (line.Sheet == sheet && line.Row >= 0 && p.Y >= line.Y && p.Y < line.Y + line.Height && p.X >= line.HeaderX && p.X < line.HeaderX + sheet.RowHeaderWidth && line.Clip.Contains(p))
                    return new Point(-1, line.Row);
            return null;
        }

        /// <summary>Ends a header drag or fill drag at a point: moves the header's column or row there, or fills the cells up to there.</summary>
        private bool EndDrag(MouseEventArgs e)
        {
            var sheet = ActiveSheet;
            if (resizing != null)
            {
                var edge = resizing.Value;
                resizing = null;
                if (edge.Y < 0 && sheet.Columns[edge.X].Width != resizeSize) ColumnWidthChanged?.Invoke(this, new ColumnWidthChangedEventArgs(edge.X));
                if (edge.X < 0 && sheet.Rows[edge.Y].Height != resizeSize) RowHeightChanged?.Invoke(this, new RowHeightChangedEventArgs(edge.Y));
                return true;
            }
            if (splitDrag != null)
            {
                bool rows = splitDrag.Value.X < 0;
                splitDrag = null;
                if (rows) RowViewportHeightChanged?.Invoke(this, new RowViewportHeightChangedEventArgs(0));
                else ColumnViewportWidthChanged?.Invoke(this, new ColumnViewportWidthChangedEventArgs(0));
                return true;
            }
            if (dropFrom != null)
            {
                var dropped = dropFrom;
                dropFrom = null;
                var to = CellAt(e.Location);
                if (to == null || to.Item1 != sheet || (to.Item2 == dropStart.Item2 && to.Item3 == dropStart.Item3)) return true;
                int row = Math.Max(0, dropped.Row + to.Item2 - dropStart.Item2), column = Math.Max(0, dropped.Column + to.Item3 - dropStart.Item3);
                var drop = new DragDropBlockEventArgs(dropped, row, column);
                DragDropBlock?.Invoke(this, drop);
                if (drop.Cancel) return true;
                sheet.MoveRange(dropped.Row, dropped.Column, row, column, dropped.RowCount, dropped.ColumnCount, false);
                sheet.Models.Selection.SetSelection(row, column, dropped.RowCount, dropped.ColumnCount);
                return true;
            }
            if (fillFrom != null)
            {
                var source = fillFrom;
                fillFrom = null;
                var to = CellAt(e.Location);
                if (to == null || to.Item1 != sheet) return true;
                var fill = new DragFillBlockEventArgs(source);
                DragFillBlock?.Invoke(this, fill);
                if (!fill.Cancel) Fill(sheet, source, to.Item2, to.Item3);
                return true;
            }
            if (headerDrag == null) return false;
            var from = headerDrag.Value;
            headerDrag = null;
            if (from.Y < 0 && DropOnGroupBar(e.Location, from.X)) return true;
            var target = HeaderAt(PlaceLines(), e.Location) ?? CellAtHeaderLine(e.Location, from);
            if (target == null) return true;
            bool columns = from.Y < 0;
            int start = columns ? from.X : from.Y, end = columns ? target.Value.X : target.Value.Y;
            if (target == from)
            {
                // Released where it was pressed: a click on the header.
                if (columns) HeaderClick(PlaceLines(), e);
                else if (MoveActiveCell(start, 0)) SelectRowFromHeader(sheet, start);
                return true;
            }
            if (end < 0 || (columns ? !AllowColumnMove : !AllowRowMove)) return true;
            int count = 1;
            var block = sheet.GetSelection(0);
            if (columns && AllowColumnMoveMultiple && block != null && block.RowCount >= sheet.RowCount && block.Contains(0, start))
            {
                start = block.Column;
                count = block.ColumnCount;
            }
            else if (!columns && AllowRowMoveMultiple && block != null && block.ColumnCount >= sheet.ColumnCount && block.Contains(start, 0))
            {
                start = block.Row;
                count = block.RowCount;
            }
            var args = new DragMoveEventArgs(start, end, count);
            (columns ? ColumnDragMove : RowDragMove)?.Invoke(this, args);
            if (args.Cancel) return true;
            Move(sheet, columns, start, end, count, args.MoveContent);
            if (AllowUndo)
                UndoManager.Add(() => Move(sheet, columns, end > start ? end - count + 1 : end, start, count, args.MoveContent));
            return true;
        }

        /// <summary>While a header edge or a viewport bar is dragged, the column, row or viewport follows the mouse.</summary>
        private bool Dragging(MouseEventArgs e)
        {
            var sheet = ActiveSheet;
            if (e.Button != MouseButtons.Left || sheet == null) return false;
            if (resizing != null)
            {
                var edge = resizing.Value;
                float size = Math.Max(1, resizeSize + ((edge.Y < 0 ? e.X - resizeStart.X : e.Y - resizeStart.Y) / sheet.ZoomFactor));
                if (edge.Y < 0) sheet.Columns[edge.X].Width = size;
                else sheet.Rows[edge.Y].Height = size;
                return true;
            }
            if (splitDrag != null)
            {
                if (splitDrag.Value.X < 0) SetViewportPreferredHeight(0, Math.Max(1, e.Y - FixedTop));
                else SetViewportPreferredWidth(0, Math.Max(1, e.X - sheet.RowHeaderWidth));
                return true;
            }
            return false;
        }

        private int lastTop, lastLeft;

        /// <summary>A scroll that brings another row to the top, or another column to the left, raises TopChange or LeftChange.</summary>
        private void Scrolled()
        {
            var sheet = ActiveSheet;
            if (sheet == null) return;
            int top = 0;
            foreach (var line in LayLines())
                if (line.Sheet == sheet && line.Row >= 0 && line.Y + line.Height - vScroll.Value > FixedTop)
                {
                    top = line.Row;
                    break;
                }
            int left = GetViewportLeftColumn(0), oldTop = lastTop, oldLeft = lastLeft;
            lastTop = top;
            lastLeft = left;
            if (top != oldTop) TopChange?.Invoke(this, new TopChangeEventArgs(oldTop, top));
            if (left != oldLeft) LeftChange?.Invoke(this, new LeftChangeEventArgs(oldLeft, left));
        }

        /// <summary>The header of the same kind as the dragged one level with a point that left the header band.</summary>
        private Point? CellAtHeaderLine(Point p, Point from)
        {
            var cell = CellAt(p);
            if (cell == null) return null;
            return from.Y < 0 ? new Point(cell.Item3, -1) : new Point(-1, cell.Item2);
        }

        /// <summary>Moves count columns (or rows) from start so that they stand at end, one by one.</summary>
        private static void Move(SheetView sheet, bool columns, int start, int end, int count, bool moveContent)
        {
            for (int i = 0; i < count; i++)
            {
                int from = end > start ? start : start + i, to = end > start ? Math.Min(end, (columns ? sheet.ColumnCount : sheet.RowCount) - 1) : end + i;
                if (columns) sheet.MoveColumn(from, to, moveContent);
                else sheet.MoveRow(from, to, moveContent);
            }
        }

        /// <summary>Sorts the rows by a column as a click on its heading does, keeping the values before for Undo.</summary>
        private void AutoSort(SheetView sheet, int column)
        {
            // A bound sheet's empty row for a new record is no data row: undo leaves it alone.
            var view = sheet.GetDataView(false);
            var before = new object[view != null && view.AllowNew ? Math.Min(sheet.RowCount, view.Count) : sheet.RowCount, sheet.ColumnCount];
            for (int r = 0; r < before.GetLength(0); r++)
                for (int c = 0; c < before.GetLength(1); c++) before[r, c] = sheet.Models.Data.GetValue(r, c);
            sheet.AutoSort(column);
            if (AllowUndo)
                UndoManager.Add(() =>
                {
                    for (int r = 0; r < before.GetLength(0); r++)
                        for (int c = 0; c < before.GetLength(1); c++) sheet.Models.Data.SetValue(r, c, before[r, c]);
                    sheet.Invalidate();
                });
        }

        /// <summary>Repeats a block's values down (or across) to a cell below (or right of) it.</summary>
        private static void Fill(SheetView sheet, CellRange block, int row, int column)
        {
            bool down = row > block.Row + block.RowCount - 1;
            if (down)
            {
                for (int r = block.Row + block.RowCount; r <= row; r++)
                    for (int c = block.Column; c < block.Column + block.ColumnCount; c++)
                        sheet.Cells[r, c].Value = sheet.GetValue(block.Row + (r - block.Row) % block.RowCount, c);
                sheet.Models.Selection.SetSelection(block.Row, block.Column, row - block.Row + 1, block.ColumnCount);
            }
            else if (column > block.Column + block.ColumnCount - 1)
            {
                for (int c = block.Column + block.ColumnCount; c <= column; c++)
                    for (int r = block.Row; r < block.Row + block.RowCount; r++)
                        sheet.Cells[r, c].Value = sheet.GetValue(r, block.Column + (c - block.Column) % block.ColumnCount);
                sheet.Models.Selection.SetSelection(block.Row, block.Column, block.RowCount, column - block.Column + 1);
            }
        }
    }
}

namespace FarPoint.Win.Spread.Model
{
    public partial class DefaultSheetDataModel
    {
        /// <summary>Moves a row or column's values as the map says; a bound column takes its field along, a bound row its values.</summary>
        internal void Shift(bool rows, int from, int to, bool moveContent, Func<int, int?> map)
        {
            if (moveContent)
                foreach (var items in new[] { values, formulas, notes, tags }) Structure.Rekey(items, rows, map);
            if (rows && moveContent && View != null && from < View.Count && to < View.Count)
            {
                var moving = new object[columns.Count];
                for (int c = 0; c < columns.Count; c++) moving[c] = GetValue(from, c);
                for (int r = from, step = from < to ? 1 : -1; r != to; r += step)
                    for (int c = 0; c < columns.Count; c++) if (IsBound(r, c)) SetValue(r, c, GetValue(r + step, c));
                for (int c = 0; c < columns.Count; c++) if (IsBound(to, c)) SetValue(to, c, moving[c]);
            }
            if (!rows && View != null && from < columns.Count && to < columns.Count)
            {
                int field = columns[from];
                columns.RemoveAt(from);
                columns.Insert(to, field);
            }
            OnChanged(new SheetDataModelEventArgs(-1, -1, -1, -1, SheetDataModelEventType.ModelChanged));
        }
    }
}
