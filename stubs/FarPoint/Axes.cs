// Part of the stand-in for the grid control library (shared/STANDIN.md): rows and columns and what is set on them.
using System.Collections;
using System.Collections.Generic;
using System.Drawing;
using FarPoint.Win.Spread.CellType;
using FarPoint.Win.Spread.Model;

namespace FarPoint.Win.Spread
{
    /// <summary>A column, or the default of all columns (index -1).</summary>
    public class Column
    {
        private readonly SheetView sheet;
        private readonly DefaultSheetAxisModel axis;

        internal Column(SheetView sheet, DefaultSheetAxisModel axis, int index)
        {
            this.sheet = sheet;
            this.axis = axis;
            Index = index;
        }

        public int Index { get; }
        private AxisInfo Info => axis.Get(Index);

        public int Width
        {
            get => axis.GetSize(Index);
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
        private readonly DefaultSheetAxisModel axis;

        internal Row(SheetView sheet, DefaultSheetAxisModel axis, int index)
        {
            this.sheet = sheet;
            this.axis = axis;
            Index = index;
        }

        public int Index { get; }
        private AxisInfo Info => axis.Get(Index);

        public int Height
        {
            get => axis.GetSize(Index);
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
        private readonly DefaultSheetAxisModel axis;

        internal Columns(SheetView sheet, DefaultSheetAxisModel axis)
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
        private readonly DefaultSheetAxisModel axis;

        internal Rows(SheetView sheet, DefaultSheetAxisModel axis)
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
