/*
 * Paints two stacked vertical gradient bands over the panel's normal background when
 * GradientDimensions is not empty. The top band goes from RoyalBlue to White and the band below it
 * from White back to RoyalBlue. Both span the full client width and are each as tall as the
 * gradient rectangle, so a height of 40 fills rows 0–39 and 40–79.
 */
using System.Drawing;
using System.Drawing.Drawing2D;
using System.Windows.Forms;


namespace FarPoint.Win.ResourcePortal
{
    public class MyTableLayoutPanel : TableLayoutPanel
    {
        protected override void OnPaintBackground(PaintEventArgs e)
        {
            base.OnPaintBackground(e);

            if (!_gradRect.IsEmpty)
            {
                // The brush takes its bounds from _gradRect rather than the filled area, so the
                // colour ramp follows that rectangle's position.
                LinearGradientBrush lgb = new LinearGradientBrush(_gradRect, Color.RoyalBlue, Color.White, LinearGradientMode.Vertical);
                e.Graphics.FillRectangle(
                    lgb, 
                    new Rectangle(this.ClientRectangle.X, this.ClientRectangle.Y, this.ClientRectangle.Width, _gradRect.Height));

                LinearGradientBrush lgb2 = new LinearGradientBrush(_gradRect, Color.White, Color.RoyalBlue, LinearGradientMode.Vertical);
                e.Graphics.FillRectangle(
                    lgb2,
                    new Rectangle(this.ClientRectangle.X, this.ClientRectangle.Y + _gradRect.Height, this.ClientRectangle.Width, _gradRect.Height));
            }
        }

        /// <summary>
        /// Setting this does not invalidate the panel, so a new value appears only on the next
        /// repaint.
        /// </summary>
        public Rectangle GradientDimensions
        {
            get { return _gradRect; }
            set { _gradRect = value; }
        }

        Rectangle _gradRect = Rectangle.Empty;
    }
}
