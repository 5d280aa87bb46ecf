// Part of the stand-in for the grid control library (shared/STANDIN.md): the data models.
using System.Collections.Generic;
using System.Data;

namespace FarPoint.Win.Spread.Model
{
    /// <summary>The source of a sheet's cell values.</summary>
    public interface ISheetDataModel
    {
        object GetValue(int row, int column);
        void SetValue(int row, int column, object value);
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
        private int rowCount, columnCount;

        public DefaultSheetDataModel(int rowCount, int columnCount)
        {
            this.rowCount = rowCount;
            this.columnCount = columnCount;
        }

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
        }

        public int RowCount
        {
            get => View == null ? rowCount : View.Count + (View.AllowNew ? 1 : 0);
            set => rowCount = value;
        }

        public int ColumnCount
        {
            get => View == null ? columnCount : View.Table.Columns.Count;
            set => columnCount = value;
        }

        public object GetValue(int row, int column)
        {
            if (View != null)
                return row < View.Count && column < View.Table.Columns.Count ? View[row][column] : null;
            return values.TryGetValue((row, column), out var value) ? value : null;
        }

        public void SetValue(int row, int column, object value)
        {
            if (View != null)
            {
                if (row < View.Count) View[row][column] = value ?? System.DBNull.Value;
            }
            else values[(row, column)] = value;
        }

        public int ChildRelationCount => View?.Table.ChildRelations.Count ?? 0;

        public string GetChildRelation(int index) => View?.Table.ChildRelations[index].RelationName;

        /// <summary>The rows of the given relation under the given row; they allow new rows as the child table's own view does.</summary>
        internal DataView GetChildRows(int row, int relationIndex)
        {
            if (row >= View.Count) return null;
            var relation = View.Table.ChildRelations[relationIndex];
            var rows = View[row].CreateChildView(relation);
            rows.AllowNew = relation.ChildTable.DefaultView.AllowNew;
            return rows;
        }

        /// <summary>The heading a bound column shows: its data column's name.</summary>
        internal string GetColumnName(int column) =>
            View != null && column < View.Table.Columns.Count ? View.Table.Columns[column].ColumnName : null;
    }
}
