// Part of the stand-in for the grid control library (shared/STANDIN.md): the data models.
using System.Collections.Generic;
using System.Data;

namespace FarPoint.Win.Spread.Model
{
    public enum SheetDataModelEventType { CellsUpdated, ModelChanged }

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
        event SheetDataModelEventHandler Changed;
    }

    /// <summary>A model that holds formulas; reading a formula cell's value computes it.</summary>
    public interface IExpressionSupport
    {
        string GetFormula(int row, int column);
        void SetFormula(int row, int column, string value);
    }

    /// <summary>A model that knows how far its data reaches.</summary>
    public interface INonEmptyCells
    {
        /// <summary>The row after the last one holding a value or a formula.</summary>
        int NonEmptyRowCount { get; }
    }

    /// <summary>
    /// Holds the values of an unbound sheet, or reads and writes the rows of the DataView that
    /// DataSource and DataMember name. A view that allows new rows shows one blank row at its end.
    /// </summary>
    /// <summary>The root of the sheet data models: how far a model's data reaches.</summary>
    public abstract class BaseSheetDataModel
    {
        /// <summary>The row after the last one holding a value or a formula.</summary>
        public abstract int NonEmptyRowCount { get; }
    }

    public partial class DefaultSheetDataModel : BaseSheetDataModel, ISheetDataModel, IExpressionSupport, INonEmptyCells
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

        public event SheetDataModelEventHandler Changed;

        private void OnChanged(SheetDataModelEventArgs e) => Changed?.Invoke(this, e);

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

        private int BoundRows => View.Count + (View.AllowNew ? 1 : 0);

        /// <summary>Rows beyond the bound ones are kept here, as in an unbound sheet.</summary>
        public int RowCount
        {
            get => View == null ? rowCount : BoundRows + extraRows;
            set { if (View == null) rowCount = value; else extraRows = System.Math.Max(0, value - BoundRows); }
        }

        public int ColumnCount
        {
            get => View == null ? columnCount : columns.Count;
            set
            {
                if (View == null) columnCount = value;
                else
                {
                    while (columns.Count < value) columns.Add(-1);
                    if (columns.Count > value) columns.RemoveRange(value, columns.Count - value);
                }
            }
        }

        private bool IsBound(int row, int column) => View != null && row < View.Count && TableColumn(column) >= 0;

        /// <summary>A cell's value; a formula cell's is computed.</summary>
        public object GetValue(int row, int column)
        {
            if (Sheet != null && formulas.TryGetValue((row, column), out var formula)) return Evaluator.Evaluate(Sheet, row, column, (string)formula);
            if (IsBound(row, column)) return View[row][TableColumn(column)];
            return values.TryGetValue((row, column), out var value) ? value : null;
        }

        public void SetValue(int row, int column, object value)
        {
            if (View != null && View.AllowNew && row == View.Count && TableColumn(column) >= 0)
            {
                // A value put into the new row at the end adds a row to the source.
                var added = View.AddNew();
                added[TableColumn(column)] = value ?? System.DBNull.Value;
                added.EndEdit();
            }
            else if (IsBound(row, column)) View[row][TableColumn(column)] = value ?? System.DBNull.Value;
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
        public string GetNote(int row, int column) => notes.TryGetValue((row, column), out var n) ? (string)n : null;
        public void SetNote(int row, int column, string value) => Set(notes, row, column, value);
        public object GetTag(int row, int column) => tags.TryGetValue((row, column), out var t) ? t : null;
        public void SetTag(int row, int column, object value) => Set(tags, row, column, value);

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
            if (row >= View.Count) return null;
            var rows = View[row].CreateChildView(View.Table.ChildRelations[relationIndex]);
            rows.AllowNew = false;
            return rows;
        }

        /// <summary>Whether any relation has rows under this row.</summary>
        internal bool HasChildRows(int row)
        {
            if (row >= View.Count) return false;
            foreach (DataRelation relation in View.Table.ChildRelations)
                if (View[row].Row.GetChildRows(relation).Length > 0) return true;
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
            OnChanged(new SheetDataModelEventArgs(-1, -1, -1, -1, SheetDataModelEventType.ModelChanged));
        }
    }
}
