/*
 * Paints a beveled, glossy 7-pixel frame inside an optional matte band. The constructor sets the
 * inset to 20 with matte or 0 without, so without matte the band loops draw nothing. Paint draws
 * the matte band line by line first, then seven nested one-pixel rings whose shades come from the
 * border color through ControlPaint. From the outside in they run dark, base, light, lightest,
 * light, base, dark, which puts a highlight in the middle of the frame. Because the rings start at
 * the same origin as the matte, they cover the band's outer seven pixels.
 */
using System.Drawing;
using FarPoint.Win;
using System.Windows.Forms;

namespace FarPoint.Win.ResourcePortal
{
	public class GlossyBorder : IBorder
	{
		private Inset m_Inset;
		private Color m_clr = Color.Black;
		private Color matteColor = Color.White;

		public GlossyBorder(Color c, bool matte, Color matteColor)
		{
			m_clr = c;
			// An inset of 0 also makes the layout reserve no space for the frame.
			int v = matte ? 20 : 0;
			this.matteColor = matteColor;
			m_Inset = new Inset(v);
		}

		public Inset Inset { get { return m_Inset; } }
		public Color Color { get { return m_clr; } }
		public Color MatteColor { get { return matteColor; } }

		void IBorder.Paint(Graphics g, int x, int y, int width, int height)
		{
			if (width > 0 & height > 0)
			{
				Pen myMatPen = new Pen(matteColor);
			
				// The bottom inset is used as the band width for every side.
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

				// The four brushes give the shades: Dark for the outer and inner rings, the base
				// color next to them, Light next, and LightLight for the middle ring.
				SolidBrush grayBrush  = new SolidBrush(m_clr);
				SolidBrush whiteBrush = new SolidBrush(System.Windows.Forms.ControlPaint.Light(m_clr));
				SolidBrush whiteBrush2 = new SolidBrush(System.Windows.Forms.ControlPaint.LightLight(m_clr));
				SolidBrush blackBrush = new SolidBrush(System.Windows.Forms.ControlPaint.Dark(m_clr));



				// Ring i of the top edge lies on row y + i, starts at x + i and spans width - 2i;
				// for width 20 the innermost ring starts at x + 6 and is 8 pixels long.
				g.FillRectangle (blackBrush, x,
					y, width , 1);
				g.FillRectangle(grayBrush, x + 1,
					y + 1, width - 2, 1); 
				g.FillRectangle(whiteBrush, x + 2,
					y + 2, width - 4, 1);
				g.FillRectangle(whiteBrush2, x + 3,
					y + 3, width - 6, 1);
				g.FillRectangle(whiteBrush, x + 4,
					y + 4, width - 8, 1);
				g.FillRectangle(grayBrush, x + 5,
					y + 5, width - 10, 1); 
				g.FillRectangle(blackBrush, x + 6,
					y + 6, width - 12, 1);


				// The bottom edge mirrors the top, counting rows upward from y + height - 1.
				g.FillRectangle (blackBrush, x,
					y + height - 1, width , 1);
				g.FillRectangle(grayBrush, x + 1,
					y + height - 2, width - 2, 1); 
				g.FillRectangle(whiteBrush, x + 2,
					y + height - 3, width - 4, 1);
				g.FillRectangle(whiteBrush2, x + 3,
					y + height - 4, width - 6, 1);
				g.FillRectangle(whiteBrush, x + 4,
					y + height - 5, width - 8, 1);
				g.FillRectangle(grayBrush, x + 5,
					y + height - 6, width - 10, 1); 
				g.FillRectangle(blackBrush, x + 6,
					y + height - 7, width - 12, 1);


				// The left edge uses one-pixel columns that shrink by two pixels per ring,
				// matching the rows above so the rings meet at the corners.
				g.FillRectangle (blackBrush, x,
					y, 1 , height);
				g.FillRectangle(grayBrush, x + 1,
					y + 1, 1, height - 2);
				g.FillRectangle(whiteBrush, x + 2,
					y + 2, 1, height - 4);
				g.FillRectangle(whiteBrush2, x + 3,
					y + 3, 1, height - 6);
				g.FillRectangle(whiteBrush, x + 4,
					y + 4, 1, height - 8);
				g.FillRectangle(grayBrush, x + 5,
					y + 5, 1, height - 10); 
				g.FillRectangle(blackBrush, x + 6,
					y + 6, 1, height - 12);

				
				// The right edge mirrors the left, counting columns inward from x + width - 1.
				g.FillRectangle (blackBrush, x + width - 1,
					y, 1 , height);
				g.FillRectangle(grayBrush, x + width - 2,
					y + 1, 1, height - 2); 
				g.FillRectangle(whiteBrush, x + width - 3,
					y + 2, 1, height - 4);
				g.FillRectangle(whiteBrush2, x + width - 4,
					y + 3, 1, height - 6);
				g.FillRectangle(whiteBrush, x + width - 5,
					y + 4, 1, height - 8);
				g.FillRectangle(grayBrush, x + width - 6,
					y + 5, 1, height - 10); 
				g.FillRectangle(blackBrush, x + width - 7,
					y + 6, 1, height - 12);
			}
		}

	}
}
