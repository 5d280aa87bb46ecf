// Part of the stand-in for the grid control library (shared/STANDIN.md): titles, a band of text at
// the top of the grid (the grid's title, then the active sheet's) above the column header.
using System;
using System.Drawing;
using System.Windows.Forms;

namespace FarPoint.Win.Spread
{
    /// <summary>A title band: its text, colours, height and alignment, shown while Visible.</summary>
    public class TitleInfo
    {
        private readonly Action changed;
        private bool visible;
        private string text = "";
        private Color backColor = SystemColors.Control, foreColor = SystemColors.ControlText;
        private int height = 25;
        private CellHorizontalAlignment horizontalAlign = CellHorizontalAlignment.Center;
        private CellVerticalAlignment verticalAlign = CellVerticalAlignment.Center;

        internal TitleInfo(Action changed) => this.changed = changed;

        private T Set<T>(T value)
        {
            changed();
            return value;
        }

        public bool Visible { get => visible; set => visible = Set(value); }
        public string Text { get => text; set => text = Set(value ?? ""); }
        public Color BackColor { get => backColor; set => backColor = Set(value); }
        public Color ForeColor { get => foreColor; set => foreColor = Set(value); }
        public int Height { get => height; set => height = Set(value); }
        public CellHorizontalAlignment HorizontalAlign { get => horizontalAlign; set => horizontalAlign = Set(value); }
        public CellVerticalAlignment VerticalAlign { get => verticalAlign; set => verticalAlign = Set(value); }

        internal int Shown => visible ? height : 0;

        /// <summary>Paints the band across a width from a top edge.</summary>
        internal void Paint(Graphics g, Font font, int top, int width)
        {
            if (!visible) return;
            var band = new Rectangle(0, top, width, height);
            using (var back = new SolidBrush(backColor)) g.FillRectangle(back, band);
            var flags = TextFormatFlags.NoPrefix | TextFormatFlags.EndEllipsis;
            flags |= horizontalAlign == CellHorizontalAlignment.Left ? TextFormatFlags.Left : horizontalAlign == CellHorizontalAlignment.Right ? TextFormatFlags.Right : TextFormatFlags.HorizontalCenter;
            flags |= verticalAlign == CellVerticalAlignment.Top ? TextFormatFlags.Top : verticalAlign == CellVerticalAlignment.Bottom ? TextFormatFlags.Bottom : TextFormatFlags.VerticalCenter;
            TextRenderer.DrawText(g, text, font, Rectangle.Inflate(band, -2, 0), foreColor, flags);
        }
    }

    public partial class SheetView
    {
        private TitleInfo titleInfo;

        /// <summary>The sheet's title, shown under the grid's while the sheet is active.</summary>
        public TitleInfo TitleInfo => titleInfo ?? (titleInfo = new TitleInfo(Invalidate));
    }

    public partial class FpSpread
    {
        private TitleInfo titleInfo;

        /// <summary>The grid's title, at its top.</summary>
        public TitleInfo TitleInfo => titleInfo ?? (titleInfo = new TitleInfo(Invalidate));

        /// <summary>The height of the titles shown above the column header.</summary>
        private int TitleHeight => TitleInfo.Shown + (ActiveSheet?.TitleInfo.Shown ?? 0);

        private void PaintTitles(Graphics g)
        {
            int width = ClientSize.Width - (vScroll.Visible ? vScroll.Width : 0);
            TitleInfo.Paint(g, Font, 0, width);
            ActiveSheet?.TitleInfo.Paint(g, Font, TitleInfo.Shown, width);
        }
    }
}
