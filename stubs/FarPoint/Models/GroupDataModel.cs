// Part of the stand-in for the grid control library (shared/STANDIN.md): a data model that shows
// another model's rows gathered into groups.
using System;
using System.Collections.Generic;
using System.Linq;

namespace FarPoint.Win.Spread.Model
{
    /// <summary>
    /// Shows the rows of its target model sorted by the keys Group is given, each run of rows with
    /// the same first key under a heading row that names the value and counts the rows, and (where
    /// the sheet shows group footers) over a footer row of the group's aggregates. Until Group is
    /// called it shows the target's rows as they are.
    /// </summary>
    public class GroupDataModel : ISheetDataModel
    {
        private enum Kind { Data, Heading, Footer }

        /// <summary>What each shown row is: a target row, or a group's heading or footer.</summary>
        private List<(Kind kind, int index)> rows;
        private readonly List<(string heading, List<int> members)> groups = new List<(string, List<int>)>();
        private SortInfo[] sorts;
        private Func<int, FooterDataModel> footers;

        public GroupDataModel(ISheetDataModel target)
        {
            TargetModel = target;
            target.Changed += (s, e) => Changed?.Invoke(this, e);
        }

        public ISheetDataModel TargetModel { get; }
        public bool IsEditable(int row, int column) => true;
        public bool IsEmpty() => !BaseSheetDataModel.Used(this, 0, RowCount);
        public bool IsRowUsed(int row) => BaseSheetDataModel.Used(this, row, row + 1);
        public event SheetDataModelEventHandler Changed;

        /// <summary>Sorts the target's rows by the keys and gathers them into groups by the first.</summary>
        public void Group(SortInfo[] sortInfo)
        {
            sorts = sortInfo;
            // A bound model's rows, without the empty row for a new record.
            var order = Enumerable.Range(0, (TargetModel as DefaultSheetDataModel)?.View?.Count ?? TargetModel.RowCount).ToList();
            order.Sort((a, b) =>
            {
                foreach (var sort in sortInfo)
                {
                    int result = sort.Comparer.Compare(TargetModel.GetValue(a, sort.Index), TargetModel.GetValue(b, sort.Index));
                    if (result != 0) return sort.Ascending ? result : -result;
                }
                return a.CompareTo(b);
            });
            groups.Clear();
            int key = sortInfo.Length > 0 ? sortInfo[0].Index : 0;
            foreach (int r in order)
            {
                var value = Convert.ToString(TargetModel.GetValue(r, key));
                if (groups.Count == 0 || groups[groups.Count - 1].heading != value) groups.Add((value, new List<int>()));
                groups[groups.Count - 1].members.Add(r);
            }
            Lay();
        }

        /// <summary>Groups as the one-argument Group does; the group infos are not used by the stand-in.</summary>
        public void Group(SortInfo[] sortInfo, object groupInfos) => Group(sortInfo);

        /// <summary>The footer model of the grouping column, which makes a footer row under each group; null shows none.</summary>
        internal Func<int, FooterDataModel> Footers
        {
            get => footers;
            set
            {
                footers = value;
                if (sorts != null) Lay();
            }
        }

        private FooterDataModel Footer => sorts != null && sorts.Length > 0 ? footers?.Invoke(sorts[0].Index) : null;

        private void Lay()
        {
            rows = new List<(Kind, int)>();
            for (int g = 0; g < groups.Count; g++)
            {
                rows.Add((Kind.Heading, g));
                rows.AddRange(groups[g].members.Select(r => (Kind.Data, r)));
                if (Footer != null) rows.Add((Kind.Footer, g));
            }
            Changed?.Invoke(this, new SheetDataModelEventArgs(-1, -1, -1, -1, SheetDataModelEventType.ModelChanged));
        }

        /// <summary>The target's row shown at a row, or -1 for a heading or footer.</summary>
        internal int TargetRow(int row) => rows == null ? row : row >= 0 && row < rows.Count && rows[row].kind == Kind.Data ? rows[row].index : -1;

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
            if (row >= rows.Count) return null;
            var (kind, g) = rows[row];
            if (kind == Kind.Heading) return column == 0 ? groups[g].heading + " (" + groups[g].members.Count + ")" : null;
            return Footer?.Show(0, column, groups[g].members.Select(r => TargetModel.GetValue(r, column)));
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
