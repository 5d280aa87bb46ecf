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

        /// <summary>Starts dragging a header that may move, or the selection's fill corner; returns whether one started.</summary>
        private bool StartDrag(List<Line> lines, MouseEventArgs e)
        {
            var sheet = ActiveSheet;
            if (sheet == null || e.Button != MouseButtons.Left) return false;
            var block = sheet.GetSelection(0);
            if (AllowDragFill && block != null)
            {
                var last = CellRectangle(lines, block.Row + block.RowCount - 1, block.Column + block.ColumnCount - 1);
                if (!last.IsEmpty && Math.Abs(e.X - last.Right) <= 3 && Math.Abs(e.Y - last.Bottom) <= 3)
                {
                    fillFrom = block;
                    return true;
                }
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
                if (line.Sheet == sheet && line.Row >= 0 && p.Y >= line.Y && p.Y < line.Y + line.Height && p.X >= line.X && p.X < line.X + sheet.RowHeaderWidth)
                    return new Point(-1, line.Row);
            return null;
        }

        /// <summary>Ends a header drag or fill drag at a point: moves the header's column or row there, or fills the cells up to there.</summary>
        private bool EndDrag(MouseEventArgs e)
        {
            var sheet = ActiveSheet;
            if (fillFrom != null)
            {
                var source = fillFrom;
                fillFrom = null;
                var to = CellAt(e.Location);
                if (to != null && to.Item1 == sheet) Fill(sheet, source, to.Item2, to.Item3);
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
                else if (MoveActiveCell(start, 0)) sheet.Models.Selection.SetSelection(start, 0, 1, sheet.ColumnCount);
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
            var before = new object[sheet.RowCount, sheet.ColumnCount];
            for (int r = 0; r < sheet.RowCount; r++)
                for (int c = 0; c < sheet.ColumnCount; c++) before[r, c] = sheet.Models.Data.GetValue(r, c);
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
