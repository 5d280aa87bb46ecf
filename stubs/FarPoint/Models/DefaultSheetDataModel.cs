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

    /// <summary>The source of a sheet's cell values and of its size.</summary>
    public interface ISheetDataModel
    {
        int RowCount { get; set; }
        int ColumnCount { get; set; }
        object GetValue(int row, int column);
        void SetValue(int row, int column, object value);
        event SheetDataModelEventHandler Changed;
    }

    /// <summary>
    /// Holds the values of an unbound sheet, or reads and writes the rows of the DataView that
    /// DataSource and DataMember name. A view that allows new rows shows one blank row at its end.
    /// </summary>
    public class DefaultSheetDataModel : ISheetDataModel
    {
        private readonly Dictionary<(int, int), object> values = new Dictionary<(int, int), object>();
        private object dataSource;
        private string dataMember;
        private int rowCount, columnCount, extraRows, extraColumns;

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
            extraRows = extraColumns = 0;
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
            OnChanged(new SheetDataModelEventArgs(-1, -1, -1, -1, SheetDataModelEventType.ModelChanged));
        }

        private int BoundRows => View.Count + (View.AllowNew ? 1 : 0);
        private int BoundColumns => View.Table.Columns.Count;

        /// <summary>Rows beyond the bound ones are kept here, as in an unbound sheet.</summary>
        public int RowCount
        {
            get => View == null ? rowCount : BoundRows + extraRows;
            set { if (View == null) rowCount = value; else extraRows = System.Math.Max(0, value - BoundRows); }
        }

        public int ColumnCount
        {
            get => View == null ? columnCount : BoundColumns + extraColumns;
            set { if (View == null) columnCount = value; else extraColumns = System.Math.Max(0, value - BoundColumns); }
        }

        private bool IsBound(int row, int column) => View != null && row < View.Count && column < BoundColumns;

        public object GetValue(int row, int column)
        {
            if (IsBound(row, column)) return View[row][column];
            return values.TryGetValue((row, column), out var value) ? value : null;
        }

        public void SetValue(int row, int column, object value)
        {
            if (IsBound(row, column)) View[row][column] = value ?? System.DBNull.Value;
            else values[(row, column)] = value;
            OnChanged(new SheetDataModelEventArgs(row, column, 1, 1, SheetDataModelEventType.CellsUpdated));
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
            View != null && column < View.Table.Columns.Count ? View.Table.Columns[column].ColumnName : null;
    }
}
