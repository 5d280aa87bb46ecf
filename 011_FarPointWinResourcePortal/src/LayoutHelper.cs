using System;
using System.Drawing;
using System.Windows.Forms;

namespace FarPoint.Win.ResourcePortal
{
	/// <summary>
	/// Lays out the header panel at the top of each page.
	/// </summary>
	public static class LayoutHelper
	{
		/// <summary>
		/// Gives the description the height its lines of text need at its width, and ends the
		/// panel a margin below the lower of the title and the description. A line is given 1.4
		/// times the font's height, as the Chinese text is drawn in a fallback face whose lines are
		/// taller than the font's own. The margin is set for 96 DPI and scaled through
		/// Registry.Actual.
		/// </summary>
		public static void RelayoutPanel(Panel panel, Label title, Label description)
		{
			Size text = TextRenderer.MeasureText(description.Text, description.Font, new Size(description.Width, 0), TextFormatFlags.WordBreak);
			int lines = Math.Max(1, (int)Math.Ceiling(text.Height / (double)TextRenderer.MeasureText("X", description.Font).Height));
			description.Height = (int)(lines * description.Font.Height * 1.4) + description.Padding.Vertical;
			panel.PerformLayout();
			panel.Height = Math.Max(title.Bottom, description.Bottom) + FarPoint.Registry.Actual(10);
		}
	}
}
