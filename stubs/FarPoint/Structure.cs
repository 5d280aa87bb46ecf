// Part of the stand-in for the grid control library (shared/STANDIN.md): inserting and removing rows
// and columns (every setting beyond moves with them), finding the last row with data, and merging
// equal neighbouring values of a column into one cell.
using System;
using System.Collections.Generic;
using System.Linq;
using FarPoint.Win.Spread.Model;

namespace FarPoint.Win.Spread.Model
{
    public enum MergePolicy { None, Always, Restricted }
}

namespace FarPoint.Win.Spread
{
    public enum NonEmptyItemFlag { Data, Style, Tag }

    internal static class Structure
    {
        /// <summary>Moves the row (or column) part of each key as the map says; null drops the entry. -1 (all rows or columns) stays.</summary>
        public static void Rekey<T>(Dictionary<(int, int), T> items, bool rows, Func<int, int?> map)
        {
            var moved = new Dictionary<(int, int), T>();
            foreach (var pair in items)
            {
                int part = rows ? pair.Key.Item1 : pair.Key.Item2;
                var index = part < 0 ? part : map(part);
                if (index != null) moved[rows ? (index.Value, pair.Key.Item2) : (pair.Key.Item1, index.Value)] = pair.Value;
            }
            items.Clear();
            foreach (var pair in moved) items[pair.Key] = pair.Value;
        }

        public static void Rekey<T>(Dictionary<int, T> items, Func<int, int?> map)
        {
            var moved = new Dictionary<int, T>();
            foreach (var pair in items)
            {
                var index = pair.Key < 0 ? pair.Key : map(pair.Key);
                if (index != null) moved[index.Value] = pair.Value;
            }
            items.Clear();
            foreach (var pair in moved) items[pair.Key] = pair.Value;
        }
    }

    public partial class SheetView
    {
        private readonly Dictionary<int, MergePolicy> columnMerges = new Dictionary<int, MergePolicy>();

        /// <summary>Inserts (count above 0) or removes (below 0) rows or columns at an index; what lies beyond moves with them.</summary>
        private void Move(bool rows, int at, int count)
        {
            if (count < 0) count = -Math.Min(-count, Math.Max(0, (rows ? RowCount : ColumnCount) - at));
            Func<int, int?> map = i => i < at ? i : count < 0 && i < at - count ? (int?)null : i + count;
            DataCells.Move(rows, map);
            (rows ? rowAxis : columnAxis).Move(map);
            StyleModel.Move(rows, map);
            ((BaseSheetSpanModel)Models.Span).Move(rows, map);
            if (rows)
            {
                RowHeader.Store.Move(true, map);
                RowHeader.Spans.Move(true, map);
                RowHeader.StyleModel.Move(true, map);
            }
            else
            {
                ColumnHeader.Store.Move(false, map);
                ColumnHeader.Spans.Move(false, map);
                ColumnHeader.StyleModel.Move(false, map);
                Structure.Rekey(columnMerges, map);
            }
            ((DefaultSheetDataModel)Models.Data).Move(rows, at, count, map);
            (rows ? rowAxis : columnAxis).Raise(count > 0 ? SheetAxisModelEventType.ItemsAdded : SheetAxisModelEventType.ItemsRemoved, at, Math.Abs(count));
            StyleModel.Raise(rows ? (count > 0 ? SheetStyleModelEventType.RowsAdded : SheetStyleModelEventType.RowsRemoved)
                : count > 0 ? SheetStyleModelEventType.ColumnsAdded : SheetStyleModelEventType.ColumnsRemoved, rows ? at : -1, rows ? -1 : at);
            Models.Selection.ClearSelection();
            Invalidate();
        }

        public void AddColumns(int column, int count) => Move(false, column, count);
        public void RemoveColumns(int column, int count) => Move(false, column, -count);

        /// <summary>A row range group: the rows after Start up to Start + Count, folded away while it is collapsed.</summary>
        internal class RangeGroup
        {
            public int Start, Count;
            public bool Expanded = true;
        }

        internal readonly List<RangeGroup> RowRangeGroups = new List<RangeGroup>();

        internal void AddRangeGroup(int index, int count)
        {
            RowRangeGroups.Add(new RangeGroup { Start = index, Count = count });
            Invalidate();
        }

        internal RangeGroup FindRangeGroup(int row) => RowRangeGroups.Find(g => g.Start == row && g.Count > 0);

        /// <summary>Whether a collapsed range group folds a row away.</summary>
        internal bool Folded(int row) => RowRangeGroups.Exists(g => !g.Expanded && row > g.Start && row <= g.Start + g.Count);
        public void AddRows(int row, int count) => Move(true, row, count);
        public void RemoveRows(int row, int count) => Move(true, row, -count);

        /// <summary>The last row holding a value, or -1.</summary>
        public int GetLastNonEmptyRow(NonEmptyItemFlag flag)
        {
            for (int r = RowCount - 1; r >= 0; r--)
                if (RowHasData(r)) return r;
            return -1;
        }

        /// <summary>How many rows, counted from the first, reach the last one holding a value.</summary>
        public int NonEmptyRowCount => GetLastNonEmptyRow(NonEmptyItemFlag.Data) + 1;

        private bool RowHasData(int row)
        {
            for (int c = 0; c < ColumnCount; c++)
            {
                var value = Models.Data.GetValue(row, c);
                if (value != null && !(value is DBNull)) return true;
            }
            return false;
        }

        /// <summary>Lets equal neighbouring values of a column (every column for -1) show as one cell.</summary>
        public void SetColumnMerge(int column, MergePolicy policy)
        {
            columnMerges[column] = policy;
            Invalidate();
        }

        private readonly Dictionary<int, MergePolicy> rowMerges = new Dictionary<int, MergePolicy>();

        /// <summary>Lets equal neighbouring values of a row (every row for -1) show as one cell.</summary>
        public void SetRowMerge(int row, MergePolicy policy)
        {
            rowMerges[row] = policy;
            Invalidate();
        }

        internal MergePolicy RowMerge(int row) =>
            rowMerges.TryGetValue(row, out var policy) ? policy : rowMerges.TryGetValue(-1, out policy) ? policy : MergePolicy.None;

        /// <summary>The columns a merged row joins around a cell: the run of equal text it stands in, or null.</summary>
        private CellRange FindRowMerge(int row, int column)
        {
            if (RowMerge(row) == MergePolicy.None || column >= ColumnCount) return null;
            var text = GetText(row, column);
            if (string.IsNullOrEmpty(text)) return null;
            int first = column, last = column;
            // A cell that a column merge already joins to the rows beside it stays out of the row's run.
            while (first > 0 && GetText(row, first - 1) == text && FindMerge(row, first - 1) == null) first--;
            while (last < ColumnCount - 1 && GetText(row, last + 1) == text && FindMerge(row, last + 1) == null) last++;
            return last > first ? new CellRange(row, first, 1, last - first + 1) : null;
        }

        internal MergePolicy ColumnMerge(int column) =>
            columnMerges.TryGetValue(column, out var policy) ? policy : columnMerges.TryGetValue(-1, out policy) ? policy : MergePolicy.None;

        /// <summary>
        /// The rows a merged column joins around a cell: the run of equal text it stands in
        /// (Restricted keeps within the run of the column to the left), or null.
        /// </summary>
        private CellRange FindMerge(int row, int column)
        {
            var policy = ColumnMerge(column);
            if (policy == MergePolicy.None || row >= RowCount) return null;
            var text = GetText(row, column);
            if (string.IsNullOrEmpty(text)) return null;
            int first = row, last = row;
            var left = policy == MergePolicy.Restricted && column > 0 ? FindMerge(row, column - 1) : null;
            int low = left?.Row ?? (policy == MergePolicy.Restricted && column > 0 ? row : 0);
            int high = left != null ? left.Row + left.RowCount - 1 : policy == MergePolicy.Restricted && column > 0 ? row : RowCount - 1;
            while (first > low && GetText(first - 1, column) == text) first--;
            while (last < high && GetText(last + 1, column) == text) last++;
            return last > first ? new CellRange(first, column, last - first + 1, 1) : null;
        }
    }
}

namespace FarPoint.Win.Spread
{
    /// <summary>An outline group of rows or columns: Start and Count, whether it is expanded, and how deep it lies within other groups (1 for the outermost).</summary>
    public class RangeGroupInfo
    {
        internal RangeGroupInfo(bool rows, int start, int count)
        {
            IsRow = rows;
            Start = start;
            Count = count;
        }

        internal bool IsRow { get; }
        public int Start { get; }
        public int Count { get; }
        public bool Expanded { get; internal set; } = true;
        public int Level { get; internal set; }
        internal int End => Start + Count - 1;
    }

    public partial class SheetView
    {
        private readonly List<RangeGroupInfo> outlines = new List<RangeGroupInfo>();

        /// <summary>
        /// Groups count rows (or columns) from index into an outline group, which ExpandRangeGroup
        /// folds away and shows again (no outline buttons are drawn); groups within groups take deeper levels.
        /// </summary>
        public void AddRangeGroup(int index, int count, bool isRowGroup)
        {
            outlines.Add(new RangeGroupInfo(isRowGroup, index, count));
            Relevel(isRowGroup);
        }

        public void RemoveRangeGroup(int index, int count, bool isRowGroup)
        {
            outlines.RemoveAll(g => g.IsRow == isRowGroup && g.Start == index && g.Count == count);
            Relevel(isRowGroup);
        }

        private void Relevel(bool rows)
        {
            foreach (var group in outlines.FindAll(g => g.IsRow == rows))
                group.Level = 1 + outlines.Count(o => o != group && o.IsRow == rows && o.Start <= group.Start && o.End >= group.End && (o.Start < group.Start || o.End > group.End || outlines.IndexOf(o) < outlines.IndexOf(group)));
            Invalidate();
        }

        /// <summary>How many levels of outline groups the rows (or columns) have.</summary>
        public int GetRangeGroupLevels(bool isRowGroup) => outlines.Where(g => g.IsRow == isRowGroup).Select(g => g.Level).DefaultIfEmpty(0).Max();

        /// <summary>The outline groups of the rows (or columns) at a level.</summary>
        public RangeGroupInfo[] GetRangeGroupInfo(int level, bool isRowGroup) => outlines.Where(g => g.IsRow == isRowGroup && g.Level == level).ToArray();

        public void ExpandRangeGroup(RangeGroupInfo rangeGroupInfo, bool isRowGroup, bool expand)
        {
            rangeGroupInfo.Expanded = expand;
            Invalidate();
        }

        /// <summary>Whether a collapsed outline group folds a row (or column) away.</summary>
        internal bool Outlined(bool rows, int index) => outlines.Exists(g => g.IsRow == rows && !g.Expanded && index >= g.Start && index <= g.End);
    }
}
