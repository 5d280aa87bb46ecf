// Part of the stand-in for the grid control library (shared/STANDIN.md): rows and columns and what is set on them.
using System.Collections;
using System.Collections.Generic;
using System.Drawing;
using FarPoint.Win.Spread.CellType;
using FarPoint.Win.Spread.Model;

namespace FarPoint.Win.Spread
{
    /// <summary>A column or a run of columns, or the default of all columns (index -1). Setting a property sets it on each.</summary>
    public class Column
    {
        private readonly SheetView sheet;
        private readonly DefaultSheetAxisModel axis;
        private readonly int last;

        internal Column(SheetView sheet, DefaultSheetAxisModel axis, int index, int last)
        {
            this.sheet = sheet;
            this.axis = axis;
            Index = index;
            this.last = last;
        }

        public int Index { get; }
        private AxisInfo Info => axis.Get(Index);

        private void SetAll(System.Action<AxisInfo> set)
        {
            for (int i = Index; i <= last; i++) set(axis.Get(i));
            sheet.Invalidate();
        }

        public float Width
        {
            get => axis.GetSize(Index);
            set => SetAll(i => i.Size = (int)value);
        }

        public bool Visible
        {
            get => Info.Visible;
            set => SetAll(i => i.Visible = value);
        }

        public BaseCellType CellType
        {
            get => Info.CellType;
            set => SetAll(i => i.CellType = value);
        }

        public Font Font
        {
            get => Info.Font;
            set => SetAll(i => i.Font = value);
        }

        public bool Resizable { get; set; } = true;

        /// <summary>The width that shows the column's heading and cells whole.</summary>
        public float GetPreferredWidth() => sheet.GetPreferredColumnWidth(Index);

        /// <summary>A formula for every cell of the column, written for its first row: each row reads its references that many rows down.</summary>
        public string Formula
        {
            get => Info.Formula ?? "";
            set
            {
                SetAll(i => i.Formula = string.IsNullOrEmpty(value) ? null : value);
                sheet.OnCellsChanged(new SheetDataModelEventArgs(-1, -1, -1, -1, SheetDataModelEventType.ModelChanged));
            }
        }

        /// <summary>Whether a click on the column's header sorts the sheet's rows by it (each click turning the order).</summary>
        public bool AllowAutoSort
        {
            get => Info.AutoSort ?? axis.Default.AutoSort ?? false;
            set => SetAll(i => i.AutoSort = value);
        }

        /// <summary>Whether the column's header offers a drop-down list of its values to filter the rows by.</summary>
        public bool AllowAutoFilter
        {
            get => Info.AutoFilter;
            set => SetAll(i => i.AutoFilter = value);
        }

        /// <summary>The named style the column is based on.</summary>
        public string StyleName
        {
            get => sheet.StyleModel.Direct(-1, Index).Parent;
            set { for (int i = Index; i <= last; i++) sheet.StyleModel.Direct(-1, i).Parent = value; sheet.Invalidate(); }
        }

        public bool Locked
        {
            get => sheet.StyleModel.Direct(-1, Index).Locked;
            set { for (int i = Index; i <= last; i++) sheet.StyleModel.Direct(-1, i).Locked = value; }
        }

        /// <summary>The column's heading in the column header.</summary>
        public string Label
        {
            get => sheet.ColumnHeader.Cells[sheet.ColumnHeader.RowCount - 1, Index].Text;
            set => sheet.ColumnHeader.Cells[sheet.ColumnHeader.RowCount - 1, Index, sheet.ColumnHeader.RowCount - 1, last].Value = value;
        }

        public Color BackColor
        {
            get => Info.BackColor;
            set => SetAll(i => i.BackColor = value);
        }

        public CellHorizontalAlignment HorizontalAlignment
        {
            get => sheet.StyleModel.Direct(-1, Index).HorizontalAlignment;
            set { for (int i = Index; i <= last; i++) sheet.StyleModel.Direct(-1, i).HorizontalAlignment = value; sheet.Invalidate(); }
        }

        public CellVerticalAlignment VerticalAlignment
        {
            get => sheet.StyleModel.Direct(-1, Index).VerticalAlignment;
            set { for (int i = Index; i <= last; i++) sheet.StyleModel.Direct(-1, i).VerticalAlignment = value; sheet.Invalidate(); }
        }
    }

    /// <summary>A row or a run of rows, or the default of all rows (index -1). Setting a property sets it on each.</summary>
    public class Row
    {
        private readonly SheetView sheet;
        private readonly DefaultSheetAxisModel axis;
        private readonly int last;

        internal Row(SheetView sheet, DefaultSheetAxisModel axis, int index, int last)
        {
            this.sheet = sheet;
            this.axis = axis;
            Index = index;
            this.last = last;
        }

        public int Index { get; }
        private AxisInfo Info => axis.Get(Index);

        private void SetAll(System.Action<AxisInfo> set)
        {
            for (int i = Index; i <= last; i++) set(axis.Get(i));
            sheet.Invalidate();
        }

        private void SetStyles(System.Action<StyleInfo> set)
        {
            for (int i = Index; i <= last; i++) set(sheet.StyleModel.Direct(i, -1));
            sheet.Invalidate();
        }

        public float Height
        {
            get => axis.GetSize(Index);
            set => SetAll(i => i.Size = (int)value);
        }

        public bool Visible
        {
            get => Info.Visible;
            set => SetAll(i => i.Visible = value);
        }

        public Color BackColor
        {
            get => Info.BackColor;
            set => SetAll(i => i.BackColor = value);
        }

        public CellHorizontalAlignment HorizontalAlignment
        {
            get => sheet.StyleModel.Direct(Index, -1).HorizontalAlignment;
            set => SetStyles(s => s.HorizontalAlignment = value);
        }

        /// <summary>The border drawn around each cell of the row that has none of its own.</summary>
        public IBorder Border
        {
            get => sheet.StyleModel.Direct(Index, -1).Border;
            set => SetStyles(s => s.Border = value);
        }

        /// <summary>The named style the row is based on.</summary>
        public string StyleName
        {
            get => sheet.StyleModel.Direct(Index, -1).Parent;
            set => SetStyles(s => s.Parent = value);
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

        public Column this[int index] => new Column(sheet, axis, index, index);
        public Column Get(int index) => this[index];

        public int Count
        {
            get => sheet.ColumnCount;
            set => sheet.ColumnCount = value;
        }

        /// <summary>Inserts empty columns at an index.</summary>
        public void Add(int index, int count) => sheet.AddColumns(index, count);

        /// <summary>Takes columns out; the ones beyond move left.</summary>
        public void Remove(int index, int count) => sheet.RemoveColumns(index, count);
        public Column this[int index, int index2] => new Column(sheet, axis, index, index2);
        public Column Default => new Column(sheet, axis, -1, -1);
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

        public Row this[int index] => new Row(sheet, axis, index, index);
        public Row this[int index, int index2] => new Row(sheet, axis, index, index2);
        public int Count
        {
            get => sheet.RowCount;
            set => sheet.RowCount = value;
        }
        public Row Default => new Row(sheet, axis, -1, -1);

        /// <summary>Groups the count rows after a row under it: a box on the row's header folds them away and back.</summary>
        public void AddRangeGroup(int index, int count) => sheet.AddRangeGroup(index, count);

        public IEnumerator GetEnumerator()
        {
            for (int r = 0, n = sheet.RowCount; r < n; r++) yield return this[r];
        }
    }
}
