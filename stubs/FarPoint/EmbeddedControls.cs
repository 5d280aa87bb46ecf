// Part of the stand-in for the grid control library (shared/STANDIN.md): Windows Forms controls placed
// in cells. A control sits over its cell while its sheet is shown and moves with scrolling; one that
// its ActivationPolicy keeps inactive is painted as a picture through its ControlPaint.
using System.Collections.Generic;
using System.Linq;
using System.Drawing;
using System.Windows.Forms;
using FarPoint.Win.Spread.DrawingSpace;

namespace FarPoint.Win.Spread.DrawingSpace
{
    public enum ChildActivationPolicy { RequiresEnabled, RequiresEnabledAndVisible }
    public enum Moving { None, Horizontal, Vertical, HorizontalAndVertical }
    public enum Sizing { None, Width, Height, WidthAndHeight }

    /// <summary>What a control placed in a cell tells the grid about itself.</summary>
    public interface IEmbeddedControlSupport
    {
        ChildActivationPolicy ActivationPolicy { get; set; }
        Moving CanMove { get; set; }
        Sizing CanSize { get; set; }
        void ControlPaint(Graphics g, Rectangle r, Appearance appearance, object value, bool isSelected, bool isLocked, float zoomFactor);
    }
}

namespace FarPoint.Win.Spread
{
    /// <summary>A control placed over a cell of a sheet.</summary>
    internal class EmbeddedControl
    {
        public Control Control;
        public int Row, Column;

        /// <summary>
        /// Whether the control shows itself: both activation policies need it enabled. A disabled
        /// one is painted by the grid through ControlPaint.
        /// </summary>
        public bool Live => Control.Enabled;
    }

    public partial class SheetView
    {
        internal readonly List<EmbeddedControl> EmbeddedControls = new List<EmbeddedControl>();

        /// <summary>Takes the control of that name out of the grid that shows this sheet, whichever sheet it was placed on.</summary>
        public void RemoveControl(string name)
        {
            var grid = Owner;
            foreach (var sheet in grid != null ? grid.Sheets.Cast<SheetView>() : new[] { this })
                foreach (var embedded in sheet.EmbeddedControls.FindAll(e => e.Control.Name == name))
                {
                    sheet.EmbeddedControls.Remove(embedded);
                    grid?.Controls.Remove(embedded.Control);
                }
        }
    }

    public partial class FpSpread
    {
        /// <summary>Places a control over a cell of a sheet.</summary>
        public void AddControl(Control control, int sheetIndex, int row, int column)
        {
            Sheets[sheetIndex].EmbeddedControls.Add(new EmbeddedControl { Control = control, Row = row, Column = column });
            Controls.Add(control);
            control.BringToFront();
            Invalidate();
        }

        /// <summary>Moves the active sheet's controls (and an open editor) onto their cells and hides the others.</summary>
        private void PlaceControls(List<Line> lines, Rectangle area)
        {
            foreach (SheetView sheet in Sheets)
                foreach (var embedded in sheet.EmbeddedControls)
                {
                    var cell = sheet == ActiveSheet ? CellRectangle(lines, embedded.Row, embedded.Column) : Rectangle.Empty;
                    bool show = !cell.IsEmpty && area.IntersectsWith(cell) && embedded.Live;
                    if (show && embedded.Control.Bounds != cell) embedded.Control.Bounds = cell;
                    if (embedded.Control.Visible != show) embedded.Control.Visible = show;
                }
            // An open editor stays over its cell as the cells scroll, cut to the part of it in its pane's cells (right of its sheet's
            // row headers); while its cell is out of them it waits (with the keys) outside the grid.
            if (EditingControl == null) return;
            var line = LineOf(lines, editSheet, editRow, editColumn, activeRowViewport, activeColumnViewport);
            var pane = line.Sheet == null ? Rectangle.Empty : Rectangle.Intersect(area,
                Rectangle.FromLTRB(System.Math.Max(line.Clip.Left, line.HeaderX + editSheet.RowHeaderWidth), line.Clip.Top, line.Clip.Right, line.Clip.Bottom));
            var shown = Rectangle.Intersect(pane, new Rectangle(line.Sheet == null ? Point.Empty : CellBounds(line, editColumn).Location, editorSize));
            if (shown.Width <= 0 || shown.Height <= 0) shown = new Rectangle(-editorSize.Width, -editorSize.Height, editorSize.Width, editorSize.Height);
            if (shown == editorPlaced) return;
            editorPlaced = shown;
            EditingControl.Bounds = shown;
            // A control that keeps its own height (a one-line text box) stays inside the pane too.
            if (shown.X >= 0 && EditingControl.Bottom > pane.Bottom) EditingControl.Top = System.Math.Max(pane.Top, pane.Bottom - EditingControl.Height);
        }

        /// <summary>The open editor's own size, and where it was last placed.</summary>
        private Size editorSize;
        private Rectangle editorPlaced;

        /// <summary>The active sheet's inactive controls, painted as pictures in their cells.</summary>
        private void PaintControlPictures(List<Line> lines, Graphics g)
        {
            if (ActiveSheet == null) return;
            foreach (var embedded in ActiveSheet.EmbeddedControls)
                if (!embedded.Live && embedded.Control is IEmbeddedControlSupport support)
                {
                    var cell = CellRectangle(lines, embedded.Row, embedded.Column);
                    if (!cell.IsEmpty)
                        support.ControlPaint(g, cell, ActiveSheet.GetStyle(embedded.Row, embedded.Column).GetAppearance(null),
                            ActiveSheet.GetValue(embedded.Row, embedded.Column), false, false, 1f);
                }
        }
    }
}
