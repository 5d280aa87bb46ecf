// Part of the stand-in for the grid control library (shared/STANDIN.md): skins. The library's skins
// are not rebuilt: each built-in skin here is a plain set of colours (sheet, cells, grid lines,
// headers and a stripe of alternating rows) that Apply sets on a sheet.
using System.Collections;
using System.Collections.Generic;
using System.Drawing;
using System.Windows.Forms;
using System;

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

namespace FarPoint.Win.Spread
{
    /// <summary>A skin for a whole grid: its colours set on each of its sheets and on the grid itself.</summary>
    public class SpreadSkin
    {
        internal SpreadSkin(SheetSkin sheetSkin) => SheetSkin = sheetSkin;

        internal SheetSkin SheetSkin { get; }
        public string Name => SheetSkin.Name;

        public void Apply(FpSpread spread)
        {
            SheetSkin.Apply(spread);
            spread.BackColor = SheetSkin.BackColor;
        }

        public override string ToString() => Name;
    }

    /// <summary>The built-in grid skins, in the order of the sheet skins, the first thirteen of them.</summary>
    public static class DefaultSpreadSkins
    {
        private static readonly List<SpreadSkin> skins = new List<SpreadSkin>();

        static DefaultSpreadSkins()
        {
            for (int i = 0; i < 13; i++) skins.Add(new SpreadSkin(DefaultSkins.GetAt(i)));
        }

        public static IEnumerable Skins => skins;
        public static SpreadSkin GetAt(int index) => skins[index];
    }

    /// <summary>
    /// A plain skin window for a grid: in panel2, tabControl1 has a tab of the grid skins, one of
    /// the sheet skins, and a custom tab that sets the cell, header and grid line colours; each
    /// choice is applied to the grid at once.
    /// </summary>
    public class SpreadSkinsForm : Form
    {
        private readonly FpSpread spread;

        public SpreadSkinsForm(FpSpread spread)
        {
            this.spread = spread;
            Text = "Spread Skins";
            ClientSize = new Size(360, 300);
            FormBorderStyle = FormBorderStyle.FixedDialog;
            MinimizeBox = MaximizeBox = ShowInTaskbar = false;
            StartPosition = FormStartPosition.CenterParent;
            var panel = new Panel { Name = "panel2", Dock = DockStyle.Fill };
            var tabs = new TabControl { Name = "tabControl1", Dock = DockStyle.Fill };
            var spreadSkins = new ListBox { Dock = DockStyle.Fill };
            foreach (SpreadSkin skin in DefaultSpreadSkins.Skins) spreadSkins.Items.Add(skin);
            spreadSkins.SelectedIndexChanged += (s, e) => ((SpreadSkin)spreadSkins.SelectedItem)?.Apply(spread);
            var sheetSkins = new ListBox { Dock = DockStyle.Fill };
            for (int i = 0; i < 14; i++) sheetSkins.Items.Add(DefaultSkins.GetAt(i).Name);
            sheetSkins.SelectedIndexChanged += (s, e) => { if (sheetSkins.SelectedIndex >= 0 && spread.ActiveSheet != null) DefaultSkins.GetAt(sheetSkins.SelectedIndex).Apply(spread.ActiveSheet); };
            var custom = new FlowLayoutPanel { Dock = DockStyle.Fill, FlowDirection = FlowDirection.TopDown, Padding = new Padding(8) };
            custom.Controls.Add(ColorButton("Cell color...", c => spread.ActiveSheet.DefaultStyle.BackColor = c));
            custom.Controls.Add(ColorButton("Header color...", c =>
            {
                spread.ActiveSheet.ColumnHeader.DefaultStyle.BackColor = c;
                spread.ActiveSheet.RowHeader.DefaultStyle.BackColor = c;
            }));
            custom.Controls.Add(ColorButton("Grid line color...", c =>
            {
                spread.ActiveSheet.HorizontalGridLine = new GridLine(GridLineType.Flat, c);
                spread.ActiveSheet.VerticalGridLine = new GridLine(GridLineType.Flat, c);
            }));
            tabs.TabPages.Add(Page("Spread", spreadSkins));
            tabs.TabPages.Add(Page("Sheet", sheetSkins));
            tabs.TabPages.Add(Page("Custom", custom));
            panel.Controls.Add(tabs);
            var close = new Button { Text = "OK", Dock = DockStyle.Bottom, DialogResult = DialogResult.OK };
            Controls.Add(panel);
            Controls.Add(close);
            AcceptButton = close;
        }

        private static TabPage Page(string text, Control content)
        {
            var page = new TabPage(text);
            page.Controls.Add(content);
            return page;
        }

        /// <summary>A button that asks for a colour and hands it to an action on the grid's active sheet.</summary>
        private Button ColorButton(string text, Action<Color> apply)
        {
            var button = new Button { Text = text, AutoSize = true };
            button.Click += (s, e) =>
            {
                using (var dialog = new ColorDialog())
                    if (dialog.ShowDialog(this) == DialogResult.OK && spread.ActiveSheet != null)
                    {
                        apply(dialog.Color);
                        spread.Invalidate();
                    }
            };
            return button;
        }
    }
}
