// Part of the stand-in for the grid control library (shared/STANDIN.md): row filters. A column
// whose AllowAutoFilter is set (or that a filter defines) shows a drop-down button in its header;
// picking an entry of its list filters the rows by that column, hiding the rows left out
// (HideRowFilter) or giving the rows kept and left out the styles of a StyleRowFilter.
using System;
using System.Collections;
using System.Collections.Generic;
using System.Linq;
using System.Xml;
using System.Drawing;
using System.Windows.Forms;

namespace FarPoint.Win.Spread
{
    /// <summary>What a column's drop-down list offers besides "(All)": its values in their order, sorted, or by how often they occur, and the blank and non-blank entries.</summary>
    public enum FilterListBehavior { Default, SortAlphabetically, Blank, NonBlank, SortByMostOccurrences, SortByLeastOccurrences, DefaultFilter }

    /// <summary>A filter of the program's own that a column's drop-down offers by its DisplayName.</summary>
    public abstract class BaseFilterItem
    {
        public abstract string DisplayName { get; }
        public abstract SheetView SheetView { set; }

        /// <summary>Whether the item is offered, given the rows the other filters keep (null for all).</summary>
        public abstract bool ShowInDropDown(int columnIndex, int[] filteredInRowList);

        /// <summary>The rows the item keeps, or null for none.</summary>
        public abstract int[] Filter(int columnIndex);
        public abstract bool Serialize(XmlTextWriter w);
        public abstract bool Deserialize(XmlNodeReader r);
    }

    /// <summary>A column a row filter filters by: how its list is made, and the program's own filters it offers.</summary>
    public class FilterColumnDefinition
    {
        public FilterColumnDefinition(int columnIndex) : this(columnIndex, FilterListBehavior.Default) { }

        public FilterColumnDefinition(int columnIndex, FilterListBehavior filterListBehavior)
        {
            ColumnIndex = columnIndex;
            FilterListBehavior = filterListBehavior;
        }

        public int ColumnIndex { get; }
        public FilterListBehavior FilterListBehavior { get; }
        public List<BaseFilterItem> Filters { get; } = new List<BaseFilterItem>();
    }

    /// <summary>Filters a sheet's rows by the entries picked for its columns.</summary>
    public interface IRowFilter
    {
        void AddColumn(FilterColumnDefinition columnDefinition);
        FilterColumnDefinition GetFilterColumnDefinition(int columnIndex);

        /// <summary>The entry a column is filtered by, or null.</summary>
        string GetColumnFilterBy(int columnIndex);

        /// <summary>Filters a column by an entry of its list; "(All)" takes its filter off.</summary>
        bool Filter(int columnIndex, string filterBy);
        void ResetFilter();
        bool IsRowFilteredOut(int rowIndex);
        ArrayList GetFilteredOutRowList();
    }

    /// <summary>
    /// The filtering that both row filters share: a row is left out when a filtered column's text
    /// is not the entry picked ("(Blanks)" and "(NonBlanks)" keep the empty or filled ones, and a
    /// program's filter item keeps the rows its Filter returns).
    /// </summary>
    public abstract class BaseRowFilter : IRowFilter
    {
        internal const string All = "(All)", Blanks = "(Blanks)", NonBlanks = "(NonBlanks)";
        private readonly Dictionary<int, FilterColumnDefinition> columns = new Dictionary<int, FilterColumnDefinition>();
        private readonly Dictionary<int, string> filterBy = new Dictionary<int, string>();
        private readonly HashSet<int> filteredOut = new HashSet<int>();

        protected BaseRowFilter(SheetView sheetView) => SheetView = sheetView;

        public SheetView SheetView { get; }

        /// <summary>Whether any column is filtered now.</summary>
        internal bool Active => filterBy.Count > 0;

        public void AddColumn(FilterColumnDefinition columnDefinition)
        {
            columns[columnDefinition.ColumnIndex] = columnDefinition;
            SheetView.Invalidate();
        }

        /// <summary>A column's definition: the one added, or a plain one for a column that allows auto-filtering.</summary>
        public FilterColumnDefinition GetFilterColumnDefinition(int columnIndex)
        {
            if (!columns.TryGetValue(columnIndex, out var column) && SheetView.Columns[columnIndex].AllowAutoFilter)
                columns[columnIndex] = column = new FilterColumnDefinition(columnIndex);
            return column;
        }

        internal bool Filters(int columnIndex) => columns.ContainsKey(columnIndex) || SheetView.Columns[columnIndex].AllowAutoFilter;

        public string GetColumnFilterBy(int columnIndex) => filterBy.TryGetValue(columnIndex, out var by) ? by : null;

        public bool Filter(int columnIndex, string filterBy)
        {
            if (GetFilterColumnDefinition(columnIndex) == null) return false;
            if (string.IsNullOrEmpty(filterBy) || filterBy == All) this.filterBy.Remove(columnIndex);
            else this.filterBy[columnIndex] = filterBy;
            Apply();
            return true;
        }

        public void ResetFilter()
        {
            filterBy.Clear();
            Apply();
        }

        public bool IsRowFilteredOut(int rowIndex) => filteredOut.Contains(rowIndex);

        public ArrayList GetFilteredOutRowList() => new ArrayList(filteredOut.OrderBy(r => r).ToList());

        /// <summary>Works out again which rows the filtered columns leave out.</summary>
        internal void Apply()
        {
            filteredOut.Clear();
            foreach (var pair in filterBy)
            {
                var kept = Kept(pair.Key, pair.Value);
                for (int r = 0; r < SheetView.RowCount; r++)
                    if (!kept(r)) filteredOut.Add(r);
            }
            SheetView.Invalidate();
        }

        private Func<int, bool> Kept(int column, string by)
        {
            if (by == Blanks) return r => string.IsNullOrEmpty(SheetView.GetText(r, column));
            if (by == NonBlanks) return r => !string.IsNullOrEmpty(SheetView.GetText(r, column));
            var item = GetFilterColumnDefinition(column).Filters.Find(f => f.DisplayName == by);
            if (item == null) return r => SheetView.GetText(r, column) == by;
            item.SheetView = SheetView;
            var rows = new HashSet<int>(item.Filter(column) ?? new int[0]);
            return rows.Contains;
        }

        /// <summary>The entries of a column's list, as its definition's behaviour says, from the rows the other columns keep.</summary>
        internal ArrayList DropDownItems(int column)
        {
            var definition = GetFilterColumnDefinition(column);
            var items = new ArrayList { All };
            if (definition == null) return items;
            var others = new List<int>();
            for (int r = 0; r < SheetView.RowCount; r++)
                if (filterBy.Where(p => p.Key != column).All(p => Kept(p.Key, p.Value)(r))) others.Add(r);
            var texts = others.Select(r => SheetView.GetText(r, column)).Where(t => !string.IsNullOrEmpty(t)).ToList();
            var counts = texts.GroupBy(t => t).ToDictionary(g => g.Key, g => g.Count());
            IEnumerable<string> values = texts.Distinct();
            switch (definition.FilterListBehavior)
            {
                case FilterListBehavior.SortAlphabetically:
                case FilterListBehavior.DefaultFilter: values = values.OrderBy(t => t, StringComparer.CurrentCulture); break;
                case FilterListBehavior.SortByMostOccurrences: values = values.OrderByDescending(t => counts[t]); break;
                case FilterListBehavior.SortByLeastOccurrences: values = values.OrderBy(t => counts[t]); break;
            }
            items.AddRange(values.ToList());
            if (definition.FilterListBehavior == FilterListBehavior.Blank || definition.FilterListBehavior == FilterListBehavior.DefaultFilter) items.Add(Blanks);
            if (definition.FilterListBehavior == FilterListBehavior.NonBlank || definition.FilterListBehavior == FilterListBehavior.DefaultFilter) items.Add(NonBlanks);
            foreach (var item in definition.Filters)
            {
                item.SheetView = SheetView;
                if (item.ShowInDropDown(column, others.ToArray())) items.Add(item.DisplayName);
            }
            return items;
        }
    }

    /// <summary>Hides the rows the filter leaves out.</summary>
    public class HideRowFilter : BaseRowFilter
    {
        public HideRowFilter(SheetView sheetView) : base(sheetView) { }
    }

    /// <summary>While a column is filtered, gives the rows kept the first style and the rows left out the second.</summary>
    public class StyleRowFilter : BaseRowFilter
    {
        public StyleRowFilter(SheetView sheetView, NamedStyle filteredInStyle, NamedStyle filteredOutStyle) : base(sheetView)
        {
            FilteredInStyle = filteredInStyle;
            FilteredOutStyle = filteredOutStyle;
        }

        public NamedStyle FilteredInStyle { get; }
        public NamedStyle FilteredOutStyle { get; }

        /// <summary>The style a row is drawn in now, or null while no column is filtered.</summary>
        internal NamedStyle StyleOf(int row) => !Active ? null : IsRowFilteredOut(row) ? FilteredOutStyle : FilteredInStyle;
    }

    public delegate void AutoFilteredColumnEventHandler(object sender, AutoFilteredColumnEventArgs e);

    /// <summary>A user filtered a column through its header's drop-down.</summary>
    public class AutoFilteredColumnEventArgs : EventArgs
    {
        public AutoFilteredColumnEventArgs(int column, string filterString)
        {
            Column = column;
            FilterString = filterString;
        }

        public int Column { get; }
        public string FilterString { get; }
    }

    public partial class SheetView
    {
        private IRowFilter rowFilter;

        /// <summary>The sheet's row filter: a HideRowFilter until another is set.</summary>
        public IRowFilter RowFilter
        {
            get => rowFilter ?? (rowFilter = new HideRowFilter(this));
            set { rowFilter = value; Invalidate(); }
        }

        /// <summary>Filters a column by an entry of its drop-down list.</summary>
        public void AutoFilterColumn(int columnIndex, string filterString) => RowFilter.Filter(columnIndex, filterString);

        /// <summary>The entries a column's drop-down offers.</summary>
        public ArrayList GetDropDownFilterItems(int columnIndex) => (RowFilter as BaseRowFilter)?.DropDownItems(columnIndex) ?? new ArrayList();

        /// <summary>Whether a row is hidden by the row filter.</summary>
        internal bool FilteredAway(int row) => rowFilter is HideRowFilter hide && hide.IsRowFilteredOut(row);

        /// <summary>Whether a column's header offers the auto-filter drop-down.</summary>
        internal bool AutoFilters(int column) => (RowFilter as BaseRowFilter)?.Filters(column) == true;
    }
}

namespace FarPoint.Win.Spread
{
    public partial class FpSpread
    {
        public event AutoFilteredColumnEventHandler AutoFilteredColumn;

        /// <summary>Drops the list of a column's filter entries below its heading; picking one filters the column by it and raises AutoFilteredColumn.</summary>
        private void OpenFilterList(SheetView sheet, int column, Rectangle heading)
        {
            closePopUp?.Invoke();
            var list = new ListBox { IntegralHeight = false, Font = Font };
            list.Items.AddRange(sheet.GetDropDownFilterItems(column).ToArray());
            var current = sheet.RowFilter.GetColumnFilterBy(column);
            list.SelectedIndex = current == null ? 0 : list.Items.IndexOf(current);
            EventHandler picked = (s, e) =>
            {
                var by = list.SelectedItem?.ToString();
                closePopUp?.Invoke();
                sheet.AutoFilterColumn(column, by);
                AutoFilteredColumn?.Invoke(this, new AutoFilteredColumnEventArgs(column, by));
            };
            // Enter picks the entry highlighted with the arrows.
            KeyEventHandler enter = (s, e) =>
            {
                if (e.KeyCode == Keys.Enter) picked(s, e);
            };
            list.Click += picked;
            list.KeyDown += enter;
            OpenPopUp(list, PointToScreen(new Point(heading.Left, heading.Bottom)), new Size(Math.Max(heading.Width, 140), Math.Min(list.Items.Count, 12) * list.ItemHeight + 6),
                Tuple.Create(sheet, -1, column), () =>
                {
                    list.Click -= picked;
                    list.KeyDown -= enter;
                });
        }

        /// <summary>The drop-down button of a filtered column's heading.</summary>
        private static void PaintFilterButton(Graphics g, Rectangle heading, bool filtered)
        {
            var button = new Rectangle(heading.Right - 16, heading.Y + (heading.Height - 16) / 2, 15, 15);
            ControlPaint.DrawComboButton(g, button, filtered ? ButtonState.Checked : ButtonState.Normal);
        }
    }
}
