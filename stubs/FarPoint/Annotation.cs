// Part of the stand-in for the grid control library (shared/STANDIN.md): annotation mode, in which the mouse draws on the grid.
using System;
using System.Collections.Generic;
using System.Drawing;
using System.Windows.Forms;
using FarPoint.Win.Spread.DrawingSpace;

namespace FarPoint.Win.Spread.DrawingSpace
{
    /// <summary>
    /// What the mouse draws on in annotation mode: BackColor tints the grid while the mode is on,
    /// ForeColor is the pen. Each stroke is a figure of lines; CloseFigures set by the time the
    /// mode ends joins each figure's last point to its first.
    /// </summary>
    public class DrawingSurface
    {
        internal readonly List<List<Point>> Figures = new List<List<Point>>();

        public Color BackColor { get; set; } = Color.Transparent;
        public Color ForeColor { get; set; } = Color.Black;
        public bool CloseFigures { get; set; }

        internal void Paint(Graphics g)
        {
            using (var pen = new Pen(ForeColor, 2))
                foreach (var figure in Figures)
                {
                    if (figure.Count < 2) continue;
                    if (CloseFigures && figure.Count > 2) g.DrawPolygon(pen, figure.ToArray());
                    else g.DrawLines(pen, figure.ToArray());
                }
        }
    }
}

namespace FarPoint.Win.Spread
{
    public delegate void AnnotationModeEventHandler(object sender, AnnotationModeEventArgs e);

    /// <summary>Hands the drawing surface of an annotation session to its handlers.</summary>
    public class AnnotationModeEventArgs : EventArgs
    {
        public AnnotationModeEventArgs(DrawingSurface drawingSurface) => DrawingSurface = drawingSurface;
        public DrawingSurface DrawingSurface { get; }
    }

    public partial class FpSpread
    {
        private readonly List<DrawingSurface> annotations = new List<DrawingSurface>();
        private DrawingSurface annotating;
        private List<Point> stroke;

        public event AnnotationModeEventHandler AnnotationModeStarting;
        public event AnnotationModeEventHandler AnnotationModeEnding;

        /// <summary>Starts a session with a new drawing surface, which the Starting handlers may colour.</summary>
        public void StartAnnotationMode()
        {
            if (annotating != null) return;
            var surface = new DrawingSurface();
            AnnotationModeStarting?.Invoke(this, new AnnotationModeEventArgs(surface));
            annotating = surface;
            annotations.Add(surface);
            Invalidate();
        }

        /// <summary>Ends the session; what was drawn stays on the grid, without the tint.</summary>
        public void StopAnnotationMode()
        {
            if (annotating == null) return;
            AnnotationModeEnding?.Invoke(this, new AnnotationModeEventArgs(annotating));
            annotating = null;
            stroke = null;
            Invalidate();
        }

        private bool AnnotationDown(MouseEventArgs e)
        {
            if (annotating == null) return false;
            if (e.Button == MouseButtons.Left)
            {
                stroke = new List<Point> { e.Location };
                annotating.Figures.Add(stroke);
            }
            return true;
        }

        private bool AnnotationMove(MouseEventArgs e)
        {
            if (annotating == null) return false;
            if (stroke != null && e.Button == MouseButtons.Left)
            {
                stroke.Add(e.Location);
                Invalidate();
            }
            return true;
        }

        private void AnnotationUp() => stroke = null;

        private void PaintAnnotations(Graphics g)
        {
            if (annotating != null)
                using (var tint = new SolidBrush(annotating.BackColor)) g.FillRectangle(tint, ClientRectangle);
            foreach (var surface in annotations) surface.Paint(g);
        }
    }
}
