// Part of the stand-in for the grid control library (shared/STANDIN.md): the column footer, a band
// kept at the foot of the sheet whose cells show text or an aggregate of their column (a sum, a
// count, an average...), and group footers, a row under each group of a grouped sheet with the
// aggregates of the group's rows.
using System;
using System.Collections.Generic;
using System.Drawing;
using System.Globalization;
using System.Linq;
using System.Windows.Forms;
using FarPoint.Win.Spread.Model;

namespace FarPoint.Win.Spread.Model
{
    public enum AggregationType { None, Average, Count, CountA, Max, Min, Product, StDev, StDevP, Sum, Var, VarP }

    /// <summary>A model whose cells may show an aggregate of their column, in a format such as "Sum: {0}".</summary>
    public interface IAggregationSupport
    {
        void SetCellAggregationType(int row, int column, AggregationType type);
        AggregationType GetCellAggregationType(int row, int column);
        void SetCellAggregationFormat(int row, int column, string format);
        string GetCellAggregationFormat(int row, int column);
    }

    /// <summary>The aggregates a footer's cells show, and the text set in its other cells.</summary>
    public class FooterDataModel : ISheetDataModel, IAggregationSupport
    {
        private readonly Dictionary<(int, int), AggregationType> types = new Dictionary<(int, int), AggregationType>();
        private readonly Dictionary<(int, int), string> formats = new Dictionary<(int, int), string>();
        private readonly Dictionary<(int, int), object> values = new Dictionary<(int, int), object>();

        public int RowCount { get; set; } = 1;
        public int ColumnCount { get; set; }
        public bool IsEditable(int row, int column) => true;
        public bool IsEmpty() => !BaseSheetDataModel.Used(this, 0, RowCount);
        public bool IsRowUsed(int row) => BaseSheetDataModel.Used(this, row, row + 1);
        public event SheetDataModelEventHandler Changed;

        public void SetCellAggregationType(int row, int column, AggregationType type)
        {
            types[(row, column)] = type;
            Changed?.Invoke(this, new SheetDataModelEventArgs(row, column, 1, 1, SheetDataModelEventType.CellsUpdated));
        }

        public AggregationType GetCellAggregationType(int row, int column) => types.TryGetValue((row, column), out var type) ? type : AggregationType.None;
        public void SetCellAggregationFormat(int row, int column, string format) => formats[(row, column)] = format;
        public string GetCellAggregationFormat(int row, int column) => formats.TryGetValue((row, column), out var format) ? format : null;
        public object GetValue(int row, int column) => values.TryGetValue((row, column), out var value) ? value : null;
        public void SetValue(int row, int column, object value) => values[(row, column)] = value;
        public string GetNote(int row, int column) => null;
        public void SetNote(int row, int column, string value) { }
        public object GetTag(int row, int column) => null;
        public void SetTag(int row, int column, object value) { }

        /// <summary>What a footer cell shows for a column's values: its aggregate of them in its format, or its text.</summary>
        internal object Show(int row, int column, IEnumerable<object> values)
        {
            var type = GetCellAggregationType(row, column);
            if (type == AggregationType.None) return GetValue(row, column);
            var all = values.Where(v => v != null && !(v is DBNull) && !(v is string s && s.Length == 0)).ToList();
            var numbers = all.Where(v => !(v is string) && !(v is bool) && v is IConvertible).Select(v => Convert.ToDouble(v, CultureInfo.InvariantCulture)).ToList();
            double mean = numbers.Count > 0 ? numbers.Average() : 0, squares = numbers.Sum(n => (n - mean) * (n - mean));
            object result;
            switch (type)
            {
                case AggregationType.Average: result = mean; break;
                case AggregationType.Count: result = numbers.Count; break;
                case AggregationType.CountA: result = all.Count; break;
                case AggregationType.Max: result = numbers.Count > 0 ? numbers.Max() : 0; break;
                case AggregationType.Min: result = numbers.Count > 0 ? numbers.Min() : 0; break;
                case AggregationType.Product: result = numbers.Aggregate(1.0, (a, b) => a * b); break;
                case AggregationType.StDev: result = numbers.Count > 1 ? Math.Sqrt(squares / (numbers.Count - 1)) : 0; break;
                case AggregationType.StDevP: result = numbers.Count > 0 ? Math.Sqrt(squares / numbers.Count) : 0; break;
                case AggregationType.Var: result = numbers.Count > 1 ? squares / (numbers.Count - 1) : 0; break;
                case AggregationType.VarP: result = numbers.Count > 0 ? squares / numbers.Count : 0; break;
                default: result = numbers.Sum(); break;
            }
            var format = GetCellAggregationFormat(row, column);
            return format == null ? result : string.Format(CultureInfo.CurrentCulture, format, result);
        }
    }
}

namespace FarPoint.Win.Spread
{
    /// <summary>The column footer of a sheet: RowCount rows kept at its foot while Visible, whose cells show an aggregate of their column or their own text.</summary>
    public class ColumnFooter
    {
        private readonly SheetView sheet;
        private bool visible;

        internal ColumnFooter(SheetView sheet)
        {
            this.sheet = sheet;
            Cells = new Cells(sheet, Store);
            Axis = new DefaultSheetAxisModel(20) { Sheet = sheet };
            Rows = new Rows(sheet, Axis);
        }

        internal readonly CellStore Store = new CellStore();
        internal readonly DefaultSheetAxisModel Axis;
        internal readonly DefaultSheetSpanModel Spans = new DefaultSheetSpanModel();
        internal readonly FooterDataModel Data = new FooterDataModel();

        public Cells Cells { get; }
        public Rows Rows { get; }

        public bool Visible
        {
            get => visible;
            set { visible = value; sheet.Invalidate(); }
        }

        public int RowCount
        {
            get => Data.RowCount;
            set { Data.RowCount = value; sheet.Invalidate(); }
        }

        public void SetAggregationType(int row, int column, AggregationType type)
        {
            Data.SetCellAggregationType(row, column, type);
            sheet.Invalidate();
        }

        public void SetAggregationFormat(int row, int column, string format)
        {
            Data.SetCellAggregationFormat(row, column, format);
            sheet.Invalidate();
        }

        /// <summary>The band's height while it shows.</summary>
        internal int Height
        {
            get
            {
                int height = 0;
                for (int r = 0; visible && r < RowCount; r++) height += Axis.GetSize(r);
                return height;
            }
        }

        /// <summary>What a footer cell shows: its aggregate of the sheet's rows, else its text.</summary>
        internal string Text(int row, int column)
        {
            var info = Store.Find(row, column);
            var rows = Enumerable.Range(0, sheet.RowCount).Where(r => !(sheet.Models.Data is GroupDataModel g) || g.TargetRow(r) >= 0);
            var shown = Data.GetCellAggregationType(row, column) == AggregationType.None ? info?.Value : Data.Show(row, column, rows.Select(r => sheet.GetValue(r, column)));
            return info?.CellType != null && !(shown is string) ? info.CellType.Format(shown) : Convert.ToString(shown, CultureInfo.CurrentCulture);
        }
    }

    /// <summary>Whether the group bar shows above the column header.</summary>
    public class GroupBarInfo
    {
        private readonly SheetView sheet;

        internal GroupBarInfo(SheetView sheet) => this.sheet = sheet;

        public bool Visible
        {
            get => sheet.GroupBarVisible;
            set => sheet.GroupBarVisible = value;
        }
    }

    /// <summary>The footer shown under each group of a grouped sheet: its DataModel's first row says each column's aggregate.</summary>
    public class DefaultGroupFooter
    {
        public ISheetDataModel DataModel { get; } = new FooterDataModel();
    }

    public partial class SheetView
    {
        private ColumnFooter columnFooter;
        private readonly Dictionary<int, DefaultGroupFooter> groupFooters = new Dictionary<int, DefaultGroupFooter>();
        private bool groupFooterVisible;

        public ColumnFooter ColumnFooter => columnFooter ?? (columnFooter = new ColumnFooter(this));
        public GroupBarInfo GroupBarInfo => new GroupBarInfo(this);

        /// <summary>The footer of the groups made by a column.</summary>
        public DefaultGroupFooter DefaultGroupFooter(int column)
        {
            if (!groupFooters.TryGetValue(column, out var footer)) groupFooters[column] = footer = new DefaultGroupFooter();
            return footer;
        }

        /// <summary>Whether a grouped sheet shows a footer row under each group.</summary>
        public bool GroupFooterVisible
        {
            get => groupFooterVisible;
            set
            {
                groupFooterVisible = value;
                if (Models.Data is GroupDataModel groups) groups.Footers = value ? (Func<int, FooterDataModel>)(c => groupFooters.TryGetValue(c, out var f) ? (FooterDataModel)f.DataModel : null) : null;
                Invalidate();
            }
        }
    }

    public partial class FpSpread
    {
        /// <summary>Paints the active sheet's column footer along the foot of the cell area.</summary>
        private void PaintColumnFooter(Graphics g, Rectangle area)
        {
            var sheet = ActiveSheet;
            var footer = sheet?.ColumnFooter;
            if (footer == null || footer.Height == 0) return;
            int y = area.Bottom;
            for (int r = 0; r < footer.RowCount; y += footer.Axis.GetSize(r), r++)
            {
                int x = sheet.RowHeaderWidth - hScroll.Value;
                if (sheet.RowHeaderWidth > 0) PaintHeader(g, new Rectangle(0, y, sheet.RowHeaderWidth, footer.Axis.GetSize(r)), sheet.RowHeader.DefaultStyle, null, null, Font);
                for (int c = 0; c < sheet.ColumnCount; x += sheet.ShownColumnWidth(c), c++)
                {
                    var span = footer.Spans.Find(r, c);
                    if (span != null && (span.Row != r || span.Column != c)) continue;
                    var rect = new Rectangle(x, y, sheet.ShownColumnWidth(c), footer.Axis.GetSize(r));
                    for (int i = c + 1; span != null && i < Math.Min(sheet.ColumnCount, c + span.ColumnCount); i++) rect.Width += sheet.ShownColumnWidth(i);
                    for (int i = r + 1; span != null && i < Math.Min(footer.RowCount, r + span.RowCount); i++) rect.Height += footer.Axis.GetSize(i);
                    if (rect.Width > 0 && rect.Right > sheet.RowHeaderWidth)
                        PaintHeader(g, rect, sheet.ColumnHeader.DefaultStyle, footer.Store.Find(r, c), footer.Text(r, c), Font);
                }
            }
        }
    }
}
