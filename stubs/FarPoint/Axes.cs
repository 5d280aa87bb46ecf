// Part of the stand-in for the grid control library (shared/STANDIN.md): rows and columns and what is set on them.
using System.Collections;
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
    }

    /// <summary>The rows or the columns of one area, with the default that unset ones follow.</summary>
    internal class Axis
    {
        private readonly Dictionary<int, AxisInfo> items = new Dictionary<int, AxisInfo>();
        public readonly AxisInfo Default = new AxisInfo();

        public Axis(int size) => Default.Size = size;

        public AxisInfo Find(int index) => items.TryGetValue(index, out var info) ? info : null;

        public AxisInfo Get(int index)
        {
            if (index < 0) return Default;
            if (!items.TryGetValue(index, out var info)) items[index] = info = new AxisInfo();
            return info;
        }

        public bool IsSet(int index) => Find(index)?.Size != null;

        /// <summary>The size shown: 0 when hidden, else its own size or the default.</summary>
        public int Size(int index)
        {
            var info = Find(index);
            return info != null && !info.Visible ? 0 : info?.Size ?? Default.Size.Value;
        }
    }

    /// <summary>A column, or the default of all columns (index -1).</summary>
    public class Column
    {
        private readonly SheetView sheet;
        private readonly Axis axis;

        internal Column(SheetView sheet, Axis axis, int index)
        {
            this.sheet = sheet;
            this.axis = axis;
            Index = index;
        }

        public int Index { get; }
        private AxisInfo Info => axis.Get(Index);

        public int Width
        {
            get => axis.Size(Index);
            set { Info.Size = value; sheet.Invalidate(); }
        }

        public bool Visible
        {
            get => Info.Visible;
            set { Info.Visible = value; sheet.Invalidate(); }
        }

        public BaseCellType CellType
        {
            get => Info.CellType;
            set { Info.CellType = value; sheet.Invalidate(); }
        }

        public Font Font
        {
            get => Info.Font;
            set { Info.Font = value; sheet.Invalidate(); }
        }
    }

    /// <summary>A row, or the default of all rows (index -1).</summary>
    public class Row
    {
        private readonly SheetView sheet;
        private readonly Axis axis;

        internal Row(SheetView sheet, Axis axis, int index)
        {
            this.sheet = sheet;
            this.axis = axis;
            Index = index;
        }

        public int Index { get; }
        private AxisInfo Info => axis.Get(Index);

        public int Height
        {
            get => axis.Size(Index);
            set { Info.Size = value; sheet.Invalidate(); }
        }

        public Color BackColor
        {
            get => Info.BackColor;
            set { Info.BackColor = value; sheet.Invalidate(); }
        }
    }

    /// <summary>The columns of an area.</summary>
    public class Columns
    {
        private readonly SheetView sheet;
        private readonly Axis axis;

        internal Columns(SheetView sheet, Axis axis)
        {
            this.sheet = sheet;
            this.axis = axis;
        }

        public Column this[int index] => new Column(sheet, axis, index);
        public Column Default => new Column(sheet, axis, -1);
    }

    /// <summary>The rows of a sheet; enumerating gives each row the sheet has.</summary>
    public class Rows : IEnumerable
    {
        private readonly SheetView sheet;
        private readonly Axis axis;

        internal Rows(SheetView sheet, Axis axis)
        {
            this.sheet = sheet;
            this.axis = axis;
        }

        public Row this[int index] => new Row(sheet, axis, index);
        public Row Default => new Row(sheet, axis, -1);

        public IEnumerator GetEnumerator()
        {
            for (int r = 0, n = sheet.RowCount; r < n; r++) yield return this[r];
        }
    }
}
