// Part of the stand-in for the grid control library (shared/STANDIN.md): a data model that shows
// another model's rows gathered into groups.
using System.Collections.Generic;

namespace FarPoint.Win.Spread.Model
{
    /// <summary>
    /// Shows the rows of its target model sorted by the keys Group is given, each run of rows with
    /// the same first key under a heading row that names the value and counts the rows. Until
    /// Group is called it shows the target's rows as they are.
    /// </summary>
    public class GroupDataModel : ISheetDataModel
    {
        /// <summary>For each row shown: the target's row, or for a heading ~ the index of its group.</summary>
        private List<int> rows;
        private readonly List<string> headings = new List<string>();

        public GroupDataModel(ISheetDataModel target)
        {
            TargetModel = target;
            target.Changed += (s, e) => Changed?.Invoke(this, e);
        }

        public ISheetDataModel TargetModel { get; }
        public event SheetDataModelEventHandler Changed;

        /// <summary>Sorts the target's rows by the keys and gathers them into groups by the first.</summary>
        public void Group(SortInfo[] sorts)
        {
            var order = new List<int>();
            for (int r = 0; r < TargetModel.RowCount; r++) order.Add(r);
            order.Sort((a, b) =>
            {
                foreach (var sort in sorts)
                {
                    int result = sort.Comparer.Compare(TargetModel.GetValue(a, sort.Index), TargetModel.GetValue(b, sort.Index));
                    if (result != 0) return sort.Ascending ? result : -result;
                }
                return a.CompareTo(b);
            });
            rows = new List<int>();
            headings.Clear();
            int key = sorts.Length > 0 ? sorts[0].Index : 0, count = 0;
            object current = null;
            foreach (int r in order)
            {
                var value = TargetModel.GetValue(r, key);
                if (rows.Count == 0 || !Equals(value, current))
                {
                    if (rows.Count > 0) headings[headings.Count - 1] += " (" + count + ")";
                    current = value;
                    count = 0;
                    headings.Add(System.Convert.ToString(value));
                    rows.Add(~(headings.Count - 1));
                }
                rows.Add(r);
                count++;
            }
            if (headings.Count > 0) headings[headings.Count - 1] += " (" + count + ")";
            Changed?.Invoke(this, new SheetDataModelEventArgs(-1, -1, -1, -1, SheetDataModelEventType.ModelChanged));
        }

        /// <summary>The target's row shown at a row, or -1 for a heading.</summary>
        internal int TargetRow(int row) => rows == null ? row : row < rows.Count && rows[row] >= 0 ? rows[row] : -1;

        public int RowCount
        {
            get => rows?.Count ?? TargetModel.RowCount;
            set { if (rows == null) TargetModel.RowCount = value; }
        }

        public int ColumnCount
        {
            get => TargetModel.ColumnCount;
            set => TargetModel.ColumnCount = value;
        }

        public object GetValue(int row, int column)
        {
            int target = TargetRow(row);
            if (target >= 0) return TargetModel.GetValue(target, column);
            return column == 0 && row < rows.Count ? headings[~rows[row]] : null;
        }

        public void SetValue(int row, int column, object value)
        {
            if (TargetRow(row) >= 0) TargetModel.SetValue(TargetRow(row), column, value);
        }

        public string GetNote(int row, int column) => TargetRow(row) >= 0 ? TargetModel.GetNote(TargetRow(row), column) : null;

        public void SetNote(int row, int column, string value)
        {
            if (TargetRow(row) >= 0) TargetModel.SetNote(TargetRow(row), column, value);
        }

        public object GetTag(int row, int column) => TargetRow(row) >= 0 ? TargetModel.GetTag(TargetRow(row), column) : null;

        public void SetTag(int row, int column, object value)
        {
            if (TargetRow(row) >= 0) TargetModel.SetTag(TargetRow(row), column, value);
        }
    }
}
