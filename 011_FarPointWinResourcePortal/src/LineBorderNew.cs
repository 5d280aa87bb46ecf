/*
 * Draws a solid frame of a fixed 7-pixel thickness in one color, optionally over a 20-pixel matte
 * band. The public Paint passes the integer rectangle to InnerPaint, which works in float
 * coordinates. InnerPaint draws the matte lines for each side first, then seven border-colored
 * lines per side. The frame therefore covers the matte band's outer seven pixels.
 */
using System.Drawing;
using FarPoint.Win;

namespace FarPoint.Win.ResourcePortal
{
	public class LineBorderNew : IBorder
	{
		private Color color;
		private Inset inset;
		private Color matteColor;
		/// <summary>
		/// The thickness has no setter, so every instance draws a 7-pixel frame.
		/// </summary>
		private int thickness = 7;

		public LineBorderNew(Color color, bool matte, Color matteColor)
		{
			this.color = color;
			this.matteColor = matteColor;
			inset = new Inset ( matte ? 20 : 0);  
		}

		public Color Color { get { return color; } }
		public Color MatteColor { get { return matteColor; } }
		public Inset Inset { get { return inset; } }
		public int Thickness { get { return this.thickness; } }

		/// <summary>
		/// Unlike the other borders here, this method does not check for a positive size before
		/// drawing.
		/// </summary>
		public virtual void Paint(Graphics g, int x, int y, int width, int height)
		{
			InnerPaint(g, x, y , width , height);
		}

		private void InnerPaint(Graphics g, float x, float y, float width, float height)
		{
			Pen myMatPen = new Pen(matteColor);
			
			// The bottom inset sets the number of matte lines per side: 20 with matte, 0 without.
			int matIns = Inset.Bottom;
			// left
			for (int i = 0; i < matIns && i < width; i++)
			{
				g.DrawLine(myMatPen, x + i, y, x + i, y + height - 1);
			}
			// top
			for (int i = 0; i < matIns && i < height; i++)
			{
				g.DrawLine(myMatPen, x, y+i, x + width - 1, y + i);
			}
			// right
			for (int i = 0; i < matIns && i < width; i++)
			{
				g.DrawLine(myMatPen, x + width - 1 - i, y, x + width - 1 - i, y + height - 1);
			}
			// bottom
			for (int i = 0; i < matIns && i < height; i++)
			{
				g.DrawLine(myMatPen, x, y + height -1 - i, x + width - 1, y + height - 1 - i);
			}
			myMatPen.Dispose();

			Pen lp = new Pen(color);
			// Each side gets up to seven one-pixel lines, capped by the cell size; a 4-pixel-wide
			// cell gets only 4 vertical lines per side.
			for (int i = 0; i < thickness && i < width; i++)
			{
				g.DrawLine(lp, x + i, y, x + i, y + height - 1);
			}
			for (int i = 0; i < thickness && i < height; i++)
			{
				g.DrawLine(lp, x, y+i, x + width - 1, y + i);
			}
			for (int i = 0; i < thickness && i < width; i++)
			{
				g.DrawLine(lp, x + width - 1 - i, y, x + width - 1 - i, y + height - 1);
			}
			for (int i = 0; i < thickness && i < height; i++)
			{
				g.DrawLine(lp, x, y + height -1 - i, x + width - 1, y + height - 1 - i);
			}
			lp.Dispose();
		}
	}
}
