// Part of the stand-in for the grid control library (shared/STANDIN.md): cell types, which turn a cell's value into its text and paint it.
using System;
using System.Drawing;
using System.Globalization;
using System.Windows.Forms;

namespace FarPoint.Win.Spread.CellType
{
    /// <summary>The root of the cell types: paints the value's text on the cell's back colour.</summary>
    public abstract class BaseCellType : IRenderer
    {
        internal virtual string Format(object value) => value is DBNull ? null : value?.ToString();

        /// <summary>Numbers stand at the right, other text at the left, unless the style aligns them.</summary>
        internal virtual bool AlignsRight(object value) =>
            value is IConvertible && !(value is string) && !(value is bool) && !(value is DateTime) && !(value is DBNull);

        public virtual Size GetPreferredSize(Graphics g, Size size, Appearance appearance, object value, float zoomFactor) =>
            TextRenderer.MeasureText(Format(value) ?? "", appearance?.Font ?? Control.DefaultFont);

        public virtual void PaintCell(Graphics g, Rectangle r, Appearance appearance, object value, bool isSelected, bool isLocked, float zoomFactor)
        {
            using (var back = new SolidBrush(appearance.BackColor)) g.FillRectangle(back, r);
            var text = Format(value);
            if (string.IsNullOrEmpty(text)) return;
            var flags = TextFormatFlags.EndEllipsis | TextFormatFlags.NoPrefix;
            switch (appearance.HorizontalAlignment)
            {
                case CellHorizontalAlignment.Center: flags |= TextFormatFlags.HorizontalCenter; break;
                case CellHorizontalAlignment.Right: flags |= TextFormatFlags.Right; break;
                case CellHorizontalAlignment.General: if (AlignsRight(value)) flags |= TextFormatFlags.Right; break;
            }
            switch (appearance.VerticalAlignment)
            {
                case CellVerticalAlignment.Top: break;
                case CellVerticalAlignment.Bottom: flags |= TextFormatFlags.Bottom; break;
                default: flags |= TextFormatFlags.VerticalCenter; break;
            }
            TextRenderer.DrawText(g, text, appearance.Font ?? Control.DefaultFont, r, appearance.ForeColor, flags);
        }

        public virtual bool CanBeOverflown() => true;
        public virtual bool CanOverflow() => false;
    }

    /// <summary>Shows any value as its text.</summary>
    public class GeneralCellType : BaseCellType { }

    /// <summary>Shows a number with a fixed count of decimals, grouped when ShowSeparator is set.</summary>
    public class NumberCellType : BaseCellType
    {
        public int DecimalPlaces { get; set; } = 2;
        public bool ShowSeparator { get; set; }

        internal override bool AlignsRight(object value) => true;

        internal override string Format(object value)
        {
            if (value == null || value is DBNull) return null;
            if (value is string s && !double.TryParse(s, out _)) return s;
            double d = Convert.ToDouble(value, CultureInfo.CurrentCulture);
            return d.ToString((ShowSeparator ? "N" : "F") + DecimalPlaces, CultureInfo.CurrentCulture);
        }
    }

    /// <summary>A number shown as money: with the culture's currency symbol when ShowCurrencySymbol is set.</summary>
    public class CurrencyCellType : NumberCellType
    {
        public bool ShowCurrencySymbol { get; set; } = true;

        internal override string Format(object value)
        {
            var text = base.Format(value);
            if (!ShowCurrencySymbol || text == null || !double.TryParse(text, NumberStyles.Any, CultureInfo.CurrentCulture, out _)) return text;
            var format = CultureInfo.CurrentCulture.NumberFormat;
            return text.StartsWith("-") ? "-" + format.CurrencySymbol + text.Substring(1) : format.CurrencySymbol + text;
        }
    }
}
