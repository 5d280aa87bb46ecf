// Part of the stand-in for the grid control library (shared/STANDIN.md): rows and columns and what is set on them.
using System.Collections;
using System.Collections.Generic;
using System.Drawing;
using FarPoint.Win.Spread.CellType;
using FarPoint.Win.Spread.Model;

namespace FarPoint.Win.Spread
{
    /// <summary>A column or a run of columns, or the default of all columns (index -1). Setting a property sets it on each; a header's columns keep their colours in the header's styles.</summary>
    public class Column
    {
        private readonly SheetView sheet;
        private readonly DefaultSheetAxisModel axis;
        private readonly BaseSheetStyleModel header;
        private readonly int last;

        internal Column(SheetView sheet, DefaultSheetAxisModel axis, int index, int last, BaseSheetStyleModel header = null)
        {
            this.sheet = sheet;
            this.axis = axis;
            this.header = header;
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

        /// <summary>Whether the user may drag the column's edge.</summary>
        public bool Resizable
        {
            get => Info.Resizable;
            set => SetAll(i => i.Resizable = value);
        }

        /// <summary>The last column of the run.</summary>
        public int Index2 => last;

        /// <summary>The sheet the column belongs to.</summary>
        public SheetView Parent => sheet;

        /// <summary>Inserts as many empty columns before this one as the run holds.</summary>
        public void Add() => sheet.AddColumns(Index, last - Index + 1);

        /// <summary>Takes the run's columns out.</summary>
        public void Remove() => sheet.RemoveColumns(Index, last - Index + 1);

        /// <summary>Whether a page ends after the column when the sheet is printed.</summary>
        public bool PageBreak
        {
            get => Info.PageBreak;
            set => SetAll(i => i.PageBreak = value);
        }

        /// <summary>The arrow the column's header shows, where ShowSortIndicator lets it.</summary>
        public SortIndicator SortIndicator
        {
            get => Info.SortIndicator;
            set => SetAll(i => i.SortIndicator = value);
        }

        public bool ShowSortIndicator
        {
            get => Info.ShowSortIndicator;
            set => SetAll(i => i.ShowSortIndicator = value);
        }

        public object Tag
        {
            get => Info.Tag;
            set => SetAll(i => i.Tag = value);
        }

        /// <summary>The field of the bound data source the column shows.</summary>
        public string DataField
        {
            get => (sheet.Models.Data as DefaultSheetDataModel)?.GetDataColumnName(Index);
            set { (sheet.Models.Data as DefaultSheetDataModel)?.SetModelDataColumn(Index, value); sheet.Invalidate(); }
        }

        private void SetStyles(System.Action<StyleInfo> set)
        {
            for (int i = Index; i <= last; i++) set((header ?? sheet.StyleModel).Direct(-1, i));
            sheet.Invalidate();
        }

        private StyleInfo Style => (header ?? sheet.StyleModel).Direct(-1, Index);
        public Color ForeColor { get => Style.ForeColor; set => SetStyles(s => s.ForeColor = value); }
        public IBorder Border { get => Style.Border; set => SetStyles(s => s.Border = value); }
        public object Editor { get => Style.Editor; set => SetStyles(s => s.Editor = value); }
        public object Formatter { get => Style.Formatter; set => SetStyles(s => s.Formatter = value); }
        public IRenderer Renderer { get => Style.Renderer; set => SetStyles(s => s.Renderer = value); }
        public string ParentStyleName { get => StyleName; set => StyleName = value; }

        /// <summary>The column as a reference: C:C in A1, C3 in R1C1.</summary>
        public override string ToString() => ToString(sheet.ReferenceStyle);

        public string ToString(ReferenceStyle style) => ToString(null, style);
        public string ToString(Column relativeTo) => ToString(relativeTo, sheet.ReferenceStyle);

        /// <summary>The reference in a style; in R1C1, relative to another column when one is given.</summary>
        public string ToString(Column relativeTo, ReferenceStyle style)
        {
            if (style == ReferenceStyle.R1C1)
                return relativeTo == null ? "C" + (Index + 1) + (last > Index ? ":C" + (last + 1) : "") : "C[" + (Index - relativeTo.Index) + "]";
            return Cell.Letters(Index) + ":" + Cell.Letters(last);
        }

        public override bool Equals(object obj) => obj is Column other && other.sheet == sheet && other.axis == axis && other.Index == Index && other.last == last;
        public override int GetHashCode() => Index * 397 ^ last;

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
            get => header == null ? Info.BackColor : Style.BackColor;
            set
            {
                if (header == null) SetAll(i => i.BackColor = value);
                else SetStyles(s => s.BackColor = value);
            }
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

        public string ParentStyleName { get => StyleName; set => StyleName = value; }
        private StyleInfo Style => sheet.StyleModel.Direct(Index, -1);
        public BaseCellType CellType { get => Style.CellType; set => SetStyles(s => s.CellType = value); }
        public object Editor { get => Style.Editor; set => SetStyles(s => s.Editor = value); }
        public object Formatter { get => Style.Formatter; set => SetStyles(s => s.Formatter = value); }
        public IRenderer Renderer { get => Style.Renderer; set => SetStyles(s => s.Renderer = value); }
        public Font Font { get => Style.Font; set => SetStyles(s => s.Font = value); }
        public Color ForeColor { get => Style.ForeColor; set => SetStyles(s => s.ForeColor = value); }
        public bool Locked { get => Style.Locked; set => SetStyles(s => s.Locked = value); }
        public CellVerticalAlignment VerticalAlignment { get => Style.VerticalAlignment; set => SetStyles(s => s.VerticalAlignment = value); }

        /// <summary>Whether the user may drag the row's edge.</summary>
        public bool Resizable { get => Info.Resizable; set => SetAll(i => i.Resizable = value); }
        public bool PageBreak { get => Info.PageBreak; set => SetAll(i => i.PageBreak = value); }
        public object Tag { get => Info.Tag; set => SetAll(i => i.Tag = value); }

        /// <summary>The last row of the run.</summary>
        public int Index2 => last;

        /// <summary>The rows of the sheet the row belongs to.</summary>
        public Rows Parent => sheet.Rows;

        /// <summary>The row as a reference: 3:3 in A1, R3 in R1C1 (R[n] relative to another row).</summary>
        public override string ToString() => ToString(null, sheet.ReferenceStyle);
        public string ToString(Row relativeTo) => ToString(relativeTo, sheet.ReferenceStyle);
        public string ToString(ReferenceStyle style) => ToString(null, style);

        public string ToString(Row relativeTo, ReferenceStyle style) =>
            style == ReferenceStyle.R1C1 ? (relativeTo == null ? "R" + (Index + 1) + (last > Index ? ":R" + (last + 1) : "") : "R[" + (Index - relativeTo.Index) + "]") : (Index + 1) + ":" + (last + 1);

        public override bool Equals(object obj) => obj is Row other && other.sheet == sheet && other.axis == axis && other.Index == Index && other.last == last;
        public override int GetHashCode() => Index * 397 ^ last;

        public void Add() => sheet.AddRows(Index, last - Index + 1);
        public void Remove() => sheet.RemoveRows(Index, last - Index + 1);

        /// <summary>The row's heading in the row header.</summary>
        public string Label
        {
            get => sheet.RowHeader.Cells[Index, sheet.RowHeader.ColumnCount - 1].Text;
            set => sheet.RowHeader.Cells[Index, sheet.RowHeader.ColumnCount - 1, last, sheet.RowHeader.ColumnCount - 1].Value = value;
        }

        /// <summary>A formula for every cell of the row, written for its first column: each cell reads its references that many columns across.</summary>
        public string Formula
        {
            get => Info.Formula ?? "";
            set
            {
                SetAll(i => i.Formula = string.IsNullOrEmpty(value) ? null : value);
                sheet.OnCellsChanged(new SheetDataModelEventArgs(-1, -1, -1, -1, SheetDataModelEventType.ModelChanged));
            }
        }
    }

    /// <summary>The columns of an area.</summary>
    public class Columns
    {
        private readonly SheetView sheet;
        private readonly DefaultSheetAxisModel axis;
        private readonly BaseSheetStyleModel header;

        internal Columns(SheetView sheet, DefaultSheetAxisModel axis, BaseSheetStyleModel header = null)
        {
            this.sheet = sheet;
            this.axis = axis;
            this.header = header;
        }

        public Column this[int index] => new Column(sheet, axis, index, index, header);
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
        public Column this[int index, int index2] => new Column(sheet, axis, index, index2, header);
        public Column Default => new Column(sheet, axis, -1, -1, header);
        public SheetView Parent => sheet;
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
        public SheetView Parent => sheet;

        /// <summary>Inserts empty rows at an index.</summary>
        public void Add(int index, int count) => sheet.AddRows(index, count);

        /// <summary>Takes rows out; the ones below move up.</summary>
        public void Remove(int index, int count) => sheet.RemoveRows(index, count);

        /// <summary>Groups the count rows after a row under it: a box on the row's header folds them away and back.</summary>
        public void AddRangeGroup(int index, int count) => sheet.AddRangeGroup(index, count);

        public IEnumerator GetEnumerator()
        {
            for (int r = 0, n = sheet.RowCount; r < n; r++) yield return this[r];
        }
    }
}
