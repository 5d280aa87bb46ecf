// Part of the stand-in for the grid control library (shared/STANDIN.md): renderers. Header renderers paint a plain header.
using System.Drawing;
using System.Windows.Forms;

namespace FarPoint.Win.Spread.CellType
{
    /// <summary>Paints one cell; the grid calls the renderer of a cell's type or style.</summary>
    public interface IRenderer
    {
        Size GetPreferredSize(Graphics g, Size size, Appearance appearance, object value, float zoomFactor);
        void PaintCell(Graphics g, Rectangle r, Appearance appearance, object value, bool isSelected, bool isLocked, float zoomFactor);
        bool CanBeOverflown();
        bool CanOverflow();
    }

    /// <summary>A plain raised header cell with its label centred.</summary>
    public class ColumnHeaderRenderer : FarPoint.Win.FpButton, IRenderer
    {
        public Size GetPreferredSize(Graphics g, Size size, Appearance appearance, object value, float zoomFactor) => size;

        public void PaintCell(Graphics g, Rectangle r, Appearance appearance, object value, bool isSelected, bool isLocked, float zoomFactor)
        {
            using (var back = new SolidBrush(appearance.BackColor)) g.FillRectangle(back, r);
            using (var pen = new Pen(Color.FromArgb(appearance.BackColor.A, SystemColors.ControlDark)))
            {
                g.DrawLine(pen, r.Left, r.Bottom - 1, r.Right - 1, r.Bottom - 1);
                g.DrawLine(pen, r.Right - 1, r.Top, r.Right - 1, r.Bottom - 1);
            }
            // A label is centred unless its style aligns it left or right.
            var across = appearance.HorizontalAlignment == CellHorizontalAlignment.Left ? TextFormatFlags.Left
                : appearance.HorizontalAlignment == CellHorizontalAlignment.Right ? TextFormatFlags.Right : TextFormatFlags.HorizontalCenter;
            if (value != null)
                TextRenderer.DrawText(g, value.ToString(), appearance.Font, r, appearance.ForeColor, across | TextFormatFlags.VerticalCenter | TextFormatFlags.EndEllipsis);
        }

        public bool CanBeOverflown() => false;
        public bool CanOverflow() => false;
    }

    /// <summary>Row headers look as column headers do.</summary>
    public class RowHeaderRenderer : ColumnHeaderRenderer { }

    /// <summary>The sheet corner looks as a header cell does.</summary>
    public class CornerRenderer : ColumnHeaderRenderer { }

    /// <summary>A column header with its own back colours for its states; the stand-in paints it as a plain header.</summary>
    public class EnhancedColumnHeaderRenderer : ColumnHeaderRenderer
    {
        public Color ActiveBackgroundColor { get; set; }
        public Color NormalBackgroundColor { get; set; }
        public Color SelectedActiveBackgroundColor { get; set; }
        public Color SelectedBackgroundColor { get; set; }
    }

    /// <summary>A row header as the enhanced column header; the stand-in paints it as a plain header.</summary>
    public class EnhancedRowHeaderRenderer : RowHeaderRenderer { }
}
