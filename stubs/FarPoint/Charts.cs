// Part of the stand-in for the grid control library (shared/STANDIN.md): charts held by a sheet.
// Charts are not rebuilt: one shows as a plain framed area titled with its kind over its data range.
using System.Drawing;
using System.Windows.Forms;

namespace FarPoint.Win.Spread
{
    /// <summary>A chart of a kind over a block of cells, placed at a rectangle of the sheet's cell area.</summary>
    internal class SheetChart
    {
        public SheetChart(string type, string data, Rectangle bounds)
        {
            Type = type;
            Data = data;
            Bounds = bounds;
        }

        public string Type { get; }
        public string Data { get; }
        public Rectangle Bounds { get; }

        public void Paint(Graphics g, Font font, Point origin)
        {
            var frame = new Rectangle(origin.X + Bounds.X, origin.Y + Bounds.Y, Bounds.Width, Bounds.Height);
            g.FillRectangle(Brushes.White, frame);
            g.DrawRectangle(Pens.DimGray, frame.X, frame.Y, frame.Width - 1, frame.Height - 1);
            TextRenderer.DrawText(g, Type + " chart\n" + Data, font, frame, Color.Black,
                TextFormatFlags.HorizontalCenter | TextFormatFlags.VerticalCenter | TextFormatFlags.WordBreak);
        }
    }
}
