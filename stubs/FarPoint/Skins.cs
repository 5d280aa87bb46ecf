// Part of the stand-in for the grid control library (shared/STANDIN.md): skins. The library's skins
// are not rebuilt: each built-in skin here is a plain set of colours (sheet, cells, grid lines,
// headers and a stripe of alternating rows) that Apply sets on a sheet.
using System.Collections;
using System.Collections.Generic;
using System.Drawing;

namespace FarPoint.Win.Spread
{
    /// <summary>A named set of colours for a sheet.</summary>
    public class SheetSkin
    {
        internal SheetSkin(string name, Color back, Color cellBack, Color cellFore, Color gridLine, Color headerBack, Color headerFore, Color stripe)
        {
            Name = name;
            BackColor = back;
            CellBackColor = cellBack;
            CellForeColor = cellFore;
            GridLineColor = gridLine;
            HeaderBackColor = headerBack;
            HeaderForeColor = headerFore;
            StripeColor = stripe;
        }

        public string Name { get; }
        internal Color BackColor, CellBackColor, CellForeColor, GridLineColor, HeaderBackColor, HeaderForeColor, StripeColor;

        /// <summary>Sets the skin's colours on a sheet; a stripe colour makes every second row that colour.</summary>
        public void Apply(SheetView sheet)
        {
            sheet.GrayAreaBackColor = BackColor;
            sheet.DefaultStyle.BackColor = CellBackColor;
            sheet.DefaultStyle.ForeColor = CellForeColor;
            sheet.HorizontalGridLine = new GridLine(GridLineType.Flat, GridLineColor);
            sheet.VerticalGridLine = new GridLine(GridLineType.Flat, GridLineColor);
            foreach (var header in new[] { sheet.ColumnHeader.DefaultStyle, sheet.RowHeader.DefaultStyle, sheet.SheetCorner.DefaultStyle })
            {
                header.BackColor = HeaderBackColor;
                header.ForeColor = HeaderForeColor;
            }
            sheet.AlternatingRows.Count = StripeColor.IsEmpty ? 0 : 2;
            if (!StripeColor.IsEmpty)
            {
                sheet.AlternatingRows[0].BackColor = CellBackColor;
                sheet.AlternatingRows[1].BackColor = StripeColor;
            }
            sheet.Invalidate();
        }

        /// <summary>Sets the skin on each sheet of a grid.</summary>
        public void Apply(FpSpread spread)
        {
            foreach (SheetView sheet in spread.Sheets) Apply(sheet);
        }
    }

    /// <summary>The built-in skins, in a fixed order.</summary>
    public static class DefaultSkins
    {
        private static readonly List<SheetSkin> skins = new List<SheetSkin>
        {
            new SheetSkin("Default", SystemColors.ControlDark, SystemColors.Window, SystemColors.WindowText, Color.LightGray, SystemColors.Control, SystemColors.ControlText, Color.Empty),
            new SheetSkin("Classic1", Color.Gray, Color.White, Color.Black, Color.Silver, Color.Navy, Color.White, Color.Empty),
            new SheetSkin("Classic2", Color.Gray, Color.White, Color.Black, Color.Silver, Color.DarkSlateGray, Color.White, Color.WhiteSmoke),
            new SheetSkin("Colorful1", Color.LightSteelBlue, Color.White, Color.Black, Color.LightSteelBlue, Color.SteelBlue, Color.White, Color.AliceBlue),
            new SheetSkin("Colorful2", Color.Moccasin, Color.White, Color.Black, Color.Tan, Color.DarkOrange, Color.White, Color.OldLace),
            new SheetSkin("Colorful3", Color.DarkSeaGreen, Color.White, Color.Black, Color.DarkSeaGreen, Color.SeaGreen, Color.White, Color.Honeydew),
            new SheetSkin("Colorful4", Color.Thistle, Color.White, Color.Black, Color.Plum, Color.Purple, Color.White, Color.Lavender),
            new SheetSkin("Colorful5", Color.RosyBrown, Color.White, Color.Black, Color.RosyBrown, Color.Firebrick, Color.White, Color.MistyRose),
            new SheetSkin("Professional1", Color.DarkGray, Color.White, Color.Black, Color.Gainsboro, Color.Gray, Color.White, Color.Gainsboro),
            new SheetSkin("Professional2", Color.LightSlateGray, Color.White, Color.Black, Color.LightSteelBlue, Color.DarkBlue, Color.White, Color.LightSteelBlue),
            new SheetSkin("Professional3", Color.DimGray, Color.White, Color.Black, Color.Silver, Color.Black, Color.White, Color.Silver),
            new SheetSkin("Simple1", Color.White, Color.White, Color.Black, Color.LightGray, Color.LightGray, Color.Black, Color.Empty),
            new SheetSkin("Simple2", Color.White, Color.White, Color.Black, Color.Gainsboro, Color.White, Color.Black, Color.Empty),
            new SheetSkin("Simple3", Color.White, Color.White, Color.Black, Color.Tan, Color.Beige, Color.Black, Color.Ivory),
        };

        public static SheetSkin GetAt(int index) => skins[index];
    }
}
