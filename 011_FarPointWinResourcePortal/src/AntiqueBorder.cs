/*
 * Paints a picture-frame border: a band in the matte color, then a frame in the border color with
 * solid blocks at the corners. The constructor sets the inset to 20 with matte or 8 without. Paint
 * uses the bottom inset as the width of the matte band, which it draws line by line on each side.
 * It then fills a 5-pixel matte-colored strip and a 3-pixel border-colored strip along each edge,
 * and adds corner blocks. Every strip and block size is clamped to the width and height.
 */
using System;
using System.Drawing;
using FarPoint.Win;

namespace FarPoint.Win.ResourcePortal
{
	public class AntiqueBorder : IBorder
	{
		private Inset m_Inset;
		private Color m_clr = Color.Black;
		private Color matteColor = Color.White;

		public AntiqueBorder(Color c, bool matte, Color matteColor)
		{
			m_clr = c;
			this.matteColor = matteColor;
			// With matte the band is 20 pixels, otherwise 8, so the matte still shows around the
			// 7-pixel corner blocks.
			int v = matte ? 20 : 8;
			m_Inset = new Inset(v);
		}

		public Inset Inset { get { return m_Inset; } }
		public Color Color { get { return m_clr; } }
		public Color MatteColor { get { return matteColor; } }

		void IBorder.Paint(Graphics g, int x, int y, int width, int height)
		{
			// An empty or negative rectangle draws nothing.
			if (width > 0 & height > 0)
			{
				Pen myMatPen = new Pen(matteColor);
			
				// The bottom inset sets the band width for all four sides, and each loop also
				// stops at the cell size: a 6-pixel-wide cell gets 6 vertical lines, not 20.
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

				SolidBrush blackBrush = new SolidBrush(m_clr);
				SolidBrush whiteBrush = new SolidBrush(matteColor);

				// Clamping keeps rectangles inside small cells: for width 4, t1 = 3, t2 = 4 and t3
				// = 4.
				int t1 = Math.Min(3, width);
				int t2 = Math.Min(5, width);
				int t3 = Math.Min(7, width);
				int tt1 = Math.Min(3, height);
				int tt2 = Math.Min(5, height);
				int tt3 = Math.Min(7, height);



				// The 5-pixel matte strips lie under the 3-pixel border strips drawn next, leaving
				// a 2-pixel matte gap inside the outer line.
				g.FillRectangle(whiteBrush, x,
					y, t2, height);
				g.FillRectangle(whiteBrush, x,
					y, width, tt2);
				g.FillRectangle(whiteBrush, x + width -t2,
					y, t2, height);
				g.FillRectangle(whiteBrush, x,
					y + height - tt2, width, tt2);


				g.FillRectangle(blackBrush, x,
					y, t1, height);
				g.FillRectangle(blackBrush, x,
					y, width, tt1);
				g.FillRectangle(blackBrush, x + width -t1,
					y, t1, height);
				g.FillRectangle(blackBrush, x,
					y + height - tt1, width, tt1);

				// Each corner overlays a 7x5 and a 5x7 rectangle, giving a 7x7 square with its
				// inner 2x2 corner left open.
				g.FillRectangle(blackBrush, x,
					y, t3, tt2);
				g.FillRectangle(blackBrush, x,
					y, t2, tt3);
				g.FillRectangle(blackBrush, x + width - t3,
					y, t3, tt2);
				g.FillRectangle(blackBrush, x + width - t2,
					y, t2, tt3);
				g.FillRectangle(blackBrush, x + width - t3,
					y + height - tt2, t3, tt2);
				g.FillRectangle(blackBrush, x + width - t2,
					y + height - tt3, t2, tt3);
				g.FillRectangle(blackBrush, x,
					y + height - tt2, t3, tt2);
				g.FillRectangle(blackBrush, x,
					y + height - tt3, t2, tt3);

				blackBrush.Dispose();
				whiteBrush.Dispose();
			}
		}

	}
}
