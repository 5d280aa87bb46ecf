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
        public bool PageBreak;
        public Model.SortIndicator SortIndicator;
        public bool ShowSortIndicator = true;
        public object Tag;
        public Model.MergePolicy? MergePolicy;

        internal AxisInfo Clone() => (AxisInfo)MemberwiseClone();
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

        /// <summary>Whether a cell, or a whole block, lies inside the range.</summary>
        public bool Contains(int row, int column) => row >= Row && row < Row + RowCount && column >= Column && column < Column + ColumnCount;
        public bool Contains(int row, int column, int rowCount, int columnCount) => Contains(row, column) && Contains(row + rowCount - 1, column + columnCount - 1);

        /// <summary>Whether the range has cells in these columns, these rows, or this block.</summary>
        public bool IntersectColumn(int column, int columnCount) => column < Column + ColumnCount && Column < column + columnCount;
        public bool IntersectRow(int row, int rowCount) => row < Row + RowCount && Row < row + rowCount;
        public bool IntersectColumn(int column) => IntersectColumn(column, 1);
        public bool IntersectRow(int row) => IntersectRow(row, 1);

        /// <summary>Whether the range is the block of these cells.</summary>
        public bool Equals(int row, int column, int rowCount, int columnCount) => Equals(new CellRange(row, column, rowCount, columnCount));
        public bool Intersects(int row, int column, int rowCount, int columnCount) => IntersectRow(row, rowCount) && IntersectColumn(column, columnCount);

        public override bool Equals(object obj) => obj is CellRange other && other.Row == Row && other.Column == Column && other.RowCount == RowCount && other.ColumnCount == ColumnCount;
        public override int GetHashCode() => ((Row * 397 ^ Column) * 397 ^ RowCount) * 397 ^ ColumnCount;
        public override string ToString() => $"CellRange (Row={Row}, Column={Column}, RowCount={RowCount}, ColumnCount={ColumnCount})";
    }
}
