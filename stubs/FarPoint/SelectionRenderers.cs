// Part of the stand-in for the grid control library (shared/STANDIN.md): selection renderers, each a
// plain look of its own (a tint, a hatch pattern or a gradient) over the selected block.
using System.Drawing;
using System.Drawing.Drawing2D;

namespace FarPoint.Win.Spread
{
    /// <summary>Paints the look of a selected block over its cells.</summary>
    public interface ISelectionRenderer
    {
        void PaintSelection(Graphics g, int x, int y, int width, int height);
    }

    /// <summary>A see-through tint of the highlight colour.</summary>
    public class DefaultSelectionRenderer : ISelectionRenderer
    {
        public virtual void PaintSelection(Graphics g, int x, int y, int width, int height)
        {
            using (var shade = new SolidBrush(Color.FromArgb(80, SystemColors.Highlight))) g.FillRectangle(shade, x, y, width, height);
        }
    }

    /// <summary>A hatch of the highlight colour in one pattern, framed.</summary>
    public abstract class HatchSelectionRenderer : ISelectionRenderer
    {
        private readonly HatchStyle style;

        protected HatchSelectionRenderer(HatchStyle style) => this.style = style;

        public void PaintSelection(Graphics g, int x, int y, int width, int height)
        {
            using (var hatch = new HatchBrush(style, Color.FromArgb(160, SystemColors.Highlight), Color.Transparent)) g.FillRectangle(hatch, x, y, width, height);
            using (var frame = new Pen(SystemColors.Highlight)) g.DrawRectangle(frame, x, y, width - 1, height - 1);
        }
    }

    public class BackwardDiagonalSelectionRenderer : HatchSelectionRenderer
    {
        public BackwardDiagonalSelectionRenderer() : base(HatchStyle.BackwardDiagonal) { }
    }

    public class CrossSelectionRenderer : HatchSelectionRenderer
    {
        public CrossSelectionRenderer() : base(HatchStyle.Cross) { }
    }

    public class DivotSelectionRenderer : HatchSelectionRenderer
    {
        public DivotSelectionRenderer() : base(HatchStyle.Divot) { }
    }

    public class SmallGridSelectionRenderer : HatchSelectionRenderer
    {
        public SmallGridSelectionRenderer() : base(HatchStyle.SmallGrid) { }
    }

    public class WaveSelectionRenderer : HatchSelectionRenderer
    {
        public WaveSelectionRenderer() : base(HatchStyle.Wave) { }
    }

    /// <summary>The highlight colour at the block's centre, fading out to its edges, framed.</summary>
    public class PathGradientSelectionRenderer : ISelectionRenderer
    {
        public void PaintSelection(Graphics g, int x, int y, int width, int height)
        {
            if (width <= 0 || height <= 0) return;
            // The gradient is made on a square and stretched over the block: drawn straight on a
            // long block, Mono's path gradient fills only a circle at its centre.
            using (var path = new GraphicsPath())
            {
                path.AddRectangle(new Rectangle(0, 0, 100, 100));
                using (var brush = new PathGradientBrush(path) { CenterColor = Color.FromArgb(160, SystemColors.Highlight), SurroundColors = new[] { Color.FromArgb(0, SystemColors.Highlight) } })
                {
                    brush.TranslateTransform(x, y);
                    brush.ScaleTransform(width / 100f, height / 100f);
                    g.FillRectangle(brush, x, y, width, height);
                }
            }
            using (var frame = new Pen(SystemColors.Highlight)) g.DrawRectangle(frame, x, y, width - 1, height - 1);
        }
    }
}
