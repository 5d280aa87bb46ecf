// Part of the stand-in for the grid control library (shared/STANDIN.md): drawing elements the parts
// paint with (a button face with a picture on it), and the library's own images.
using System.Drawing;

namespace FarPoint.Win
{
    public enum RenderStyle { Normal, Stretch, Tile, StretchAndScale }
    public enum HorizontalAlignment { Left, Center, Right, Justify, Distributed }
    public enum VerticalAlignment { Top, Center, Bottom }

    /// <summary>Something that paints itself in a rectangle.</summary>
    public interface IElement
    {
        ElementState State { get; }
        void OnPaintBackground(Graphics g, Rectangle rect);
        void OnPaint(Graphics g, Rectangle rect);
    }

    /// <summary>An image placed in a rectangle as its style and alignment say; the transparent colour is left out.</summary>
    public class Picture
    {
        private readonly Image image;
        private readonly RenderStyle style;
        private readonly Color transparent;
        private readonly HorizontalAlignment horizontal;
        private readonly VerticalAlignment vertical;

        private readonly int tolerance;

        public Picture(Image image, RenderStyle style, Color transparentColor, HorizontalAlignment horizontalAlignment, VerticalAlignment verticalAlignment)
        {
            this.image = image;
            this.style = style;
            transparent = transparentColor;
            horizontal = horizontalAlignment;
            vertical = verticalAlignment;
        }

        public Picture(Image image) : this(image, RenderStyle.Normal) { }

        public Picture(Image image, RenderStyle style) : this(image, style, Color.Empty, HorizontalAlignment.Center, VerticalAlignment.Center) { }

        /// <summary>A centred picture whose colours within the tolerance of the transparent colour are left out.</summary>
        public Picture(Image image, RenderStyle style, Color transparentColor, int transparencyTolerance)
            : this(image, style, transparentColor, HorizontalAlignment.Center, VerticalAlignment.Center) => tolerance = transparencyTolerance;

        private static Color Shift(Color c, int by) =>
            Color.FromArgb(System.Math.Max(0, System.Math.Min(255, c.R + by)), System.Math.Max(0, System.Math.Min(255, c.G + by)), System.Math.Max(0, System.Math.Min(255, c.B + by)));

        internal void Paint(Graphics g, Rectangle rect)
        {
            if (image == null) return;
            using (var attributes = new System.Drawing.Imaging.ImageAttributes())
            {
                if (!transparent.IsEmpty) attributes.SetColorKey(Shift(transparent, -tolerance), Shift(transparent, tolerance));
                if (style == RenderStyle.Stretch)
                {
                    g.DrawImage(image, rect, 0, 0, image.Width, image.Height, GraphicsUnit.Pixel, attributes);
                    return;
                }
                int x = horizontal == HorizontalAlignment.Left ? rect.X : horizontal == HorizontalAlignment.Right ? rect.Right - image.Width : rect.X + (rect.Width - image.Width) / 2;
                int y = vertical == VerticalAlignment.Top ? rect.Y : vertical == VerticalAlignment.Bottom ? rect.Bottom - image.Height : rect.Y + (rect.Height - image.Height) / 2;
                g.DrawImage(image, new Rectangle(x, y, image.Width, image.Height), 0, 0, image.Width, image.Height, GraphicsUnit.Pixel, attributes);
            }
        }
    }

    /// <summary>A raised button face with its border and an image on it.</summary>
    public class ButtonElement : IElement
    {
        public IBorder Border { get; set; }
        public Picture ForegroundImage { get; set; }
        public ElementState State => ElementState.Normal;

        public void OnPaintBackground(Graphics g, Rectangle rect) => g.FillRectangle(SystemBrushes.Control, rect);

        public void OnPaint(Graphics g, Rectangle rect)
        {
            ForegroundImage?.Paint(g, rect);
            Border?.Paint(g, rect.X, rect.Y, rect.Width, rect.Height);
        }
    }
}
