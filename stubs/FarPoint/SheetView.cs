// Part of the stand-in for the grid control library (shared/STANDIN.md): a sheet, its headers and its child sheets.
using System;
using System.Collections;
using System.Collections.Generic;
using System.ComponentModel;
using System.Data;
using System.Linq;
using System.Drawing;
using FarPoint.Win.Spread.CellType;
using FarPoint.Win.Spread.Model;

namespace FarPoint.Win.Spread
{
    public partial class SheetView
    {
        /// <summary>The models that hold a sheet's state; another model set in place of one takes over at once.</summary>
        public class DocumentModels
        {
            private readonly SheetView sheet;
            private ISheetDataModel data;
            private ISheetStyleModel style;
            private ISheetSpanModel span;
            private ISheetSelectionModel selection;
            private DefaultSheetAxisModel columnAxis, rowAxis;

            /// <summary>Models of their own, for no sheet.</summary>
            public DocumentModels() : this(null) { }

            internal DocumentModels(SheetView sheet)
            {
                this.sheet = sheet;
                style = new DefaultSheetStyleModel { Sheet = sheet, Defaults = sheet?.DefaultStyle };
                span = new DefaultSheetSpanModel { Sheet = sheet };
                selection = new DefaultSheetSelectionModel { Sheet = sheet };
                columnAxis = new DefaultSheetAxisModel(60) { Sheet = sheet };
                rowAxis = new DefaultSheetAxisModel(20) { Sheet = sheet };
            }

            /// <summary>The source of the values; a model's Changed event repaints the sheet.</summary>
            public ISheetDataModel Data
            {
                get => data;
                set
                {
                    if (data != null) data.Changed -= OnDataChanged;
                    data = value;
                    if (data is DefaultSheetDataModel model) model.Sheet = sheet;
                    if (data != null) data.Changed += OnDataChanged;
                    sheet?.Invalidate();
                }
            }

            private void OnDataChanged(object sender, SheetDataModelEventArgs e)
            {
                sheet?.Invalidate();
                sheet?.OnCellsChanged(e);
            }

            public ISheetStyleModel Style
            {
                get => style;
                set
                {
                    style = value;
                    if (value is BaseSheetStyleModel model)
                    {
                        model.Sheet = sheet;
                        model.Defaults = sheet?.DefaultStyle;
                    }
                    sheet?.Invalidate();
                }
            }

            public ISheetSpanModel Span
            {
                get => span;
                set
                {
                    span = value;
                    if (value is BaseSheetSpanModel model) model.Sheet = sheet;
                    sheet?.Invalidate();
                }
            }

            public ISheetSelectionModel Selection
            {
                get => selection;
                set
                {
                    selection = value;
                    if (value is BaseSheetSelectionModel model) model.Sheet = sheet;
                    sheet?.Invalidate();
                }
            }

            public ISheetSpanModel ColumnHeaderSpan => sheet?.ColumnHeader.Spans;
            public ISheetSpanModel RowHeaderSpan => sheet?.RowHeader.Spans;
            public ISheetStyleModel ColumnHeaderStyle => sheet?.ColumnHeader.StyleModel;
            public ISheetStyleModel RowHeaderStyle => sheet?.RowHeader.StyleModel;
            public ISheetDataModel ColumnHeaderData => sheet == null ? null : new HeaderDataModel(sheet, true);
            public ISheetDataModel RowHeaderData => sheet == null ? null : new HeaderDataModel(sheet, false);
            public DefaultSheetAxisModel ColumnHeaderRowAxis => sheet?.ColumnHeader.Axis;
            public DefaultSheetAxisModel RowHeaderColumnAxis => sheet?.RowHeader.Axis;
            public DefaultSheetAxisModel ColumnFooterRowAxis => sheet?.ColumnFooter.Axis;

            /// <summary>The widths and settings of the sheet's columns.</summary>
            public DefaultSheetAxisModel ColumnAxis
            {
                get => columnAxis;
                set
                {
                    columnAxis = value;
                    value.Sheet = sheet;
                    sheet?.AxesReplaced();
                }
            }

            /// <summary>The heights and settings of the sheet's rows.</summary>
            public DefaultSheetAxisModel RowAxis
            {
                get => rowAxis;
                set
                {
                    rowAxis = value;
                    value.Sheet = sheet;
                    sheet?.AxesReplaced();
                }
            }
        }
    }

    public delegate void SheetViewEventHandler(object sender, SheetViewEventArgs e);

    /// <summary>Tells which cell of a sheet changed.</summary>
    public class SheetViewEventArgs : System.EventArgs
    {
        public SheetViewEventArgs(int row, int column)
        {
            Row = row;
            Column = column;
        }

        public int Row { get; }
        public int Column { get; }
    }

    public delegate void SheetViewPropertyChangeEventHandler(object sender, SheetViewPropertyChangeEventArgs e);

    /// <summary>Tells which property of a sheet changed.</summary>
    public class SheetViewPropertyChangeEventArgs : System.EventArgs
    {
        public SheetViewPropertyChangeEventArgs(string propertyName) => PropertyName = propertyName;
        public string PropertyName { get; }
    }

    /// <summary>The column header band of a sheet.</summary>
    public class ColumnHeader
    {
        private readonly SheetView sheet;

        internal ColumnHeader(SheetView sheet)
        {
            this.sheet = sheet;
            Cells = new Cells(sheet, Store);
            Axis = new DefaultSheetAxisModel(20) { Sheet = sheet };
            Rows = new Rows(sheet, Axis);
            Spans = new DefaultSheetSpanModel { Sheet = sheet };
            StyleModel = new DefaultSheetStyleModel { Sheet = sheet };
        }

        internal readonly CellStore Store = new CellStore();
        internal readonly DefaultSheetAxisModel Axis;
        internal readonly DefaultSheetSpanModel Spans;
        internal readonly DefaultSheetStyleModel StyleModel;

        /// <summary>The style a header cell is drawn with: the band's default, then what its style model sets.</summary>
        internal StyleInfo GetStyle(int row, int column)
        {
            var style = new StyleInfo();
            style.Merge(DefaultStyle);
            style.Merge(StyleModel.GetCompositeInfo(row, column, -1, null));
            return style;
        }
        /// <summary>The sheet's columns, whose colours here are the header's.</summary>
        public Columns Columns => new Columns(sheet, sheet.Models.ColumnAxis, StyleModel);
        public Rows Rows { get; }

        private int rowCount = 1;

        /// <summary>How many rows the header band has; the column labels stand in its last row. Its row axis hears of rows added or removed.</summary>
        public int RowCount
        {
            get => rowCount;
            set
            {
                int old = rowCount;
                rowCount = value;
                sheet.Invalidate();
                if (value != old) Axis.Raise(value > old ? SheetAxisModelEventType.ItemsAdded : SheetAxisModelEventType.ItemsRemoved, System.Math.Min(old, value), System.Math.Abs(value - old));
            }
        }

        /// <summary>What a column's label shows where none is set: its letters, or (Blank) nothing.</summary>
        public HeaderAutoText AutoText { get; set; } = HeaderAutoText.Letters;

        /// <summary>The header row that shows the columns' letters or names (-1: the last), and the one whose click sorts (-1: the last).</summary>
        public int AutoTextIndex { get; set; } = -1;
        public int AutoSortIndex { get; set; } = -1;
        internal int AutoTextRow => AutoTextIndex >= 0 && AutoTextIndex < RowCount ? AutoTextIndex : RowCount - 1;
        internal int AutoSortRow => AutoSortIndex >= 0 && AutoSortIndex < RowCount ? AutoSortIndex : RowCount - 1;

        /// <summary>The stripes of the band's rows.</summary>
        public AlternatingRows AlternatingRows => alternatingRows ?? (alternatingRows = new AlternatingRows(StyleModel));
        private AlternatingRows alternatingRows;

        /// <summary>The band's cells as text: tabs between cells, line ends between rows; GetClip gives their text, GetClipValue their values.</summary>
        public string GetClip(int row, int column, int rowCount, int columnCount) => Clip.Get(Cells, row, column, rowCount, columnCount, true);
        public string GetClipValue(int row, int column, int rowCount, int columnCount) => Clip.Get(Cells, row, column, rowCount, columnCount, false);
        public void SetClip(int row, int column, int rowCount, int columnCount, string value) => Clip.Set(Cells, row, column, rowCount, columnCount, value, true);
        public void SetClipValue(int row, int column, int rowCount, int columnCount, string value) => Clip.Set(Cells, row, column, rowCount, columnCount, value, false);
        private StyleInfo defaultStyle = new StyleInfo();

        /// <summary>The style under every header cell's own.</summary>
        public StyleInfo DefaultStyle { get => defaultStyle; set { defaultStyle = value ?? new StyleInfo(); sheet.Invalidate(); } }

        /// <summary>The named style (of the sheet's NamedStyles) that is the default style; the band's own default style is ColumnHeaderDefault.</summary>
        public string DefaultStyleName { get => (DefaultStyle as NamedStyle)?.Name ?? "ColumnHeaderDefault"; set => DefaultStyle = sheet.NamedStyles[value] ?? NamedStyleCollection.DefaultStyles[value]; }

        /// <summary>The lines between the band's cells; none set leaves its cells' own edges.</summary>
        public GridLine HorizontalGridLine { get; set; }
        public GridLine VerticalGridLine { get; set; }
        public Cells Cells { get; }

        public bool Visible
        {
            get => sheet.ColumnHeaderVisible;
            set => sheet.ColumnHeaderVisible = value;
        }
    }

    /// <summary>The row header band of a sheet.</summary>
    public class RowHeader
    {
        private readonly SheetView sheet;

        internal RowHeader(SheetView sheet)
        {
            this.sheet = sheet;
            Cells = new Cells(sheet, Store);
            Axis = new DefaultSheetAxisModel(40) { Sheet = sheet };
            Spans = new DefaultSheetSpanModel { Sheet = sheet };
            StyleModel = new DefaultSheetStyleModel { Sheet = sheet };
            Columns = new Columns(sheet, Axis, StyleModel);
        }

        internal readonly CellStore Store = new CellStore();
        internal readonly DefaultSheetAxisModel Axis;
        internal readonly DefaultSheetSpanModel Spans;
        internal readonly DefaultSheetStyleModel StyleModel;

        /// <summary>How many columns the row header band has; the row numbers stand in its last column.</summary>
        public int ColumnCount { get => columnCount; set { columnCount = value; sheet.Invalidate(); } }
        private int columnCount = 1;

        internal StyleInfo GetStyle(int row, int column)
        {
            var style = new StyleInfo();
            style.Merge(DefaultStyle);
            style.Merge(StyleModel.GetCompositeInfo(row, column, -1, null));
            return style;
        }
        private StyleInfo defaultStyle = new StyleInfo();
        public StyleInfo DefaultStyle { get => defaultStyle; set { defaultStyle = value ?? new StyleInfo(); sheet.Invalidate(); } }
        public string DefaultStyleName { get => (DefaultStyle as NamedStyle)?.Name ?? "RowHeaderDefault"; set => DefaultStyle = sheet.NamedStyles[value] ?? NamedStyleCollection.DefaultStyles[value]; }

        /// <summary>The lines between the band's cells; none set leaves its cells' own edges.</summary>
        public GridLine HorizontalGridLine { get; set; }
        public GridLine VerticalGridLine { get; set; }
        public Cells Cells { get; }
        public Columns Columns { get; }
        public HeaderAutoText AutoText { get; set; } = HeaderAutoText.Numbers;

        /// <summary>The band's column that shows the row numbers (-1: the last).</summary>
        public int AutoTextIndex { get; set; } = -1;
        internal int AutoTextColumn => AutoTextIndex >= 0 && AutoTextIndex < ColumnCount ? AutoTextIndex : ColumnCount - 1;

        /// <summary>The rows of the band: the sheet's rows.</summary>
        public Rows Rows => sheet.Rows;

        /// <summary>The stripes of the band's rows.</summary>
        public AlternatingRows AlternatingRows => alternatingRows ?? (alternatingRows = new AlternatingRows(StyleModel));
        private AlternatingRows alternatingRows;

        public string GetClip(int row, int column, int rowCount, int columnCount) => Clip.Get(Cells, row, column, rowCount, columnCount, true);
        public string GetClipValue(int row, int column, int rowCount, int columnCount) => Clip.Get(Cells, row, column, rowCount, columnCount, false);
        public void SetClip(int row, int column, int rowCount, int columnCount, string value) => Clip.Set(Cells, row, column, rowCount, columnCount, value, true);
        public void SetClipValue(int row, int column, int rowCount, int columnCount, string value) => Clip.Set(Cells, row, column, rowCount, columnCount, value, false);

        public bool Visible
        {
            get => sheet.RowHeaderVisible;
            set => sheet.RowHeaderVisible = value;
        }
    }

    /// <summary>A block of cells as tab and line separated text.</summary>
    internal static class Clip
    {
        public static string Get(Cells cells, int row, int column, int rowCount, int columnCount, bool text)
        {
            var lines = new List<string>();
            for (int r = row; r < row + rowCount; r++)
            {
                var line = new List<string>();
                for (int c = column; c < column + columnCount; c++) line.Add(text ? cells[r, c].Text : cells[r, c].Value?.ToString() ?? "");
                lines.Add(string.Join("\t", line));
            }
            return string.Join("\r\n", lines);
        }

        public static void Set(Cells cells, int row, int column, int rowCount, int columnCount, string value, bool text)
        {
            var lines = value.Replace("\r\n", "\n").Split('\n');
            for (int r = 0; r < rowCount && r < lines.Length; r++)
            {
                var items = lines[r].Split('\t');
                for (int c = 0; c < columnCount && c < items.Length; c++)
                    if (text) cells[row + r, column + c].Text = items[c];
                    else cells[row + r, column + c].Value = items[c];
            }
        }
    }

    /// <summary>The values and notes of a header band, seen as a data model.</summary>
    internal class HeaderDataModel : ISheetDataModel
    {
        private readonly SheetView sheet;
        private readonly bool columnHeader;

        public HeaderDataModel(SheetView sheet, bool columnHeader)
        {
            this.sheet = sheet;
            this.columnHeader = columnHeader;
        }

        private CellStore Store => columnHeader ? sheet.ColumnHeader.Store : sheet.RowHeader.Store;

        public int RowCount
        {
            get => columnHeader ? sheet.ColumnHeader.RowCount : sheet.RowCount;
            set
            {
                if (columnHeader) sheet.ColumnHeader.RowCount = value;
                else sheet.RowCount = value;
                sheet.Invalidate();
            }
        }

        public int ColumnCount
        {
            get => columnHeader ? sheet.ColumnCount : sheet.RowHeader.ColumnCount;
            set
            {
                if (columnHeader) sheet.ColumnCount = value;
                else sheet.RowHeader.ColumnCount = value;
                sheet.Invalidate();
            }
        }

        public object GetValue(int row, int column) => Store.Find(row, column)?.Value;

        public void SetValue(int row, int column, object value)
        {
            Store.Get(row, column).Value = value;
            sheet.Invalidate();
        }

        public string GetNote(int row, int column) => Store.Find(row, column)?.Note;
        public void SetNote(int row, int column, string value) => Store.Get(row, column).Note = value;
        public object GetTag(int row, int column) => Store.Find(row, column)?.Tag;
        public void SetTag(int row, int column, object value) => Store.Get(row, column).Tag = value;
        public bool IsEditable(int row, int column) => true;
        public bool IsEmpty() => !BaseSheetDataModel.Used(this, 0, RowCount);
        public bool IsRowUsed(int row) => BaseSheetDataModel.Used(this, row, row + 1);
        public event SheetDataModelEventHandler Changed { add { } remove { } }
    }

    /// <summary>
    /// A band under each row of a sheet that shows the text of one of its cells (the cell of
    /// ColumnIndex) across the whole row, in its own colours and alignment.
    /// </summary>
    public class PreviewRowInfo
    {
        private readonly SheetView sheet;
        private bool visible;
        private int columnIndex;
        private Color backColor = SystemColors.Window, foreColor = SystemColors.WindowText;
        private FarPoint.Win.HorizontalAlignment horizontalAlignment;

        internal PreviewRowInfo(SheetView sheet) => this.sheet = sheet;

        private T Set<T>(T value)
        {
            sheet.Invalidate();
            return value;
        }

        public bool Visible { get => visible; set => visible = Set(value); }
        public int ColumnIndex { get => columnIndex; set => columnIndex = Set(value); }
        public Color BackColor { get => backColor; set => backColor = Set(value); }
        public Color ForeColor { get => foreColor; set => foreColor = Set(value); }
        public FarPoint.Win.HorizontalAlignment HorizontalAlignment { get => horizontalAlignment; set => horizontalAlignment = Set(value); }
    }

    /// <summary>What a vertical scroll tip shows while the bar is dragged: the top row's cells of these columns, and where its row number goes.</summary>
    public class ScrollingContentInfo
    {
        /// <summary>The columns, by index, separated by commas.</summary>
        public string ColumnIndices { get; set; } = "";

        /// <summary>The tip's greatest height; longer contents are cut off.</summary>
        public int MaxHeight { get; set; }
        public ScrollingContentRowNumberPolicy RowNumberPolicy { get; set; }
    }

    /// <summary>The cell where the two header bands meet.</summary>
    public class SheetCorner
    {
        public StyleInfo DefaultStyle { get; set; } = new StyleInfo();

        /// <summary>The lines drawn along the corner cell's bottom and right edges, where set.</summary>
        public GridLine HorizontalGridLine { get; set; }
        public GridLine VerticalGridLine { get; set; }
    }

    /// <summary>
    /// One sheet of the grid. A sheet bound to a DataSet table shows its rows; a row whose
    /// relations have child rows can be expanded to child sheets shown below it.
    /// </summary>
    public partial class SheetView : ISupportInitialize
    {
        private DefaultSheetAxisModel columnAxis => Models.ColumnAxis;
        private DefaultSheetAxisModel rowAxis => Models.RowAxis;

        /// <summary>The sheet's Columns and Rows follow axis models put in place of the first.</summary>
        internal void AxesReplaced()
        {
            Columns = new Columns(this, columnAxis);
            Rows = new Rows(this, rowAxis);
            Invalidate();
        }
        private readonly HashSet<int> expandedRows = new HashSet<int>();
        private readonly Dictionary<(int, int), SheetView> childViews = new Dictionary<(int, int), SheetView>();
        private FpSpread owner;
        private SheetView parentView;

        public SheetView()
        {
            Reset();
        }

        public SheetView(string sheetName) : this() => SheetName = sheetName;

        /// <summary>Returns the sheet to a new, empty, unbound state.</summary>
        public void Reset()
        {
            DataCells = new CellStore();
            Cells = new Cells(this, DataCells);
            defaultStyle = new StyleInfo();
            defaultStyle.Changed += OnStyleChanged;
            selectionBackColor = selectionForeColor = Color.Empty;
            selectionStyle = SelectionStyles.Both;
            ActiveSkin = null;
            Models = new DocumentModels(this) { Data = new DefaultSheetDataModel(500, 500) };
            Columns = new Columns(this, columnAxis);
            Rows = new Rows(this, rowAxis);
            ColumnHeader = new ColumnHeader(this);
            RowHeader = new RowHeader(this);
            SheetCorner = new SheetCorner();
            SheetCorner.DefaultStyle.Changed += OnStyleChanged;
            DefaultStyle.BackColor = SystemColors.Window;
            DefaultStyle.ForeColor = SystemColors.WindowText;
            AlternatingRows = new AlternatingRows(this);
            GrayAreaBackColor = SystemColors.ControlDark;
            ColumnHeaderVisible = RowHeaderVisible = Protect = true;
            PrintInfo = new PrintInfo();
            PreviewRowInfo = new PreviewRowInfo(this);
            customFunctions.Clear();
            Charts.Clear();
            DataAutoHeadings = DataAutoSizeColumns = DataAutoCellTypes = true;
            HorizontalGridLine = VerticalGridLine = new GridLine(GridLineType.Flat);
            expandedRows.Clear();
            childViews.Clear();
            formulaResults?.Clear();
            Invalidate();
        }

        internal CellStore DataCells { get; private set; }
        public Cells Cells { get; private set; }
        public DocumentModels Models { get; private set; }
        public ColumnHeader ColumnHeader { get; private set; }
        public RowHeader RowHeader { get; private set; }
        public SheetCorner SheetCorner { get; private set; }
        public StyleInfo SheetCornerStyle
        {
            get => SheetCorner.DefaultStyle;
            set
            {
                SheetCorner.DefaultStyle.Changed -= OnStyleChanged;
                SheetCorner.DefaultStyle = value ?? new StyleInfo();
                SheetCorner.DefaultStyle.Changed += OnStyleChanged;
                Invalidate();
            }
        }
        private StyleInfo defaultStyle = new StyleInfo();

        /// <summary>The style under every cell's own; a style model follows the one put in its place.</summary>
        public StyleInfo DefaultStyle
        {
            get => defaultStyle;
            set
            {
                defaultStyle.Changed -= OnStyleChanged;
                defaultStyle = value ?? new StyleInfo();
                defaultStyle.Changed += OnStyleChanged;
                if (Models?.Style is BaseSheetStyleModel model) model.Defaults = defaultStyle;
                Invalidate();
            }
        }

        /// <summary>A change made on the default or corner style through its getter repaints the sheet.</summary>
        private void OnStyleChanged(object sender, EventArgs e) => Invalidate();

        /// <summary>The named style that is the default style; the sheet's own default style is DataAreaDefault.</summary>
        public string DefaultStyleName { get => (DefaultStyle as NamedStyle)?.Name ?? "DataAreaDefault"; set => DefaultStyle = NamedStyles[value] ?? NamedStyleCollection.DefaultStyles[value]; }
        public AlternatingRows AlternatingRows { get; private set; }
        private NamedStyleCollection namedStyles;

        /// <summary>The named styles the sheet's styles name: its grid's, shared by its sheets, unless the sheet is given its own.</summary>
        public NamedStyleCollection NamedStyles
        {
            get => namedStyles ?? Owner?.NamedStyles ?? (namedStyles = new NamedStyleCollection { Sheet = this });
            set
            {
                namedStyles = value;
                if (value != null) value.Sheet = this;
                Invalidate();
            }
        }

        /// <summary>A cell's value changed: one set, or a formula's result that followed it.</summary>
        public event SheetViewEventHandler CellChanged;

        /// <summary>A property of the sheet changed, as RaisePropertyChanged tells.</summary>
        public event SheetViewPropertyChangeEventHandler PropertyChanged;

        /// <summary>Raises CellChanged for a cell, or once for a block.</summary>
        public void RaiseCellChanged(int row, int column) => CellChanged?.Invoke(this, new SheetViewEventArgs(row, column));
        public void RaiseCellChanged(int row, int column, int rowCount, int columnCount) => RaiseCellChanged(row, column);

        /// <summary>Raises PropertyChanged for a property, by name.</summary>
        public void RaisePropertyChanged(string propertyName) => PropertyChanged?.Invoke(this, new SheetViewPropertyChangeEventArgs(propertyName));

        private readonly Dictionary<(int, int), object> formulaResults = new Dictionary<(int, int), object>();

        internal void OnCellsChanged(SheetDataModelEventArgs e)
        {
            if (CellChanged == null) return;
            if (e.Type == SheetDataModelEventType.CellsUpdated)
                for (int r = e.Row; r < e.Row + e.RowCount; r++)
                    for (int c = e.Column; c < e.Column + e.ColumnCount; c++) CellChanged(this, new SheetViewEventArgs(r, c));
            var formulaCells = new List<(int, int)>((Models.Data as DefaultSheetDataModel)?.FormulaCells ?? new (int, int)[0]);
            foreach (var column in columnAxis.Formulas)
                for (int r = 0; r < RowCount; r++) formulaCells.Add((r, column));
            foreach (var row in rowAxis.Formulas)
                for (int c = 0; c < ColumnCount; c++) formulaCells.Add((row, c));
            foreach (var cell in formulaCells)
            {
                var value = GetValue(cell.Item1, cell.Item2);
                if (formulaResults.TryGetValue(cell, out var before) && Equals(before, value)) continue;
                formulaResults[cell] = value;
                CellChanged(this, new SheetViewEventArgs(cell.Item1, cell.Item2));
            }
        }

        public HeaderAutoText RowHeaderAutoText
        {
            get => RowHeader.AutoText;
            set => RowHeader.AutoText = value;
        }

        public HeaderAutoText ColumnHeaderAutoText
        {
            get => ColumnHeader.AutoText;
            set { ColumnHeader.AutoText = value; Invalidate(); }
        }

        public PreviewRowInfo PreviewRowInfo { get; private set; }
        public ScrollingContentInfo ScrollingContentInfo { get; set; }

        /// <summary>Rows kept at the top while the others scroll.</summary>
        public int FrozenRowCount
        {
            get => frozenRowCount;
            set { frozenRowCount = value; Invalidate(); }
        }

        private int frozenRowCount;

        /// <summary>Whether a user may edit a sticky note in place.</summary>
        public bool AllowNoteEdit { get; set; }

        /// <summary>How many rows the column header band has.</summary>
        public int ColumnHeaderRowCount
        {
            get => ColumnHeader.RowCount;
            set { ColumnHeader.RowCount = value; Invalidate(); }
        }

        public int RowHeaderColumnCount
        {
            get => RowHeader.ColumnCount;
            set { RowHeader.ColumnCount = value; Invalidate(); }
        }

        /// <summary>Sets a data cell's text as its cell type reads it.</summary>
        public void SetText(int row, int column, string text) => Cells[row, column].Text = text;

        private DefaultSheetDataModel Calculating => Models.Data as DefaultSheetDataModel ?? new DefaultSheetDataModel();

        /// <summary>Whether formulas follow their cells at once; when off, they keep their results until a recalculation. Kept by the data model.</summary>
        public bool AutoCalculation { get => Calculating.AutoCalculation; set { Calculating.AutoCalculation = value; Invalidate(); } }

        /// <summary>Whether formulas that come back to their own cell are worked round, up to MaximumIterations times or until they change less than MaximumChange.</summary>
        public bool Iteration { get => Calculating.Iteration; set { Calculating.Iteration = value; Calculating.RecalculateAll(); } }
        public int MaximumIterations { get => Calculating.MaximumIterations; set { Calculating.MaximumIterations = value; Calculating.RecalculateAll(); } }
        public double MaximumChange { get => Calculating.MaximumChange; set { Calculating.MaximumChange = value; Calculating.RecalculateAll(); } }

        /// <summary>Works every formula out again.</summary>
        public void Recalculate() => RecalculateAll();

        public void RecalculateAll()
        {
            Calculating.RecalculateAll();
            Invalidate();
        }

        /// <summary>The header row whose labels are the column names (the column header's AutoTextIndex).</summary>
        public int ColumnHeaderAutoTextIndex
        {
            get => ColumnHeader.AutoTextRow;
            set { ColumnHeader.AutoTextIndex = value; Invalidate(); }
        }

        /// <summary>The label of a column in a row of the column header: the one set there, else (in the last row) its name or letters.</summary>
        public string GetColumnLabel(int headerRow, int column) =>
            headerRow == ColumnHeader.AutoTextRow ? GetColumnLabel(column) : ColumnHeader.Store.Find(headerRow, column)?.Value?.ToString();

        /// <summary>How many columns, counted from the first, reach the last one holding a value.</summary>
        public int NonEmptyColumnCount
        {
            get
            {
                for (int c = ColumnCount - 1; c >= 0; c--)
                    for (int r = 0; r < RowCount; r++)
                    {
                        var value = GetValue(r, c);
                        if (value != null && !(value is System.DBNull)) return c + 1;
                    }
                return 0;
            }
        }

        /// <summary>Empties a block of cells: their values and formulas, and (unless dataOnly) what is set on them.</summary>
        public void ClearRange(int row, int column, int rowCount, int columnCount, bool dataOnly)
        {
            for (int r = row; r < row + rowCount; r++)
                for (int c = column; c < column + columnCount; c++)
                {
                    if (FindFormula(r, c) != null) SetFormula(r, c, null);
                    // An empty cell stays as it is: it is not reported changed.
                    if (Models.Data.GetValue(r, c) != null) Models.Data.SetValue(r, c, null);
                    if (!dataOnly) DataCells.Remove(r, c);
                }
            Invalidate();
        }

        /// <summary>Sorts all the rows by the keys.</summary>
        public void SortRows(int row, int count, SortInfo[] sortInfo) => SortRange(row, 0, count, ColumnCount, true, sortInfo);

        /// <summary>Sorts the columns by the values in a row, up or down.</summary>
        public void SortColumns(int row, bool ascending) =>
            SortRange(0, 0, RowCount, ColumnCount, false, new[] { new SortInfo(row, ascending) });

        /// <summary>Rows kept in view at the bottom; the stand-in keeps the count.</summary>
        public int FrozenTrailingRowCount { get; set; }

        /// <summary>Whether the sheet is drawn with the system's themed look; the stand-in keeps it.</summary>
        public VisualStyles VisualStyles { get; set; }

        /// <summary>Whether rows may be grouped by dragging a column's heading to the group bar, and whether that bar shows above the column header.</summary>
        public bool AllowGroup { get; set; }

        public bool GroupBarVisible
        {
            get => groupBarVisible;
            set { groupBarVisible = value; Invalidate(); }
        }

        private bool groupBarVisible;

        /// <summary>How many selected blocks the sheet has.</summary>
        public int SelectionCount => Models.Selection.Count;

        /// <summary>How selected cells show: in the selection colours, through the grid's selection renderer, both or neither.</summary>
        public SelectionStyles SelectionStyle { get => selectionStyle; set { selectionStyle = value; Invalidate(); } }
        private SelectionStyles selectionStyle = SelectionStyles.Both;

        /// <summary>The colours of selected cells; empty keeps the cell's own.</summary>
        public Color SelectionBackColor { get => selectionBackColor; set { selectionBackColor = value; Invalidate(); } }
        public Color SelectionForeColor { get => selectionForeColor; set { selectionForeColor = value; Invalidate(); } }
        private Color selectionBackColor, selectionForeColor;

        /// <summary>What the user may select: one cell, one range or many; kept by the selection model.</summary>
        public SelectionPolicy SelectionPolicy { get => Models.Selection.SelectionPolicy; set => Models.Selection.SelectionPolicy = value; }
        public SelectionUnit SelectionUnit { get => Models.Selection.SelectionUnit; set => Models.Selection.SelectionUnit = value; }

        /// <summary>The skin last applied to the sheet.</summary>
        public SheetSkin ActiveSkin { get; set; }

        public Cell ActiveCell => Cells[ActiveRowIndex, ActiveColumnIndex];

        /// <summary>Columns kept in view at the left; the stand-in keeps the count.</summary>
        public int FrozenColumnCount { get; set; }

        /// <summary>Whether binding makes a column for each of the source's columns; otherwise BindDataColumn ties columns to fields.</summary>
        public bool AutoGenerateColumns
        {
            get => ((DefaultSheetDataModel)Models.Data).AutoGenerateColumns;
            set => ((DefaultSheetDataModel)Models.Data).AutoGenerateColumns = value;
        }

        /// <summary>Shows a field of the bound source in a column.</summary>
        public void BindDataColumn(int column, string dataField)
        {
            ((DefaultSheetDataModel)Models.Data).BindDataColumn(column, dataField);
            Invalidate();
        }

        /// <summary>Whether the bound sheet offers a new row at its end, which a value typed into it adds to the source.</summary>
        public bool DataAllowAddNew
        {
            get => GetDataView(false)?.AllowNew ?? false;
            set { if (GetDataView(false) != null) GetDataView(false).AllowNew = value; Invalidate(); }
        }
        public Row ActiveRow => Rows[ActiveRowIndex];
        public Column ActiveColumn => Columns[ActiveColumnIndex];

        public void SetValue(int row, int column, object value) => Cells[row, column].Value = value;
        public Color GrayAreaBackColor { get => grayAreaBackColor; set { grayAreaBackColor = value; Invalidate(); } }
        private Color grayAreaBackColor;
        public string SheetName { get; set; }
        public override string ToString() => SheetName;
        public ReferenceStyle ReferenceStyle { get; set; }
        public Columns Columns { get; private set; }
        public Rows Rows { get; private set; }
        public OperationMode OperationMode { get; set; }

        /// <summary>While set, locked cells refuse editing (and show the lock colours).</summary>
        public bool Protect { get => protect; set { protect = value; Invalidate(); } }
        private bool protect;
        public GridLine HorizontalGridLine { get => horizontalGridLine; set { horizontalGridLine = value; Invalidate(); } }
        public GridLine VerticalGridLine { get => verticalGridLine; set { verticalGridLine = value; Invalidate(); } }
        private GridLine horizontalGridLine, verticalGridLine;
        public bool DataAutoHeadings { get; set; }
        /// <summary>Whether bound columns take the width of their heading and data, as soon as they are bound.</summary>
        public bool DataAutoSizeColumns { get => dataAutoSizeColumns; set { dataAutoSizeColumns = value; SizeBoundColumns(); } }
        private bool dataAutoSizeColumns;

        private void SizeBoundColumns()
        {
            for (int c = 0; c < ColumnCount; c++) ShownColumnWidth(c);
        }
        public bool DataAutoCellTypes { get; set; }
        private bool columnHeaderVisible, rowHeaderVisible;

        public bool ColumnHeaderVisible
        {
            get => columnHeaderVisible;
            set { columnHeaderVisible = value; Invalidate(); }
        }

        public bool RowHeaderVisible
        {
            get => rowHeaderVisible;
            set { rowHeaderVisible = value; Invalidate(); }
        }
        private BaseSheetSelectionModel Selection => (BaseSheetSelectionModel)Models.Selection;

        /// <summary>The selected block at that index, or null.</summary>
        public CellRange GetSelection(int index) => Selection.Get(index);
        public void AddSelection(int row, int column, int rowCount, int columnCount) => Selection.AddSelection(row, column, rowCount, columnCount);
        public void RemoveSelection(int row, int column, int rowCount, int columnCount) => Selection.RemoveSelection(row, column, rowCount, columnCount);

        /// <summary>The text of a block: cells joined by tabs, rows by line breaks; GetClipValue gives the values as written.</summary>
        public string GetClip(int row, int column, int rowCount, int columnCount) =>
            Clip.Get(Cells, row, column, rowCount < 0 ? RowCount - row : rowCount, columnCount < 0 ? ColumnCount - column : columnCount, true);
        public string GetClipValue(int row, int column, int rowCount, int columnCount) =>
            Clip.Get(Cells, row, column, rowCount < 0 ? RowCount - row : rowCount, columnCount < 0 ? ColumnCount - column : columnCount, false);

        /// <summary>Puts tab and line separated text into a block, cell by cell, as far as both reach: SetClip as text the cell types read, SetClipValue as values.</summary>
        public void SetClip(int row, int column, int rowCount, int columnCount, string value) => Clip.Set(Cells, row, column, rowCount, columnCount, value, false);
        public void SetClipValue(int row, int column, int rowCount, int columnCount, string value) => Clip.Set(Cells, row, column, rowCount, columnCount, value, false);

        internal BaseSheetStyleModel StyleModel => (BaseSheetStyleModel)Models.Style;
        public PrintInfo PrintInfo { get; set; }
        internal readonly List<SheetChart> Charts = new List<SheetChart>();

        private readonly Dictionary<string, FarPoint.CalcEngine.FunctionInfo> customFunctions = new Dictionary<string, FarPoint.CalcEngine.FunctionInfo>();

        /// <summary>Lets this sheet's formulas call the function by its name.</summary>
        public void AddCustomFunction(FarPoint.CalcEngine.FunctionInfo function)
        {
            customFunctions[function.Name.ToUpperInvariant()] = function;
            Invalidate();
        }

        internal FarPoint.CalcEngine.FunctionInfo FindCustomFunction(string name) =>
            customFunctions.TryGetValue(name, out var f) ? f : null;

        /// <summary>The width that shows the column's heading and every cell whole.</summary>
        public int GetPreferredColumnWidth(int column) => GetPreferredColumnWidth(column, false);

        /// <summary>The width that shows every cell of the column whole, and its heading unless ignoreHeaders.</summary>
        public int GetPreferredColumnWidth(int column, bool ignoreHeaders)
        {
            var font = DefaultStyle.Font ?? Owner?.Font ?? System.Windows.Forms.Control.DefaultFont;
            int width = ignoreHeaders ? 0 : System.Windows.Forms.TextRenderer.MeasureText(GetColumnLabel(column) ?? "", font).Width + 4;
            for (int r = 0; r < RowCount; r++)
                if (FindSpan(r, column) == null) width = System.Math.Max(width, GetPreferredCellSize(r, column).Width);
            return width;
        }

        /// <summary>The size that shows a cell whole, as its cell type measures it, with its border and padding.</summary>
        public Size GetPreferredCellSize(int row, int column)
        {
            var info = DataCells.Find(row, column);
            var font = info?.Font ?? columnAxis.Find(column)?.Font ?? DefaultStyle.Font ?? Owner?.Font ?? System.Windows.Forms.Control.DefaultFont;
            var appearance = new Appearance { Font = font };
            var type = (FarPoint.Win.Spread.CellType.IRenderer)GetCellType(row, column) ?? new GeneralCellType();
            Size size;
            using (var bitmap = new Bitmap(1, 1))
            using (var g = Graphics.FromImage(bitmap)) size = type.GetPreferredSize(g, Size.Empty, appearance, GetValue(row, column), 1f);
            var inset = (info?.Border ?? GetStyle(row, column).Border)?.Inset;
            var padding = info?.Padding;
            return new Size(size.Width + 4 + (inset?.Left + inset?.Right ?? 0) + (padding?.Left + padding?.Right ?? 0),
                size.Height + (inset?.Top + inset?.Bottom ?? 0) + (padding?.Top + padding?.Bottom ?? 0));
        }

        /// <summary>The height that shows each cell of the row in its font.</summary>
        public int GetPreferredRowHeight(int row)
        {
            var font = DefaultStyle.Font ?? Owner?.Font ?? System.Windows.Forms.Control.DefaultFont;
            int height = 0;
            for (int c = 0; c < ColumnCount; c++)
                height = System.Math.Max(height, System.Windows.Forms.TextRenderer.MeasureText(GetText(row, c) ?? "",
                    DataCells.Find(row, c)?.Font ?? columnAxis.Find(c)?.Font ?? font).Height);
            return height + 4;
        }

        /// <summary>
        /// Sorts the rows (byRows) or columns of a block by the keys the sort infos name, moving
        /// each row's values and formulas with it. Empty entries of the array are passed over, and
        /// so is a bound sheet's empty row for a new record.
        /// </summary>
        public void SortRange(int row, int column, int rowCount, int columnCount, bool byRows, SortInfo[] sorts)
        {
            var view = (Models.Data as DefaultSheetDataModel)?.View;
            if (view != null && view.AllowNew && row + rowCount > view.Count) rowCount = System.Math.Max(0, view.Count - row);
            int lines = byRows ? rowCount : columnCount, width = byRows ? columnCount : rowCount;
            (int, int) At(int line, int i) => byRows ? (row + line, column + i) : (row + i, column + line);
            var keys = new List<SortInfo>();
            foreach (var sort in sorts) if (sort != null) keys.Add(sort);
            var order = new List<int>();
            for (int i = 0; i < lines; i++) order.Add(i);
            var snapshot = new object[lines][];
            for (int line = 0; line < lines; line++)
            {
                snapshot[line] = new object[keys.Count];
                for (int k = 0; k < keys.Count; k++)
                {
                    var (r, c) = byRows ? (row + line, keys[k].Index) : (keys[k].Index, column + line);
                    snapshot[line][k] = GetValue(r, c);
                }
            }
            order.Sort((a, b) =>
            {
                for (int k = 0; k < keys.Count; k++)
                {
                    object x = snapshot[a][k], y = snapshot[b][k];
                    bool own = keys[k].Comparer != System.Collections.Comparer.Default;
                    // With the plain order, blank cells go after the others in both directions.
                    if (!own && Blank(x) != Blank(y)) return Blank(x) ? 1 : -1;
                    int result = own ? keys[k].Comparer.Compare(x, y) : CompareValues(x, y);
                    if (result != 0) return keys[k].Ascending ? result : -result;
                }
                return a.CompareTo(b);
            });
            var moved = new (object, string)[lines, width];
            for (int line = 0; line < lines; line++)
                for (int i = 0; i < width; i++)
                {
                    var (r, c) = At(order[line], i);
                    moved[line, i] = (FindFormula(r, c) == null ? Models.Data.GetValue(r, c) : null, FindFormula(r, c));
                }
            for (int line = 0; line < lines; line++)
                for (int i = 0; i < width; i++)
                {
                    var (r, c) = At(line, i);
                    // A cell that keeps its value (an empty one stays empty) is not written, nor reported changed.
                    if (moved[line, i].Item2 == null && FindFormula(r, c) == null && Equals(Models.Data.GetValue(r, c), moved[line, i].Item1)) continue;
                    Models.Data.SetValue(r, c, moved[line, i].Item1);
                    if (moved[line, i].Item2 != null || FindFormula(r, c) != null) SetFormula(r, c, moved[line, i].Item2);
                }
            // The row filter hides the rows that fail it where they now stand.
            (rowFilter as BaseRowFilter)?.Apply();
            Invalidate();
        }

        private static bool Blank(object value) => value == null || value is DBNull || value as string == "";

        /// <summary>The plain order of two cell values: numbers of any type as numbers, values of one type by their own order, else their text.</summary>
        private static int CompareValues(object x, object y)
        {
            bool Numeric(object v) => v is byte || v is sbyte || v is short || v is ushort || v is int || v is uint || v is long || v is ulong || v is float || v is double || v is decimal;
            if (Blank(x) || Blank(y)) return Blank(x) == Blank(y) ? 0 : Blank(x) ? -1 : 1;
            if (Numeric(x) && Numeric(y)) return Convert.ToDouble(x).CompareTo(Convert.ToDouble(y));
            if (x.GetType() == y.GetType() && x is IComparable comparable) return comparable.CompareTo(y);
            return string.Compare(x.ToString(), y.ToString(), StringComparison.CurrentCulture);
        }

        private int autoSortColumn = -1;
        private bool autoSortAscending;

        /// <summary>Sorts every row by a column, ascending first and then each time the other way.</summary>
        internal void AutoSort(int column) => AutoSortColumn(column, column != autoSortColumn || !autoSortAscending, true);

        /// <summary>Sorts every row by a column as a click on its header does; its header then shows the order's arrow, where showIndicator lets it.</summary>
        public void AutoSortColumn(int column) => AutoSortColumn(column, true, true);
        public void AutoSortColumn(int column, bool ascending) => AutoSortColumn(column, ascending, true);

        public void AutoSortColumn(int column, bool ascending, bool showIndicator)
        {
            autoSortAscending = ascending;
            autoSortColumn = column;
            SortRange(0, 0, RowCount, ColumnCount, true, new[] { new SortInfo(column, ascending, null) });
            for (int c = 0; c < ColumnCount; c++)
                if (columnAxis.Find(c)?.SortIndicator != SortIndicator.None && columnAxis.Find(c) != null) columnAxis.Get(c).SortIndicator = SortIndicator.None;
            if (showIndicator) columnAxis.Get(column).SortIndicator = ascending ? SortIndicator.Ascending : SortIndicator.Descending;
            Invalidate();
        }

        public void SetColumnAllowAutoSort(int column, bool value) => Columns[column].AllowAutoSort = value;
        public void SetColumnAllowAutoSort(int column, int count, bool value) => Columns[column, column + count - 1].AllowAutoSort = value;
        public bool GetColumnAllowAutoSort(int column) => Columns[column].AllowAutoSort;
        public SortIndicator GetColumnSortIndicator(int column) => Columns[column].SortIndicator;
        public void SetColumnSortIndicator(int column, SortIndicator value) => Columns[column].SortIndicator = value;
        public bool GetColumnShowSortIndicator(int column) => Columns[column].ShowSortIndicator;
        public void SetColumnShowSortIndicator(int column, bool value) => Columns[column].ShowSortIndicator = value;
        public void SetColumnShowSortIndicator(int column, int count, bool value) => Columns[column, column + count - 1].ShowSortIndicator = value;

        /// <summary>The scale the sheet is shown at: its sizes and fonts grow or shrink by it.</summary>
        public float ZoomFactor
        {
            get => zoomFactor;
            set { zoomFactor = value; Invalidate(); }
        }

        private float zoomFactor = 1f;

        public int ActiveRowIndex { get; private set; }
        public int ActiveColumnIndex { get; private set; }

        public void SetActiveCell(int row, int column)
        {
            ActiveRowIndex = row;
            ActiveColumnIndex = column;
            Invalidate();
            Owner?.OnActiveCellChanged();
        }

        /// <summary>For a child sheet: the relation and the parent row it shows.</summary>
        public string ParentRelationName { get; private set; }
        public int ParentRowIndex { get; private set; }

        public object DataSource
        {
            get => (Models.Data as DefaultSheetDataModel)?.DataSource;
            set
            {
                // A new source starts without the old one's child sheets.
                expandedRows.Clear();
                childViews.Clear();
                ((DefaultSheetDataModel)Models.Data).DataSource = value;
                SizeBoundColumns();
                Invalidate();
            }
        }

        public string DataMember
        {
            get => (Models.Data as DefaultSheetDataModel)?.DataMember;
            set { ((DefaultSheetDataModel)Models.Data).DataMember = value; SizeBoundColumns(); Invalidate(); }
        }

        public int RowCount
        {
            get => Models.Data.RowCount;
            set { Models.Data.RowCount = value; Invalidate(); }
        }

        /// <summary>How many columns the sheet has; a new count raises ModelUpdated on the column axis.</summary>
        public int ColumnCount
        {
            get => Models.Data.ColumnCount;
            set
            {
                bool changed = value != Models.Data.ColumnCount;
                Models.Data.ColumnCount = value;
                if (changed) columnAxis.Raise(SheetAxisModelEventType.ModelUpdated, -1, -1);
                Invalidate();
            }
        }

        /// <summary>The DataView the sheet is bound to.</summary>
        public DataView GetDataView(bool create) => (Models.Data as DefaultSheetDataModel)?.View;

        public void SetColumnWidth(int column, float width) => Columns[column].Width = width;
        public void SetRowHeight(int row, float height) => Rows[row].Height = height;

        /// <summary>
        /// A column's width; a bound column with no width of its own is sized to its heading and
        /// first values while DataAutoSizeColumns is on.
        /// </summary>
        internal int ShownColumnWidth(int column)
        {
            var d = Models.Data as DefaultSheetDataModel;
            if (DataAutoSizeColumns && d?.View != null && !columnAxis.IsSet(column) && d.GetColumnName(column) != null)
            {
                var font = DefaultStyle.Font ?? Owner?.Font ?? System.Windows.Forms.Control.DefaultFont;
                int width = System.Windows.Forms.TextRenderer.MeasureText(GetColumnLabel(column) ?? "", font).Width;
                for (int r = 0; r < System.Math.Min(RowCount, 100); r++)
                    width = System.Math.Max(width, System.Windows.Forms.TextRenderer.MeasureText(GetText(r, column) ?? "", DataCells.Find(r, column)?.Font ?? font).Width);
                if (columnAxis.Find(column)?.Visible != false) columnAxis.Get(column).Size = System.Math.Min(width + 8, 300);
            }
            return Outlined(false, column) ? 0 : Zoom(columnAxis.GetSize(column));
        }

        internal int ShownRowHeight(int row) => Folded(row) || FilteredAway(row) || Outlined(true, row) ? 0 : Zoom(rowAxis.GetSize(row));

        /// <summary>A size as the sheet's zoom shows it.</summary>
        internal int Zoom(int size) => ZoomFactor == 1f ? size : (int)(size * ZoomFactor);

        /// <summary>A font as the sheet's zoom shows it.</summary>
        internal Font Zoom(Font font) => ZoomFactor == 1f || font == null ? font : new Font(font.FontFamily, font.Size * ZoomFactor, font.Style, font.Unit);
        internal int RowHeaderWidth
        {
            get
            {
                int width = 0;
                for (int c = 0; RowHeaderVisible && c < RowHeader.ColumnCount; c++) width += Zoom(RowHeader.Axis.GetSize(c));
                return width;
            }
        }
        internal int ColumnHeaderHeight
        {
            get
            {
                int height = 0;
                for (int r = 0; ColumnHeaderVisible && r < ColumnHeader.RowCount; r++) height += Zoom(ColumnHeader.Axis.GetSize(r));
                return height;
            }
        }

        /// <summary>The style a data cell is drawn with.</summary>
        internal StyleInfo GetStyle(int row, int column) => Models.Style.GetCompositeInfo(row, column, -1, null);
        internal CellRange FindSpan(int row, int column) => ((BaseSheetSpanModel)Models.Span).Find(row, column) ?? FindMerge(row, column) ?? FindRowMerge(row, column);
        /// <summary>A row's back colour; a row with none of its own takes the default row's.</summary>
        internal Color RowBackColor(int row) => rowAxis.Find(row) is AxisInfo own && !own.BackColor.IsEmpty ? own.BackColor : rowAxis.Find(-1).BackColor;
        internal AxisInfo FindColumn(int column) => columnAxis.Find(column);

        /// <summary>The grid that shows this sheet, directly or as a child of one of its sheets.</summary>
        internal FpSpread Owner
        {
            get => owner ?? parentView?.Owner;
            set => owner = value;
        }

        internal void Invalidate() => Owner?.Invalidate();

        /// <summary>
        /// A cell's value: a formula's result where the cell holds one (or its column or row does, its
        /// relative references then counting from the cell's row or column), else the model's value.
        /// </summary>
        public object GetValue(int row, int column)
        {
            var formula = FindFormula(row, column);
            if (formula != null)
                return Models.Data is DefaultSheetDataModel model && model.Sheet == this ? model.GetValue(row, column) : Evaluator.Evaluate(this, row, column, formula);
            var columnFormula = columnAxis.Find(column)?.Formula;
            if (columnFormula != null && row < RowCount) return Evaluator.Evaluate(this, row, column, columnFormula, row);
            var rowFormula = rowAxis.Find(row)?.Formula;
            if (rowFormula != null && column < ColumnCount) return Evaluator.Evaluate(this, row, column, rowFormula, 0, column);
            return Models.Data.GetValue(row, column);
        }

        /// <summary>A data cell's own formula, held by the model where it can hold formulas; null where there is none.</summary>
        internal string FindFormula(int row, int column)
        {
            var formula = Models.Data is IExpressionSupport expressions ? expressions.GetFormula(row, column) : DataCells.Find(row, column)?.Formula;
            return string.IsNullOrEmpty(formula) ? null : formula;
        }

        /// <summary>A data cell's formula, or "" where it has none.</summary>
        public string GetFormula(int row, int column) => FindFormula(row, column) ?? "";

        /// <summary>Gives a data cell a formula (null or "" takes it away).</summary>
        public void SetFormula(int row, int column, string formula)
        {
            if (string.IsNullOrEmpty(formula)) formula = null;
            if (Models.Data is IExpressionSupport expressions) expressions.SetFormula(row, column, formula);
            else if (formula != null || DataCells.Find(row, column) != null) DataCells.Get(row, column).Formula = formula;
            Invalidate();
        }

        public BaseCellType GetCellType(int row, int column) =>
            DataCells.Find(row, column)?.CellType ?? columnAxis.Find(column)?.CellType ?? GetStyle(row, column).CellType;

        /// <summary>The text of a cell: its value as its cell type (or its column's) shows it.</summary>
        public string GetText(int row, int column)
        {
            var type = GetCellType(row, column);
            var value = GetValue(row, column);
            return type != null ? type.Format(value) : value?.ToString();
        }

        /// <summary>
        /// The label a column header cell of the last header row shows: a set value (a span's from
        /// its first cell), else the bound column's name, else the column letter.
        /// </summary>
        internal string GetColumnLabel(int column)
        {
            var span = ColumnHeader.Spans.Find(ColumnHeader.AutoTextRow, column);
            var set = (span != null ? ColumnHeader.Store.Find(span.Row, span.Column) : ColumnHeader.Store.Find(ColumnHeader.AutoTextRow, column))?.Value;
            if (set != null) return set.ToString();
            var bound = Models.Data as DefaultSheetDataModel ?? (Models.Data as GroupDataModel)?.TargetModel as DefaultSheetDataModel;
            var name = DataAutoHeadings ? bound?.GetColumnName(column) : null;
            if (name != null) return name;
            return ColumnHeader.AutoText == HeaderAutoText.Blank ? null : ColumnHeader.AutoText == HeaderAutoText.Numbers ? (column + StartingColumnNumber).ToString() : ColumnLetters(column);
        }

        /// <summary>A column's letters, counted from StartingColumnNumber.</summary>
        private string ColumnLetters(int column) => Cell.Letters(column + StartingColumnNumber - 1);

        /// <summary>What a row header cell shows: a set value, else in the band's AutoTextIndex column the row number (or letters).</summary>
        public string GetRowLabel(int row, int column)
        {
            var set = RowHeader.Store.Find(row, column)?.Value;
            if (set != null) return set.ToString();
            return RowHeader.AutoText == HeaderAutoText.Blank || column != RowHeader.AutoTextColumn ? null
                : RowHeader.AutoText == HeaderAutoText.Letters ? Cell.Letters(row + StartingRowNumber - 1) : (row + StartingRowNumber).ToString();
        }

        /// <summary>Whether any relation of the bound table has rows under this row.</summary>
        internal bool HasChildRows(int row)
        {
            if (!(Models.Data is DefaultSheetDataModel d) || d.View == null) return false;
            return d.HasChildRows(row);
        }

        public bool IsRowExpanded(int row) => expandedRows.Contains(row);

        /// <summary>The child sheets of the expanded rows, in row order.</summary>
        internal IEnumerable<SheetView> ShownChildViews() =>
            childViews.Where(v => expandedRows.Contains(v.Key.Item1)).OrderBy(v => v.Key).Select(v => v.Value);

        /// <summary>
        /// Shows or hides the child sheets of a row. A child sheet is made the first time its row
        /// is expanded, bound to the row's child rows, and handed to the grid's ChildViewCreated.
        /// </summary>
        public void ExpandRow(int row, bool expand)
        {
            if (expand && HasChildRows(row))
            {
                var d = (DefaultSheetDataModel)Models.Data;
                for (int i = 0; i < d.ChildRelationCount; i++) GetChildView(row, i);
                expandedRows.Add(row);
            }
            else expandedRows.Remove(row);
            Invalidate();
        }

        /// <summary>The child sheet of a row for the relation at that index.</summary>
        public SheetView GetChildView(int row, int relationIndex)
        {
            if (childViews.TryGetValue((row, relationIndex), out var child)) return child;
            var d = Models.Data as DefaultSheetDataModel;
            if (d?.View == null || relationIndex >= d.ChildRelationCount) return null;
            child = new SheetView { parentView = this, SheetName = d.GetChildRelation(relationIndex), ParentRelationName = d.GetChildRelation(relationIndex), ParentRowIndex = row };
            var childModel = (DefaultSheetDataModel)child.Models.Data;
            childModel.DataSource = d.GetChildRows(row, relationIndex);
            childModel.Parent = d;
            childModel.ParentRelationName = d.GetChildRelation(relationIndex);
            childModel.ParentRowIndex = row;
            childViews[(row, relationIndex)] = child;
            Owner?.OnChildViewCreated(new ChildViewCreatedEventArgs(child));
            return child;
        }

        /// <summary>The child sheets shown under an expanded row, in relation order.</summary>
        internal IEnumerable<SheetView> GetExpandedChildren(int row)
        {
            if (!expandedRows.Contains(row)) yield break;
            for (int i = 0; childViews.TryGetValue((row, i), out var child); i++) yield return child;
        }

        void ISupportInitialize.BeginInit() { }
        void ISupportInitialize.EndInit() { }
    }

    /// <summary>The sheets of a grid.</summary>
    public class SheetViewCollection : ICollection
    {
        private readonly FpSpread owner;
        private readonly List<SheetView> sheets = new List<SheetView>();

        internal SheetViewCollection(FpSpread owner) => this.owner = owner;

        /// <summary>How many sheets the grid has; a larger count adds empty sheets, a smaller one drops the last.</summary>
        public int Count
        {
            get => sheets.Count;
            set
            {
                while (sheets.Count > value) sheets.RemoveAt(sheets.Count - 1);
                while (sheets.Count < value) Add(new SheetView { SheetName = "Sheet" + (sheets.Count + 1) });
                owner.Invalidate();
            }
        }

        public SheetView this[int index] => sheets[index];

        /// <summary>Raised before and after a sheet is added or removed.</summary>
        public event CollectionChangeEventHandler Changing, Changed;

        private void Change(CollectionChangeAction action, SheetView sheet, Action change)
        {
            Changing?.Invoke(this, new CollectionChangeEventArgs(action, sheet));
            change();
            owner.Invalidate();
            Changed?.Invoke(this, new CollectionChangeEventArgs(action, sheet));
        }

        public void Add(SheetView sheet) => Insert(sheets.Count, sheet);

        /// <summary>Puts a sheet in at an index; one without a name is named SheetN after its place.</summary>
        public void Insert(int index, SheetView sheet) => Change(CollectionChangeAction.Add, sheet, () =>
        {
            sheet.Owner = owner;
            if (sheet.SheetName == null) sheet.SheetName = "Sheet" + (sheets.Count + 1);
            sheets.Insert(Math.Min(index, sheets.Count), sheet);
        });

        public void AddRange(SheetView[] sheets)
        {
            foreach (var sheet in sheets) Add(sheet);
        }

        public void AddRange(ICollection sheets)
        {
            foreach (SheetView sheet in sheets) Add(sheet);
        }

        public void Remove(SheetView sheet)
        {
            if (sheets.Contains(sheet)) Change(CollectionChangeAction.Remove, sheet, () => sheets.Remove(sheet));
        }

        public void RemoveAt(int index) => Remove(sheets[index]);

        /// <summary>Takes every sheet out.</summary>
        public void Clear() => Change(CollectionChangeAction.Refresh, null, sheets.Clear);

        public bool Contains(SheetView sheet) => sheets.Contains(sheet);
        public int IndexOf(SheetView sheet) => sheets.IndexOf(sheet);
        public void CopyTo(SheetView[] array, int index) => sheets.CopyTo(array, index);
        void ICollection.CopyTo(Array array, int index) => ((ICollection)sheets).CopyTo(array, index);
        bool ICollection.IsSynchronized => false;
        object ICollection.SyncRoot => this;

        /// <summary>The sheet of that name, or null.</summary>
        public SheetView Find(string name) => sheets.Find(s => s.SheetName == name);

        public IEnumerator GetEnumerator() => sheets.GetEnumerator();

        /// <summary>Shows another grid's sheet here too, leaving it owned by its grid.</summary>
        internal void Show(SheetView sheet) => sheets.Add(sheet);
    }
}
