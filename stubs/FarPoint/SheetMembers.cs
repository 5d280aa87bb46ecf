// Part of the stand-in for the grid control library (shared/STANDIN.md): the sheet's shortcuts to
// its rows, columns, headers, models and selection, and its clipboard.
using System;
using System.Collections;
using System.Collections.Generic;
using System.Drawing;
using System.Linq;
using FarPoint.CalcEngine;
using FarPoint.Win.Spread.CellType;
using FarPoint.Win.Spread.Model;

namespace FarPoint.Win.Spread
{
    /// <summary>The way FillRange copies a block: to the right, left, down or up.</summary>
    public enum FillDirection { Left, Right, Up, Down }

    /// <summary>What a paste takes from what was copied.</summary>
    public enum ClipboardPasteOptions { All, Values, Formatting, Formulas, AsString }

    /// <summary>A block of cell values to paste, rows by columns.</summary>
    public class CellInfoRange
    {
        public CellInfoRange(int rowCount, int columnCount) => Values = new object[rowCount, columnCount];
        internal object[,] Values;
    }

    public partial class SheetView
    {
        /// <summary>A sheet over a data model (its size is the model's), with a named style collection of its own.</summary>
        public SheetView(ISheetDataModel dataModel) : this() => Models.Data = dataModel;
        public SheetView(ISheetDataModel dataModel, NamedStyleCollection namedStyles) : this(dataModel) => NamedStyles = namedStyles;

        /// <summary>Any object the program keeps with the sheet.</summary>
        public object Tag { get; set; }

        /// <summary>The colours locked cells are drawn in while the sheet is protected; empty keeps their own.</summary>
        public Color LockBackColor { get; set; }
        public Color LockForeColor { get; set; }

        /// <summary>Whether the active cell may not go past the last row or column holding data.</summary>
        public bool RestrictColumns { get; set; }
        public bool RestrictRows { get; set; }

        /// <summary>The number the first column's letters and the first row's number count from.</summary>
        public int StartingColumnNumber { get => startingColumnNumber; set { startingColumnNumber = value; Invalidate(); } }
        public int StartingRowNumber { get => startingRowNumber; set { startingRowNumber = value; Invalidate(); } }
        private int startingColumnNumber = 1, startingRowNumber = 1;

        /// <summary>For a child sheet, the sheet it hangs under; null for a top sheet.</summary>
        public SheetView Parent => parentView;

        /// <summary>The top sheet above a child sheet.</summary>
        public SheetView GetRootSheet()
        {
            var sheet = this;
            while (sheet.parentView != null) sheet = sheet.parentView;
            return sheet;
        }

        // ---- Headers ----

        public int RowHeaderAutoTextIndex { get => RowHeader.AutoTextColumn; set { RowHeader.AutoTextIndex = value; Invalidate(); } }
        public int ColumnHeaderAutoSortIndex { get => ColumnHeader.AutoSortRow; set => ColumnHeader.AutoSortIndex = value; }
        public GridLine ColumnHeaderHorizontalGridLine { get => ColumnHeader.HorizontalGridLine; set { ColumnHeader.HorizontalGridLine = value; Invalidate(); } }
        public GridLine ColumnHeaderVerticalGridLine { get => ColumnHeader.VerticalGridLine; set { ColumnHeader.VerticalGridLine = value; Invalidate(); } }
        public GridLine RowHeaderHorizontalGridLine { get => RowHeader.HorizontalGridLine; set { RowHeader.HorizontalGridLine = value; Invalidate(); } }
        public GridLine RowHeaderVerticalGridLine { get => RowHeader.VerticalGridLine; set { RowHeader.VerticalGridLine = value; Invalidate(); } }
        public GridLine SheetCornerHorizontalGridLine { get => SheetCorner.HorizontalGridLine; set { SheetCorner.HorizontalGridLine = value; Invalidate(); } }
        public GridLine SheetCornerVerticalGridLine { get => SheetCorner.VerticalGridLine; set { SheetCorner.VerticalGridLine = value; Invalidate(); } }

        /// <summary>The named style (of the sheet's NamedStyles) that is the corner's style.</summary>
        public string SheetCornerStyleName
        {
            get => (SheetCornerStyle as NamedStyle)?.Name ?? "CornerDefault";
            set => SheetCornerStyle = NamedStyles[value] ?? NamedStyleCollection.DefaultStyles[value];
        }

        /// <summary>What a column's or row's header shows where nothing is set there: its letters or number.</summary>
        public string GetColumnAutoText(int column) => ColumnLetters(column);
        public string GetRowAutoText(int row) => RowHeader.AutoText == HeaderAutoText.Letters ? Cell.Letters(row + StartingRowNumber - 1) : (row + StartingRowNumber).ToString();

        /// <summary>Gives a column's heading in the column header's label row.</summary>
        public void SetColumnLabel(int column, string label) => Columns[column].Label = label;

        /// <summary>Sets the label of a column in a row of the column header.</summary>
        public void SetColumnLabel(int headerRow, int column, string label) => ColumnHeader.Cells[headerRow, column].Value = label;

        /// <summary>Sets the label of a row in a column of the row header.</summary>
        public void SetRowLabel(int row, int headerColumn, string label) => RowHeader.Cells[row, headerColumn].Value = label;

        // ---- Rows and columns ----

        public int GetColumnWidth(int column) => (int)Columns[column].Width;
        public int GetRowHeight(int row) => (int)Rows[row].Height;
        public bool GetColumnVisible(int column) => Columns[column].Visible;
        public void SetColumnVisible(int column, bool visible) => Columns[column].Visible = visible;
        public bool GetRowVisible(int row) => Rows[row].Visible;
        public void SetRowVisible(int row, bool visible) => Rows[row].Visible = visible;
        public bool GetColumnSizeable(int column) => Columns[column].Resizable;
        public void SetColumnSizeable(int column, bool sizeable) => Columns[column].Resizable = sizeable;
        public bool GetRowSizeable(int row) => Rows[row].Resizable;
        public void SetRowSizeable(int row, bool sizeable) => Rows[row].Resizable = sizeable;
        public bool GetColumnPageBreak(int column) => Columns[column].PageBreak;
        public void SetColumnPageBreak(int column, bool pageBreak) => Columns[column].PageBreak = pageBreak;
        public bool GetRowPageBreak(int row) => Rows[row].PageBreak;
        public void SetRowPageBreak(int row, bool pageBreak) => Rows[row].PageBreak = pageBreak;
        public MergePolicy GetColumnMerge(int column) => ColumnMerge(column);
        public MergePolicy GetRowMerge(int row) => RowMerge(row);
        public void SetMultipleColumnWidths(int column, int count, float width) => Columns[column, column + count - 1].Width = width;
        public void SetMultipleRowHeights(int row, int count, float height) => Rows[row, row + count - 1].Height = height;

        /// <summary>The last column holding a value, or -1.</summary>
        public int GetLastNonEmptyColumn(NonEmptyItemFlag flag) => NonEmptyColumnCount - 1;

        /// <summary>The sheet's rows and columns are its model's: view and model indexes are the same.</summary>
        public int GetModelColumnFromViewColumn(int column) => column;
        public int GetModelRowFromViewRow(int row) => row;
        public int GetViewColumnFromModelColumn(int column) => column;
        public int GetViewRowFromModelRow(int row) => row;

        // ---- Cells ----

        public string GetNote(int row, int column) => Cells[row, column].Note;
        public void SetNote(int row, int column, string note) => Cells[row, column].Note = note;
        public object GetTag(int row, int column) => Cells[row, column].Tag;
        public void SetTag(int row, int column, object tag) => Cells[row, column].Tag = tag;

        /// <summary>The style set on a cell itself, and sets it.</summary>
        public StyleInfo GetStyleInfo(int row, int column) => Models.Style.GetDirectInfo(row, column, null);
        public void SetStyleInfo(int row, int column, StyleInfo style) => Models.Style.SetDirectInfo(row, column, style);

        /// <summary>What edits and what paints a cell: its style's, else its cell type, else the general type that a cell of no type has.</summary>
        public IEditor GetEditor(int row, int column) => GetStyle(row, column).Editor as IEditor ?? GetCellType(row, column) ?? FpSpread.plainCell;
        public IRenderer GetRenderer(int row, int column) => GetStyle(row, column).Renderer ?? GetCellType(row, column) ?? FpSpread.plainCell;

        public object[,] GetArray(int row, int column, int rowCount, int columnCount)
        {
            var array = new object[rowCount, columnCount];
            for (int r = 0; r < rowCount; r++)
                for (int c = 0; c < columnCount; c++) array[r, c] = GetValue(row + r, column + c);
            return array;
        }

        public void SetArray(int row, int column, Array array)
        {
            for (int r = 0; r < array.GetLength(0); r++)
                for (int c = 0; c < array.GetLength(1); c++) SetValue(row + r, column + c, array.GetValue(r, c));
        }

        // ---- Ranges ----

        /// <summary>Copies, moves or swaps a block of cells (their values and formulas, and with dataOnly false their own look).</summary>
        public void CopyRange(int fromRow, int fromColumn, int toRow, int toColumn, int rowCount, int columnCount, bool dataOnly) =>
            Transfer(fromRow, fromColumn, toRow, toColumn, rowCount, columnCount, dataOnly, false, false);

        public void MoveRange(int fromRow, int fromColumn, int toRow, int toColumn, int rowCount, int columnCount, bool dataOnly) =>
            Transfer(fromRow, fromColumn, toRow, toColumn, rowCount, columnCount, dataOnly, true, false);

        public void SwapRange(int fromRow, int fromColumn, int toRow, int toColumn, int rowCount, int columnCount, bool dataOnly) =>
            Transfer(fromRow, fromColumn, toRow, toColumn, rowCount, columnCount, dataOnly, false, true);

        private void Transfer(int fromRow, int fromColumn, int toRow, int toColumn, int rowCount, int columnCount, bool dataOnly, bool move, bool swap)
        {
            (object, string, CellInfo) Take(int r, int c) => (FindFormula(r, c) == null ? Models.Data.GetValue(r, c) : null, FindFormula(r, c), DataCells.Find(r, c)?.Clone());
            void Put(int r, int c, (object value, string formula, CellInfo info) cell)
            {
                SetFormula(r, c, null);
                Models.Data.SetValue(r, c, cell.value);
                if (cell.formula != null) SetFormula(r, c, cell.formula);
                if (dataOnly) return;
                DataCells.Remove(r, c);
                if (cell.info != null) DataCells.Set(r, c, cell.info);
            }
            var from = new (object, string, CellInfo)[rowCount, columnCount];
            var to = new (object, string, CellInfo)[rowCount, columnCount];
            for (int r = 0; r < rowCount; r++)
                for (int c = 0; c < columnCount; c++)
                {
                    from[r, c] = Take(fromRow + r, fromColumn + c);
                    to[r, c] = Take(toRow + r, toColumn + c);
                }
            for (int r = 0; r < rowCount; r++)
                for (int c = 0; c < columnCount; c++)
                    if (move && !(fromRow + r >= toRow && fromRow + r < toRow + rowCount && fromColumn + c >= toColumn && fromColumn + c < toColumn + columnCount))
                        Put(fromRow + r, fromColumn + c, (null, null, null));
                    else if (swap) Put(fromRow + r, fromColumn + c, to[r, c]);
            for (int r = 0; r < rowCount; r++)
                for (int c = 0; c < columnCount; c++) Put(toRow + r, toColumn + c, from[r, c]);
            Invalidate();
        }

        /// <summary>Copies a block repeatCount times beside itself, the way direction says.</summary>
        public void FillRange(int row, int column, int rowCount, int columnCount, int repeatCount, FillDirection direction)
        {
            for (int i = 1; i <= repeatCount; i++)
            {
                int r = direction == FillDirection.Down ? row + i * rowCount : direction == FillDirection.Up ? row - i * rowCount : row;
                int c = direction == FillDirection.Right ? column + i * columnCount : direction == FillDirection.Left ? column - i * columnCount : column;
                if (r >= 0 && c >= 0) CopyRange(row, column, r, c, rowCount, columnCount, false);
            }
        }

        // ---- Spans ----

        public void AddSpanCell(int row, int column, int rowCount, int columnCount) => Models.Span.Add(row, column, rowCount, columnCount);
        public CellRange GetSpanCell(int row, int column) => ((BaseSheetSpanModel)Models.Span).Find(row, column);
        public void RemoveSpanCell(int row, int column) => Models.Span.Remove(row, column);

        // ---- Selection ----

        public CellRange[] GetSelections()
        {
            var list = new List<CellRange>();
            for (int i = 0; Selection.Get(i) is CellRange block; i++) list.Add(block);
            return list.ToArray();
        }

        public void ClearSelection() => Models.Selection.ClearSelection();
        public bool IsSelected(int row, int column) => Models.Selection.IsSelected(row, column);
        public bool IsAnyCellInColumnSelected(int column) => Models.Selection.IsAnyCellInColumnSelected(column);
        public bool IsAnyCellInRowSelected(int row) => Models.Selection.IsAnyCellInRowSelected(row);

        /// <summary>Whether a block of more than one cell is selected.</summary>
        public bool IsBlockSelected => GetSelections().Any(b => b.RowCount * b.ColumnCount > 1);

        // ---- Calculation ----

        public void AddCustomName(string name, string formula, int baseRow, int baseColumn) => Calculating.AddCustomName(name, formula, baseRow, baseColumn);
        public void AddCustomName(string name, Expression expression) => Calculating.AddCustomName(name, expression);
        public Expression GetCustomName(string name) => Calculating.GetCustomName(name);
        public string GetCustomName(string name, int baseRow, int baseColumn) => Calculating.GetCustomName(name, baseRow, baseColumn);
        public IEnumerator GetCustomNameEnumerator() => Calculating.GetCustomNameEnumerator();

        public void RemoveCustomName(string name)
        {
            Calculating.RemoveCustomName(name);
            Invalidate();
        }

        public FunctionInfo GetCustomFunction(string name) => FindCustomFunction(name.ToUpperInvariant());
        public IEnumerator GetCustomFunctionEnumerator() => customFunctions.Keys.ToList().GetEnumerator();

        public void RemoveCustomFunction(string name)
        {
            customFunctions.Remove(name.ToUpperInvariant());
            Invalidate();
        }

        // ---- Binding ----

        public void AddUnboundRows(int row, int count)
        {
            Calculating.AddUnboundRows(row, count);
            Invalidate();
        }

        public void AddRowToDataSource(int row, bool copyValues)
        {
            Calculating.AddRowToDataSource(row, copyValues);
            Invalidate();
        }

        public object GetUnboundValue(int row, int column) => Calculating.GetUnboundValue(row, column);
        public bool IsColumnBound(int column) => Calculating.IsColumnBound(column);
        public bool IsRowBound(int row) => Calculating.IsRowBound(row);
        public int ChildRelationCount => Calculating.ChildRelationCount;
        public string GetChildRelation(int index) => Calculating.GetChildRelation(index);

        /// <summary>The child sheet of a row for a relation where one has been made, else null.</summary>
        public SheetView FindChildView(int row, int relationIndex) => childViews.TryGetValue((row, relationIndex), out var child) ? child : null;

        /// <summary>The child sheets made so far, in row order.</summary>
        public ArrayList GetChildSheets() => new ArrayList(childViews.OrderBy(v => v.Key).Select(v => v.Value).ToList());

        /// <summary>Whether a child sheet shows: its row is expanded.</summary>
        public bool GetChildVisible(SheetView child) => childViews.Any(v => v.Value == child && expandedRows.Contains(v.Key.Item1));

        /// <summary>Whether a row with child rows may be expanded.</summary>
        public bool GetRowExpandable(int row) => !notExpandable.Contains(row) && HasChildRows(row);

        public void SetRowExpandable(int row, bool expandable)
        {
            if (expandable) notExpandable.Remove(row);
            else notExpandable.Add(row);
            Invalidate();
        }

        private readonly HashSet<int> notExpandable = new HashSet<int>();

        // ---- Sorting ----

        /// <summary>The column the sheet was last sorted by through AutoSortColumn or a header click, or -1.</summary>
        public int ColumnAutoSorted => autoSortColumn;

        /// <summary>Sorts the columns by a row, with a comparer; or a block of them by keys.</summary>
        public void SortColumns(int row, bool ascending, IComparer comparer) =>
            SortRange(0, 0, RowCount, ColumnCount, false, new[] { new SortInfo(row, ascending, comparer) });

        public void SortColumns(int column, int count, SortInfo[] sortInfo) => SortRange(0, column, RowCount, count, false, sortInfo);

        /// <summary>Sorts the rows by a column, with a comparer where one is given.</summary>
        public void SortRows(int column, bool ascending, bool showIndicator) => SortRows(column, ascending, showIndicator, null);

        public void SortRows(int column, bool ascending, bool showIndicator, IComparer comparer)
        {
            SortRange(0, 0, RowCount, ColumnCount, true, new[] { new SortInfo(column, ascending, comparer) });
            if (showIndicator) Columns[column].SortIndicator = ascending ? SortIndicator.Ascending : SortIndicator.Descending;
        }

        /// <summary>Which columns show their sort arrow and which are sorted descending, one bit per column.</summary>
        public class SaveAutoSortColumns
        {
            public SaveAutoSortColumns(BitArray visible, BitArray descending)
            {
                Visible = visible;
                Descending = descending;
            }

            public BitArray Visible { get; }
            public BitArray Descending { get; }
        }

        /// <summary>The sort arrows of the columns; setting it shows each column's arrow and direction without sorting.</summary>
        public SaveAutoSortColumns AutoSortColumns
        {
            get
            {
                var visible = new BitArray(ColumnCount);
                var descending = new BitArray(ColumnCount);
                for (int c = 0; c < ColumnCount; c++)
                {
                    visible[c] = Columns[c].ShowSortIndicator && Columns[c].SortIndicator != SortIndicator.None;
                    descending[c] = Columns[c].SortIndicator == SortIndicator.Descending;
                }
                return new SaveAutoSortColumns(visible, descending);
            }
            set
            {
                for (int c = 0; c < ColumnCount && c < value.Visible.Length; c++)
                {
                    Columns[c].ShowSortIndicator = value.Visible[c];
                    Columns[c].SortIndicator = value.Descending[c] ? SortIndicator.Descending : SortIndicator.Ascending;
                }
                Invalidate();
            }
        }

        // ---- Clipboard ----

        /// <summary>What was last copied when the system clipboard could not hold it.</summary>
        private static string copied;

        /// <summary>Copies the selected block (or the active cell) to the clipboard as tab and line separated text; Cut empties it too.</summary>
        public void ClipboardCopy()
        {
            var block = GetSelection(0) ?? new CellRange(ActiveRowIndex, ActiveColumnIndex, 1, 1);
            copied = GetClip(block.Row, block.Column, block.RowCount, block.ColumnCount);
            try { System.Windows.Forms.Clipboard.SetText(copied.Length == 0 ? " " : copied); }
            catch (Exception e) when (e is System.Runtime.InteropServices.ExternalException || e is System.Threading.ThreadStateException) { }
        }

        public void ClipboardCut()
        {
            ClipboardCopy();
            var block = GetSelection(0) ?? new CellRange(ActiveRowIndex, ActiveColumnIndex, 1, 1);
            ClearRange(block.Row, block.Column, block.RowCount, block.ColumnCount, true);
        }

        /// <summary>Pastes the clipboard's text from the active cell on.</summary>
        public void ClipboardPaste() => ClipboardPaste(ClipboardPasteOptions.All);

        public void ClipboardPaste(ClipboardPasteOptions options)
        {
            string text = null;
            try { text = System.Windows.Forms.Clipboard.ContainsText() ? System.Windows.Forms.Clipboard.GetText() : null; }
            catch (Exception e) when (e is System.Runtime.InteropServices.ExternalException || e is System.Threading.ThreadStateException) { }
            text = text ?? copied;
            if (string.IsNullOrEmpty(text)) return;
            var lines = text.Replace("\r\n", "\n").TrimEnd('\n').Split('\n');
            int columns = lines.Max(l => l.Split('\t').Length);
            var block = GetSelection(0);
            int row = block?.Row ?? ActiveRowIndex, column = block?.Column ?? ActiveColumnIndex;
            SetClip(row, column, Math.Min(lines.Length, RowCount - row), Math.Min(columns, ColumnCount - column), text);
        }

        /// <summary>Puts a block of cell values into a block of the sheet, as far as both reach.</summary>
        public void SetClipSpecial(int row, int column, int rowCount, int columnCount, CellInfoRange range, ClipboardPasteOptions options)
        {
            for (int r = 0; r < Math.Min(rowCount, range.Values.GetLength(0)); r++)
                for (int c = 0; c < Math.Min(columnCount, range.Values.GetLength(1)); c++) SetValue(row + r, column + c, range.Values[r, c]);
        }

        /// <summary>Reads a file of the library's own binary format (.ss6), which the stand-in cannot read: it answers false, as Open does for a file it cannot read.</summary>
        public bool OpenSpreadFile(string fileName) => false;
    }
}
