// Part of the stand-in for the grid control library (shared/STANDIN.md): the axis, span, selection and style models.
using System.Collections.Generic;
using System.Drawing;
using FarPoint.Win.Spread.CellType;

namespace FarPoint.Win.Spread
{
    /// <summary>What is set on one row or column; null and Color.Empty mean "not set".</summary>
    internal class AxisInfo
    {
        public int? Size;
        public bool Visible = true;
        public BaseCellType CellType;
        public Color BackColor;
        public Font Font;
        public string Formula;
        public bool? AutoSort;
        public bool AutoFilter;
        public bool Resizable = true;
    }
}

namespace FarPoint.Win.Spread.Model
{
    /// <summary>A block of cells: its first row and column and how many of each.</summary>
    public class CellRange
    {
        public CellRange(int row, int column, int rowCount, int columnCount)
        {
            Row = row;
            Column = column;
            RowCount = rowCount;
            ColumnCount = columnCount;
        }

        public int Row { get; }
        public int Column { get; }
        public int RowCount { get; }
        public int ColumnCount { get; }

        internal bool Contains(int row, int column) => row >= Row && row < Row + RowCount && column >= Column && column < Column + ColumnCount;
    }

    /// <summary>The sizes of the rows or the columns of one area, with the default (index -1) that unset ones follow.</summary>
    public class DefaultSheetAxisModel
    {
        private readonly Dictionary<int, AxisInfo> items = new Dictionary<int, AxisInfo>();
        internal readonly AxisInfo Default = new AxisInfo();
        internal SheetView Sheet;

        internal DefaultSheetAxisModel(int size) => Default.Size = size;

        internal AxisInfo Find(int index) => items.TryGetValue(index, out var info) ? info : null;

        internal AxisInfo Get(int index)
        {
            if (index < 0) return Default;
            if (!items.TryGetValue(index, out var info)) items[index] = info = new AxisInfo();
            return info;
        }

        internal bool IsSet(int index) => Find(index)?.Size != null;

        internal void Move(System.Func<int, int?> map) => Structure.Rekey(items, map);

        /// <summary>The columns (or rows) that hold a formula of their own.</summary>
        internal IEnumerable<int> Formulas
        {
            get
            {
                foreach (var pair in items)
                    if (pair.Value.Formula != null) yield return pair.Key;
            }
        }

        /// <summary>On a sheet's column axis: lets equal neighbouring values of the column show as one cell.</summary>
        public void SetMergePolicy(int index, MergePolicy policy)
        {
            if (Sheet != null && this == Sheet.Models.ColumnAxis) Sheet.SetColumnMerge(index, policy);
        }

        /// <summary>The size shown: 0 when hidden, else its own size or the default.</summary>
        public int GetSize(int index)
        {
            var info = index < 0 ? Default : Find(index);
            return info != null && !info.Visible ? 0 : info?.Size ?? Default.Size.Value;
        }

        /// <summary>Whether the user may resize the row or column; the stand-in keeps the setting.</summary>
        public void SetResizable(int index, bool resizable) => Get(index).Resizable = resizable;

        /// <summary>Shows or hides a row or column (a header band's, for its own axis).</summary>
        public void SetVisible(int index, bool visible)
        {
            Get(index).Visible = visible;
            Sheet?.Invalidate();
        }

        public void SetSize(int index, float size)
        {
            Get(index).Size = (int)size;
            Sheet?.Invalidate();
        }
    }

    /// <summary>Cells joined into one: the first cell of a span is painted over the whole block.</summary>
    public interface ISheetSpanModel
    {
        void Add(int row, int column, int rowCount, int columnCount);
        void Remove(int row, int column);
    }

    public class DefaultSheetSpanModel : ISheetSpanModel
    {
        private readonly List<CellRange> spans = new List<CellRange>();
        internal SheetView Sheet;

        public void Add(int row, int column, int rowCount, int columnCount)
        {
            spans.RemoveAll(s => s.Row == row && s.Column == column);
            spans.Add(new CellRange(row, column, rowCount, columnCount));
            Sheet?.Invalidate();
        }

        public void Remove(int row, int column)
        {
            spans.RemoveAll(s => s.Row == row && s.Column == column);
            Sheet?.Invalidate();
        }

        /// <summary>The span that covers a cell, or null.</summary>
        internal CellRange Find(int row, int column) => spans.Find(s => s.Contains(row, column));

        /// <summary>Moves the spans' first rows (or columns) as the map says; a span whose first cell goes is dropped.</summary>
        internal void Move(bool rows, System.Func<int, int?> map)
        {
            for (int i = spans.Count - 1; i >= 0; i--)
            {
                var s = spans[i];
                var index = map(rows ? s.Row : s.Column);
                if (index == null) spans.RemoveAt(i);
                else spans[i] = rows ? new CellRange(index.Value, s.Column, s.RowCount, s.ColumnCount) : new CellRange(s.Row, index.Value, s.RowCount, s.ColumnCount);
            }
        }
    }

    /// <summary>The selected blocks of a sheet; the anchor is where the last block began, the lead where it ends.</summary>
    public interface ISheetSelectionModel
    {
        int Count { get; }
        int AnchorRow { get; }
        int AnchorColumn { get; }
        int LeadRow { get; }
        int LeadColumn { get; }
        void ClearSelection();
        bool IsSelected(int row, int column);
        void SetSelection(int row, int column, int rowCount, int columnCount);

        /// <summary>The selected block at an index.</summary>
        CellRange this[int index] { get; }
    }

    public class DefaultSheetSelectionModel : ISheetSelectionModel
    {
        private readonly List<CellRange> ranges = new List<CellRange>();
        internal SheetView Sheet;

        public int Count => ranges.Count;
        public int AnchorRow { get; private set; } = -1;
        public int AnchorColumn { get; private set; } = -1;
        public int LeadRow { get; private set; } = -1;
        public int LeadColumn { get; private set; } = -1;

        public void ClearSelection()
        {
            ranges.Clear();
            Sheet?.Invalidate();
        }

        public bool IsSelected(int row, int column) => ranges.Exists(r => r.Contains(row, column));

        public void SetSelection(int row, int column, int rowCount, int columnCount)
        {
            ranges.Clear();
            AddSelection(row, column, rowCount, columnCount);
        }

        public void AddSelection(int row, int column, int rowCount, int columnCount)
        {
            ranges.Add(new CellRange(row, column, rowCount, columnCount));
            AnchorRow = row;
            AnchorColumn = column;
            LeadRow = row + rowCount - 1;
            LeadColumn = column + columnCount - 1;
            Sheet?.Invalidate();
        }

        /// <summary>Drops the selected blocks that lie inside the given block.</summary>
        public void RemoveSelection(int row, int column, int rowCount, int columnCount)
        {
            var block = new CellRange(row, column, rowCount, columnCount);
            ranges.RemoveAll(r => block.Contains(r.Row, r.Column) && block.Contains(r.Row + r.RowCount - 1, r.Column + r.ColumnCount - 1));
            Sheet?.Invalidate();
        }

        internal CellRange Get(int index) => index < ranges.Count ? ranges[index] : null;

        public CellRange this[int index] => ranges[index];

        /// <summary>A mouse drag: one block from the anchor cell to the lead cell, whichever way it runs.</summary>
        internal void Extend(int anchorRow, int anchorColumn, int leadRow, int leadColumn)
        {
            ranges.Clear();
            ranges.Add(new CellRange(System.Math.Min(anchorRow, leadRow), System.Math.Min(anchorColumn, leadColumn),
                System.Math.Abs(leadRow - anchorRow) + 1, System.Math.Abs(leadColumn - anchorColumn) + 1));
            AnchorRow = anchorRow;
            AnchorColumn = anchorColumn;
            LeadRow = leadRow;
            LeadColumn = leadColumn;
            Sheet?.Invalidate();
        }
    }

    /// <summary>The styles set directly on cells, rows (column -1), columns (row -1) and the sheet (-1, -1).</summary>
    public interface ISheetStyleModel
    {
        void SetDirectInfo(int row, int column, StyleInfo info);
        StyleInfo GetDirectInfo(int row, int column, StyleInfo info);
        StyleInfo GetCompositeInfo(int row, int column, int index, StyleInfo info);
    }

    public class DefaultSheetStyleModel : ISheetStyleModel
    {
        private readonly Dictionary<(int, int), StyleInfo> direct = new Dictionary<(int, int), StyleInfo>();
        internal SheetView Sheet;

        /// <summary>The band's default style (the sheet's DefaultStyle for its cells), under all the others.</summary>
        internal StyleInfo Defaults;

        internal void Move(bool rows, System.Func<int, int?> map) => Structure.Rekey(direct, rows, map);

        internal StyleInfo Direct(int row, int column)
        {
            if (!direct.TryGetValue((row, column), out var info)) direct[(row, column)] = info = new StyleInfo();
            return info;
        }

        /// <summary>Keeps a copy of what is set in the given style.</summary>
        public void SetDirectInfo(int row, int column, StyleInfo info)
        {
            var target = Direct(row, column);
            target.Reset();
            target.Merge(info);
            Sheet?.Invalidate();
        }

        public StyleInfo GetDirectInfo(int row, int column, StyleInfo info)
        {
            if (info == null) return Direct(row, column);
            info.Reset();
            info.Merge(Direct(row, column));
            return info;
        }

        /// <summary>
        /// The style a cell is drawn with: the band's default, the sheet's, then its column's, its
        /// row's and its own on top, each over the named style it is based on (index is not used).
        /// </summary>
        public StyleInfo GetCompositeInfo(int row, int column, int index, StyleInfo info)
        {
            info = info ?? new StyleInfo();
            info.Reset();
            if (Defaults != null) info.Merge(Defaults);
            foreach (var key in new[] { (-1, -1), (-1, column), (row, -1), (row, column) })
                if (direct.TryGetValue(key, out var set))
                {
                    var named = set.Parent == null ? null : Sheet?.NamedStyles[set.Parent];
                    if (named != null) info.Merge(named);
                    info.Merge(set);
                }
            return info;
        }
    }
}
