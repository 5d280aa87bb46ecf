/*
 * Wraps an optional base border and adds stacked one-pixel red underlines at the bottom, separated
 * by one-pixel gaps. The constructor rejects counts below 1. It keeps the base border's inset but
 * raises the bottom inset to at least 2 * count - 1. Paint clears that band to white, lets the
 * base border paint, then draws the lines.
 */
using System;
using System.Drawing;
using FarPoint.Win;

namespace FarPoint.Win.ResourcePortal
{
	public class underlineborder : IBorder
	{
		private int underlineCount;
		private Inset m_Inset;
		private IBorder baseBorder;

		public Inset Inset { get { return m_Inset; } }

		public underlineborder(int underlineCount, IBorder baseBorder)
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
			// For a count of 3 the bottom inset is at least 5: three lines and two gaps.
			m_Inset = new Inset(oldInset.Left, oldInset.Top, oldInset.Right, Math.Max(oldInset.Bottom, 2 * underlineCount - 1));
		}

		void IBorder.Paint(Graphics g, int x, int y, int width, int height)
		{
			if (width > 0 & height > 0) {
				int h = Math.Min(2 * underlineCount - 1, height);
				int w = width;
				// Because w equals the width, x0 is always x, so the lines span the full width.
				int x0 = x + (width - w) / 2;
				int y0 = y + height - h;

				g.FillRectangle(Brushes.White, x, y0, width, h);
				
				if (baseBorder != null) 
				{
					baseBorder.Paint(g, x, y, width, height);
				}
				// For h = 5 the lines go at y0 + 4, y0 + 2 and y0, and the loop ends when h drops
				// to -1.
				while (h > 0) 
				{
					g.FillRectangle(Brushes.Red, x0, y0 + h - 1, w, 1);
					h = h - 2;
				}
			}
		}
	}
}
