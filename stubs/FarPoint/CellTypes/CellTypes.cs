// Part of the stand-in for the grid control library (shared/STANDIN.md): cell types, which turn a cell's value into its text.
using System;
using System.Globalization;

namespace FarPoint.Win.Spread.CellType
{
    /// <summary>The root of the cell types: shows the value as it is.</summary>
    public abstract class BaseCellType
    {
        internal virtual string Format(object value) => value?.ToString();
    }

    /// <summary>Shows a number with a fixed count of decimals, grouped when ShowSeparator is set.</summary>
    public class NumberCellType : BaseCellType
    {
        public int DecimalPlaces { get; set; } = 2;
        public bool ShowSeparator { get; set; }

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
