// Part of the stand-in for the grid control library (shared/STANDIN.md): the drawing space, shapes
// laid over a sheet. A shape is a control placed over the sheet's cells at its Left and Top (counted
// from the first cell) while its sheet is shown; it paints its back colour, its background picture,
// its border and then its own foreground, and hands a mouse press to DoMouseDown; a drag moves it.
using System.Collections;
using System.Collections.Generic;
using System.Drawing;
using System.Windows.Forms;

namespace FarPoint.Win.Spread.DrawingSpace
{
    /// <summary>A shape over a sheet.</summary>
    public class PSShape : Control
    {
        public PSShape()
        {
            SetStyle(ControlStyles.SupportsTransparentBackColor | ControlStyles.OptimizedDoubleBuffer | ControlStyles.AllPaintingInWmPaint | ControlStyles.UserPaint, true);
        }

        /// <summary>Where the shape stands over the sheet's cells, as it was set when the shape was added.</summary>
        internal Point SheetLocation { get; set; }

        public new Picture BackgroundImage { get; set; }
        public IBorder Border { get; set; }
        public Sizing CanSize { get; set; }
        public bool CanRotate { get; set; }
        public int ShapeOutlineThickness { get; set; }

        /// <summary>A mouse press on the shape.</summary>
        public virtual void DoMouseDown(object sender, MouseEventArgs e) { }

        protected virtual void PaintSpecialForeground(Graphics g, Rectangle r) { }

        /// <summary>Where the left button took hold of the shape, while it drags the shape.</summary>
        private Point? grip;

        protected override void OnMouseDown(MouseEventArgs e)
        {
            base.OnMouseDown(e);
            DoMouseDown(this, e);
            if (e.Button == MouseButtons.Left) grip = e.Location;
        }

        /// <summary>A drag with the left button moves the shape over the sheet.</summary>
        protected override void OnMouseMove(MouseEventArgs e)
        {
            base.OnMouseMove(e);
            if (grip == null) return;
            var by = new Size(e.X - grip.Value.X, e.Y - grip.Value.Y);
            SheetLocation += by;
            Location += by;
            Parent?.Invalidate();
        }

        protected override void OnMouseUp(MouseEventArgs e)
        {
            base.OnMouseUp(e);
            grip = null;
        }

        protected override void OnPaint(PaintEventArgs e)
        {
            var r = ClientRectangle;
            BackgroundImage?.Paint(e.Graphics, r);
            if (ShapeOutlineThickness > 0)
                using (var pen = new Pen(ForeColor, ShapeOutlineThickness)) e.Graphics.DrawRectangle(pen, r.X, r.Y, r.Width - 1, r.Height - 1);
            Border?.Paint(e.Graphics, r.X, r.Y, r.Width, r.Height);
            PaintSpecialForeground(e.Graphics, r);
            base.OnPaint(e);
        }
    }

    /// <summary>A rectangle shape.</summary>
    public class RectangleShape : PSShape
    {
        protected override void PaintSpecialForeground(Graphics g, Rectangle r)
        {
            using (var pen = new Pen(ForeColor)) g.DrawRectangle(pen, r.X, r.Y, r.Width - 1, r.Height - 1);
        }
    }

    /// <summary>An arrow pointing right, filled with the back colour and outlined in the fore colour; the shape is the arrow alone.</summary>
    public class ArrowShape : PSShape
    {
        private Point[] Arrow(Rectangle r)
        {
            int head = r.Width / 3, shaft = r.Height / 4;
            return new[]
            {
                new Point(r.X, r.Y + shaft), new Point(r.Right - head, r.Y + shaft), new Point(r.Right - head, r.Y),
                new Point(r.Right - 1, r.Y + r.Height / 2), new Point(r.Right - head, r.Bottom - 1),
                new Point(r.Right - head, r.Bottom - 1 - shaft), new Point(r.X, r.Bottom - 1 - shaft),
            };
        }

        protected override void OnResize(System.EventArgs e)
        {
            base.OnResize(e);
            using (var path = new System.Drawing.Drawing2D.GraphicsPath())
            {
                path.AddPolygon(Arrow(new Rectangle(0, 0, Width + 1, Height + 1)));
                Region = new Region(path);
            }
        }

        protected override void PaintSpecialForeground(Graphics g, Rectangle r)
        {
            using (var pen = new Pen(ForeColor)) g.DrawPolygon(pen, Arrow(r));
        }
    }

    /// <summary>
    /// A small tool window whose buttons add a shape (a rectangle or an arrow) to the drawing
    /// container it edits, over the grid's active sheet; each new shape stands a little lower
    /// and to the right of the one before.
    /// </summary>
    public class DrawingToolbar : Form
    {
        private readonly FpSpread spread;
        private int added;

        public DrawingToolbar(FarPoint.Win.Spread.FpSpread spread, DrawingContainer container)
        {
            this.spread = spread;
            Text = "Drawing";
            FormBorderStyle = FormBorderStyle.FixedToolWindow;
            ShowInTaskbar = false;
            StartPosition = FormStartPosition.Manual;
            ClientSize = new Size(150, 60);
            var bar = new FlowLayoutPanel { Dock = DockStyle.Fill };
            foreach (var kind in new[] { "Rectangle", "Arrow" })
            {
                var button = new Button { Text = kind, AutoSize = true };
                button.Click += (s, e) => Add(kind == "Arrow" ? new ArrowShape { BackColor = Color.LightBlue } : (PSShape)new RectangleShape());
                bar.Controls.Add(button);
            }
            Controls.Add(bar);
        }

        private void Add(PSShape shape)
        {
            added++;
            shape.Name = "shape" + added;
            shape.ForeColor = Color.Black;
            shape.SetBounds(20 * added, 20 * added, 60, 30);
            spread.ActiveSheet?.AddShape(shape);
        }
    }

    /// <summary>The shapes of a sheet.</summary>
    public class DrawingContainer
    {
        public ShapeCollection ContainedObjects { get; } = new ShapeCollection();
    }

    public class ShapeCollection : IEnumerable
    {
        internal readonly List<PSShape> Items = new List<PSShape>();

        public int Count => Items.Count;
        public PSShape this[int index] => Items[index];
        public IEnumerator GetEnumerator() => Items.GetEnumerator();
    }
}

namespace FarPoint.Win.Spread
{
    using FarPoint.Win.Spread.DrawingSpace;

    public partial class SheetView
    {
        public DrawingContainer DrawingContainer { get; } = new DrawingContainer();

        /// <summary>Lays a shape over the sheet at its Left and Top, counted from the first cell.</summary>
        public void AddShape(PSShape shape)
        {
            shape.SheetLocation = shape.Location;
            DrawingContainer.ContainedObjects.Items.Add(shape);
            Owner?.Controls.Add(shape);
            shape.BringToFront();
            Invalidate();
        }

        /// <summary>Takes the shape of that name off the sheet.</summary>
        public void RemoveShape(string name)
        {
            foreach (var shape in DrawingContainer.ContainedObjects.Items.FindAll(s => s.Name == name))
            {
                DrawingContainer.ContainedObjects.Items.Remove(shape);
                shape.Parent?.Controls.Remove(shape);
            }
            Invalidate();
        }
    }

    public partial class FpSpread
    {
        /// <summary>Moves the active sheet's shapes over their cells and hides the other sheets' shapes.</summary>
        private void PlaceShapes()
        {
            foreach (SheetView sheet in Sheets)
                foreach (var shape in sheet.DrawingContainer.ContainedObjects.Items)
                {
                    bool show = sheet == ActiveSheet;
                    var at = new Point(shape.SheetLocation.X + sheet.RowHeaderWidth - hScroll.Value, shape.SheetLocation.Y + FixedTop - vScroll.Value);
                    if (show && shape.Location != at) shape.Location = at;
                    if (shape.Visible != show) shape.Visible = show;
                }
        }
    }
}
