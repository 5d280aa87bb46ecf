// Part of the stand-in for the grid control library (shared/STANDIN.md): the data models.
using System.Collections.Generic;
using System.Data;

namespace FarPoint.Win.Spread.Model
{
    public enum SheetDataModelEventType { CellsUpdated, RowsAdded, RowsRemoved, ColumnsAdded, ColumnsRemoved, ModelUpdated, ModelChanged = ModelUpdated }

    public delegate void SheetDataModelEventHandler(object sender, SheetDataModelEventArgs e);

    /// <summary>Tells which block of a data model changed, or that all of it did.</summary>
    public class SheetDataModelEventArgs : System.EventArgs
    {
        public SheetDataModelEventArgs(int row, int column, int rowCount, int columnCount, SheetDataModelEventType type)
        {
            Row = row;
            Column = column;
            RowCount = rowCount;
            ColumnCount = columnCount;
            Type = type;
        }

        public int Row { get; }
        public int Column { get; }
        public int RowCount { get; }
        public int ColumnCount { get; }
        public SheetDataModelEventType Type { get; }
    }

    /// <summary>The source of a sheet's cell values, notes and tags, and of its size.</summary>
    public interface ISheetDataModel
    {
        int RowCount { get; set; }
        int ColumnCount { get; set; }
        object GetValue(int row, int column);
        void SetValue(int row, int column, object value);
        string GetNote(int row, int column);
        void SetNote(int row, int column, string value);
        object GetTag(int row, int column);
        void SetTag(int row, int column, object value);
        bool IsEditable(int row, int column);
        bool IsEmpty();
        bool IsRowUsed(int row);
        event SheetDataModelEventHandler Changed;
    }

    /// <summary>A model that holds formulas; reading a formula cell's value computes it.</summary>
    public interface IExpressionSupport
    {
        string GetFormula(int row, int column);
        void SetFormula(int row, int column, string value);
        FarPoint.CalcEngine.Expression GetExpression(int row, int column);
        void SetExpression(int row, int column, FarPoint.CalcEngine.Expression expression);
        ReferenceStyle ReferenceStyle { get; set; }
    }

    /// <summary>A model whose blocks of cells can be added, removed, cleared, copied, moved and swapped.</summary>
    public interface IRangeSupport
    {
        void AddColumns(int column, int count);
        void AddRows(int row, int count);
        void RemoveColumns(int column, int count);
        void RemoveRows(int row, int count);
        void Clear(int row, int column, int rowCount, int columnCount);
        void Copy(int fromRow, int fromColumn, int toRow, int toColumn, int rowCount, int columnCount);
        void Move(int fromRow, int fromColumn, int toRow, int toColumn, int rowCount, int columnCount);
        void Swap(int row1, int column1, int row2, int column2, int rowCount, int columnCount);
    }

    /// <summary>A model that knows how far its data reaches.</summary>
    public interface INonEmptyCells
    {
        /// <summary>The row after the last one holding a value or a formula.</summary>
        int NonEmptyRowCount { get; }

        /// <summary>The column after the last one holding a value or a formula.</summary>
        int NonEmptyColumnCount { get; }
    }

    /// <summary>
    /// Holds the values of an unbound sheet, or reads and writes the rows of the DataView that
    /// DataSource and DataMember name. A view that allows new rows shows one blank row at its end.
    /// </summary>
    /// <summary>The root of the sheet data models: cells with values, notes and tags, how far the data reaches, and Changed.</summary>
    public abstract class BaseSheetDataModel : ISheetDataModel
    {
        public abstract int RowCount { get; set; }
        public abstract int ColumnCount { get; set; }
        public abstract object GetValue(int row, int column);
        public abstract void SetValue(int row, int column, object value);
        /// <summary>Sets a value for the change that id names; the stand-in keeps no record of the id.</summary>
        public virtual void SetValue(int row, int column, object value, System.Guid id) => SetValue(row, column, value);
        public abstract string GetNote(int row, int column);
        public abstract void SetNote(int row, int column, string value);
        public abstract object GetTag(int row, int column);
        public abstract void SetTag(int row, int column, object value);

        /// <summary>The row after the last one holding a value or a formula.</summary>
        public abstract int NonEmptyRowCount { get; }

        /// <summary>The column after the last one holding a value or a formula.</summary>
        public virtual int NonEmptyColumnCount
        {
            get
            {
                for (int c = ColumnCount - 1; c >= 0; c--)
                    for (int r = 0; r < NonEmptyRowCount; r++)
                        if (GetValue(r, c) != null && !(GetValue(r, c) is System.DBNull)) return c + 1;
                return 0;
            }
        }

        /// <summary>Whether a cell's value may be set (a computed one may not).</summary>
        public virtual bool IsEditable(int row, int column) => true;

        /// <summary>Whether no cell holds anything.</summary>
        public virtual bool IsEmpty() => NonEmptyRowCount == 0;

        /// <summary>Whether a cell of the row holds a value.</summary>
        public virtual bool IsRowUsed(int row) => Used(this, row, row + 1);

        /// <summary>Whether a cell of the rows start..end-1 of a model holds a value.</summary>
        internal static bool Used(ISheetDataModel model, int start, int end)
        {
            for (int r = start; r < end; r++)
                for (int c = 0; c < model.ColumnCount; c++)
                    if (model.GetValue(r, c) != null && !(model.GetValue(r, c) is System.DBNull)) return true;
            return false;
        }

        public event SheetDataModelEventHandler Changed;

        protected virtual void OnChanged(SheetDataModelEventArgs e) => Changed?.Invoke(this, e);
    }

    public partial class DefaultSheetDataModel : BaseSheetDataModel, IExpressionSupport, INonEmptyCells, IRangeSupport
    {
        private readonly Dictionary<(int, int), object> values = new Dictionary<(int, int), object>();
        private readonly Dictionary<(int, int), object> formulas = new Dictionary<(int, int), object>();
        private readonly Dictionary<(int, int), object> notes = new Dictionary<(int, int), object>();
        private readonly Dictionary<(int, int), object> tags = new Dictionary<(int, int), object>();

        /// <summary>The sheet the model belongs to, whose cells its formulas refer to.</summary>
        internal SheetView Sheet;
        private object dataSource;
        private string dataMember;
        private int rowCount, columnCount, extraRows;

        /// <summary>For a bound sheet: the table column each sheet column shows, -1 for an unbound column.</summary>
        private List<int> columns;

        public DefaultSheetDataModel(int rowCount, int columnCount)
        {
            this.rowCount = rowCount;
            this.columnCount = columnCount;
        }

        public DefaultSheetDataModel() : this(0, 0) { }

        /// <summary>A model bound to a data set's first table (or the member it names).</summary>
        public DefaultSheetDataModel(DataSet dataSet) : this(dataSet, null) { }

        public DefaultSheetDataModel(DataSet dataSet, string dataMember)
        {
            this.dataMember = dataMember;
            DataSource = dataSet;
        }

        public DefaultSheetDataModel(DataTable table) => DataSource = table;

        /// <summary>A model bound to a list of items of a type: a row for each item, a column for a simple item or for each property.</summary>
        public DefaultSheetDataModel(System.Collections.IList list, System.Type itemType)
        {
            ItemType = itemType;
            DataSource = ListTable(list, itemType);
        }

        public DefaultSheetDataModel(System.ComponentModel.IListSource source, System.Type itemType) : this(source.GetList(), itemType) { }

        public object DataSource
        {
            get => dataSource;
            set { dataSource = value; Bind(); }
        }

        public string DataMember
        {
            get => dataMember;
            set { dataMember = value; Bind(); }
        }

        /// <summary>The view the sheet is bound to, or null when it is unbound.</summary>
        internal DataView View { get; private set; }

        private void Bind()
        {
            extraRows = 0;
            // A new source starts without the notes set on the old one's rows.
            notes.Clear();
            switch (dataSource)
            {
                case DataSet set:
                    View = (string.IsNullOrEmpty(dataMember) ? (set.Tables.Count > 0 ? set.Tables[0] : null) : set.Tables[dataMember])?.DefaultView;
                    break;
                case DataTable table:
                    View = table.DefaultView;
                    break;
                case DataView view:
                    View = view;
                    break;
                case System.Collections.IList list:
                    // A list binds as a table of its items: a row each, a column for a simple item or for each property.
                    ItemType = ItemType ?? (list.GetType().IsArray ? list.GetType().GetElementType()
                        : list.GetType().IsGenericType ? list.GetType().GetGenericArguments()[0] : list.Count > 0 ? list[0]?.GetType() : null);
                    View = ListTable(list, ItemType).DefaultView;
                    break;
                default:
                    View = null;
                    break;
            }
            if (watched != null) watched.ListChanged -= OnListChanged;
            watched = View;
            if (View != null) View.ListChanged += OnListChanged;
            columns = new List<int>();
            for (int c = 0; View != null && c < (AutoGenerateColumns ? View.Table.Columns.Count : columnCount); c++) columns.Add(AutoGenerateColumns ? c : -1);
            OnChanged(new SheetDataModelEventArgs(-1, -1, -1, -1, SheetDataModelEventType.ModelChanged));
        }

        private DataView watched;

        /// <summary>A change of the bound rows made elsewhere shows on the sheet.</summary>
        private void OnListChanged(object sender, System.ComponentModel.ListChangedEventArgs e) =>
            OnChanged(new SheetDataModelEventArgs(-1, -1, -1, -1, SheetDataModelEventType.ModelChanged));

        /// <summary>Whether binding makes a column for each of the source's columns.</summary>
        public bool AutoGenerateColumns { get; set; } = true;

        /// <summary>Ties a column of the sheet to a field of the bound source.</summary>
        internal void BindDataColumn(int column, string dataField)
        {
            while (columns.Count <= column) columns.Add(-1);
            columns[column] = View?.Table.Columns.IndexOf(dataField) ?? -1;
        }

        private int TableColumn(int column) => View != null && column >= 0 && column < columns.Count ? columns[column] : -1;

        private int BoundRows => View.Count + unboundRows.Count + (View.AllowNew ? 1 : 0);

        /// <summary>The model rows of a bound model that belong to no row of the source, in order.</summary>
        private readonly List<int> unboundRows = new List<int>();

        /// <summary>The source row a model row shows, or -1 for an unbound row.</summary>
        internal int DataRow(int row)
        {
            if (View == null || row < 0 || unboundRows.Contains(row)) return -1;
            int data = row - unboundRows.FindAll(u => u < row).Count;
            return data < View.Count ? data : -1;
        }

        /// <summary>Rows beyond the bound ones are kept here, as in an unbound sheet.</summary>
        /// <summary>How many rows the model has; a change raises Changed as rows added or removed at the end.</summary>
        public override int RowCount
        {
            get => View == null ? rowCount : BoundRows + extraRows;
            set
            {
                int before = RowCount;
                if (View == null) rowCount = value; else extraRows = System.Math.Max(0, value - BoundRows);
                if (RowCount != before)
                    OnChanged(new SheetDataModelEventArgs(System.Math.Min(before, RowCount), -1, System.Math.Abs(RowCount - before), -1, RowCount > before ? SheetDataModelEventType.RowsAdded : SheetDataModelEventType.RowsRemoved));
            }
        }

        public override int ColumnCount
        {
            get => View == null ? columnCount : columns.Count;
            set
            {
                int before = ColumnCount;
                if (View == null) columnCount = value;
                else
                {
                    while (columns.Count < value) columns.Add(-1);
                    if (columns.Count > value) columns.RemoveRange(value, columns.Count - value);
                }
                if (ColumnCount != before)
                    OnChanged(new SheetDataModelEventArgs(-1, System.Math.Min(before, ColumnCount), -1, System.Math.Abs(ColumnCount - before), ColumnCount > before ? SheetDataModelEventType.ColumnsAdded : SheetDataModelEventType.ColumnsRemoved));
            }
        }

        private bool IsBound(int row, int column) => DataRow(row) >= 0 && TableColumn(column) >= 0;

        /// <summary>A cell's value; a formula cell's is computed, and a bound cell holding no value (DBNull) has none (null).</summary>
        public override object GetValue(int row, int column)
        {
            if (Sheet != null && formulas.TryGetValue((row, column), out var formula)) return Computed(row, column, (string)formula);
            if (IsBound(row, column))
            {
                var bound = View[DataRow(row)][TableColumn(column)];
                return bound is System.DBNull ? null : bound;
            }
            return values.TryGetValue((row, column), out var value) ? value : null;
        }

        public override void SetValue(int row, int column, object value)
        {
            if (View != null && View.AllowNew && row == View.Count + unboundRows.Count && TableColumn(column) >= 0)
            {
                // A value put into the new row at the end adds a row to the source.
                var added = View.AddNew();
                try
                {
                    added[TableColumn(column)] = value ?? System.DBNull.Value;
                    added.EndEdit();
                }
                catch
                {
                    // A value the source refuses adds no row.
                    added.CancelEdit();
                    throw;
                }
            }
            else if (IsBound(row, column)) View[DataRow(row)][TableColumn(column)] = value ?? System.DBNull.Value;
            else if (value == null || value is System.DBNull) values.Remove((row, column));
            else values[(row, column)] = value;
            OnChanged(new SheetDataModelEventArgs(row, column, 1, 1, SheetDataModelEventType.CellsUpdated));
        }

        private void Set(Dictionary<(int, int), object> items, int row, int column, object value)
        {
            if (value == null || value as string == "") items.Remove((row, column));
            else items[(row, column)] = value;
            OnChanged(new SheetDataModelEventArgs(row, column, 1, 1, SheetDataModelEventType.CellsUpdated));
        }

        internal IEnumerable<(int, int)> FormulaCells => formulas.Keys;

        public string GetFormula(int row, int column) => formulas.TryGetValue((row, column), out var f) ? (string)f : "";
        public void SetFormula(int row, int column, string value) => Set(formulas, row, column, value);
        public override string GetNote(int row, int column) => notes.TryGetValue((row, column), out var n) ? (string)n : null;
        public override void SetNote(int row, int column, string value) => Set(notes, row, column, value);
        public override object GetTag(int row, int column) => tags.TryGetValue((row, column), out var t) ? t : null;
        public override void SetTag(int row, int column, object value) => Set(tags, row, column, value);

        public override int NonEmptyRowCount
        {
            get
            {
                int last = View != null ? View.Count - 1 : -1;
                foreach (var items in new[] { values, formulas })
                    foreach (var pair in items)
                        if (pair.Value != null && !(pair.Value is System.DBNull)) last = System.Math.Max(last, pair.Key.Item1);
                return last + 1;
            }
        }

        public int ChildRelationCount => View?.Table.ChildRelations.Count ?? 0;

        public string GetChildRelation(int index) => View?.Table.ChildRelations[index].RelationName;

        /// <summary>The rows of the given relation under the given row; a child sheet offers no new row.</summary>
        internal DataView GetChildRows(int row, int relationIndex)
        {
            if (DataRow(row) < 0) return null;
            var rows = View[DataRow(row)].CreateChildView(View.Table.ChildRelations[relationIndex]);
            rows.AllowNew = false;
            return rows;
        }

        /// <summary>Whether any relation has rows under this row.</summary>
        internal bool HasChildRows(int row)
        {
            if (DataRow(row) < 0) return false;
            foreach (DataRelation relation in View.Table.ChildRelations)
                if (View[DataRow(row)].Row.GetChildRows(relation).Length > 0) return true;
            return false;
        }

        /// <summary>The heading a bound column shows: its data column's name.</summary>
        internal string GetColumnName(int column) =>
            TableColumn(column) >= 0 ? View.Table.Columns[TableColumn(column)].ColumnName : null;

        /// <summary>
        /// Inserts (delta above 0) or removes (below 0) rows or columns at an index: the values
        /// beyond move with them. A bound sheet's removed rows are deleted from its view; its
        /// inserted columns are unbound.
        /// </summary>
        internal void Move(bool rows, int at, int delta, System.Func<int, int?> map)
        {
            foreach (var items in new[] { values, formulas, notes, tags }) Structure.Rekey(items, rows, map);
            if (View == null)
            {
                if (rows) rowCount = System.Math.Max(0, rowCount + delta);
                else columnCount = System.Math.Max(0, columnCount + delta);
            }
            else if (!rows)
            {
                for (int i = 0; i < delta; i++) columns.Insert(System.Math.Min(at, columns.Count), -1);
                if (delta < 0 && at < columns.Count) columns.RemoveRange(at, System.Math.Min(-delta, columns.Count - at));
            }
            else if (delta < 0)
                for (int i = System.Math.Min(at - delta, View.Count) - 1; i >= at; i--) View[i].Delete();
            else extraRows += delta;
            OnChanged(new SheetDataModelEventArgs(rows ? at : -1, rows ? -1 : at, rows ? System.Math.Abs(delta) : -1, rows ? -1 : System.Math.Abs(delta),
                rows ? (delta > 0 ? SheetDataModelEventType.RowsAdded : SheetDataModelEventType.RowsRemoved)
                     : (delta > 0 ? SheetDataModelEventType.ColumnsAdded : SheetDataModelEventType.ColumnsRemoved)));
        }
    }
}
