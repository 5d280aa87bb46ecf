/*
 * Adds stacked one-pixel red underlines below an optional base border, spanning the middle 75
 * percent of the width. Counts below 1 are rejected. The bottom inset grows to at least 2 * count
 * - 1. Paint clears the underline band to white across the full width, paints the base border,
 * then draws the lines bottom-up, skipping every other row.
 */
using System;
using System.Drawing;
using FarPoint.Win;

namespace FarPoint.Win.ResourcePortal
{
	public class customunderline : IBorder
	{
		private int underlineCount;
		private IBorder baseBorder;
		private Inset m_Inset;

		public customunderline(int underlineCount, IBorder baseBorder)
		{
			if (underlineCount < 1) 
			{
				throw new ArgumentException();
			}
			Inset oldInset;
			if (baseBorder == null)
			{
				oldInset = new Inset(0, 0, 0, 0);
			} 
			else 
			{
				oldInset = baseBorder.Inset;
			}
			this.underlineCount = underlineCount;
			this.baseBorder = baseBorder;
			// Left, top and right insets come from the base border, or are 0 when there is none.
			m_Inset = new Inset(oldInset.Left, oldInset.Top, oldInset.Right, Math.Max(oldInset.Bottom, 2 * underlineCount - 1));
		}

		public Inset Inset { get { return m_Inset; } }

		void IBorder.Paint(Graphics g, int x, int y, int width, int height)
		{
			if (width > 0 & height > 0) {
				int h = Math.Min(2 * underlineCount - 1, height);
				// Integer math truncates: for width 100, w = 75 and x0 = x + 12; for width 10, w =
				// 7 and x0 = x + 1.
				int w = width * 75 / 100;
				int x0 = x + (width - w) / 2;
				int y0 = y + height - h;
				// White fills the whole band before the base border paints over it.
				g.FillRectangle(Brushes.White, x, y0, width, h);
				if (baseBorder != null) 
				{
					baseBorder.Paint(g, x, y, width, height);
				}
				// The height is clamped to the cell, so a short cell shows fewer lines, starting
				// from the bottom row.
				while (h > 0) 
				{
					g.FillRectangle(Brushes.Red, x0, y0 + h - 1, w, 1);
					h = h - 2;
				}
			}
		}
	}
}
