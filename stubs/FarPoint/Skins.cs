// Part of the stand-in for the grid control library (shared/STANDIN.md): skins. The library's skins
// are not rebuilt: each built-in skin here is a plain set of colours (sheet, cells, grid lines,
// headers and a stripe of alternating rows) that Apply sets on a sheet. A skin file (.skn) here is
// the skin's settings as XML.
using System.Collections;
using System.Collections.Generic;
using System.Drawing;
using System.Windows.Forms;
using System;
using System.IO;
using System.Linq;

namespace FarPoint.Win.Spread
{
    /// <summary>
    /// A named look for a sheet: its gray area, cells, grid lines, headers, the stripes of odd and
    /// even rows and the selection. Two skins with the same settings are equal.
    /// </summary>
    public class SheetSkin
    {
        internal SheetSkin(string name, Color back, Color cellBack, Color cellFore, Color gridLine, Color headerBack, Color headerFore, Color stripe)
            : this(name, back, cellBack, cellFore, gridLine, GridLines.Both, headerBack, headerFore, stripe.IsEmpty ? Color.Empty : cellBack, stripe, Color.Empty, Color.Empty, false, false, false, true, true) { }

        public SheetSkin(string name, Color backColor, Color cellBackColor, Color cellForeColor, Color gridLineColor, GridLines gridLines, Color headerBackColor, Color headerForeColor,
            Color oddRowBackColor, Color evenRowBackColor, Color selectionBackColor, Color selectionForeColor, bool flatColumnHeader, bool flatRowHeader, bool headerFontBold, bool showColumnHeader, bool showRowHeader)
        {
            Name = name;
            BackColor = backColor;
            CellBackColor = cellBackColor;
            CellForeColor = cellForeColor;
            GridLineColor = gridLineColor;
            GridLines = gridLines;
            HeaderBackColor = headerBackColor;
            HeaderForeColor = headerForeColor;
            OddRowBackColor = oddRowBackColor;
            EvenRowBackColor = evenRowBackColor;
            SelectionBackColor = selectionBackColor;
            SelectionForeColor = selectionForeColor;
            FlatColumnHeader = flatColumnHeader;
            FlatRowHeader = flatRowHeader;
            HeaderFontBold = headerFontBold;
            ShowColumnHeader = showColumnHeader;
            ShowRowHeader = showRowHeader;
        }

        /// <summary>A skin with the settings of another.</summary>
        public SheetSkin(SheetSkin skin) => Copy(skin, this);

        /// <summary>A skin of the look a sheet has now.</summary>
        public SheetSkin(SheetView sheet) : this("Custom", sheet.GrayAreaBackColor, sheet.DefaultStyle.BackColor, sheet.DefaultStyle.ForeColor, sheet.HorizontalGridLine.Color,
            sheet.HorizontalGridLine.Type == GridLineType.None ? (sheet.VerticalGridLine.Type == GridLineType.None ? GridLines.None : GridLines.Vertical) : sheet.VerticalGridLine.Type == GridLineType.None ? GridLines.Horizontal : GridLines.Both,
            sheet.ColumnHeader.DefaultStyle.BackColor, sheet.ColumnHeader.DefaultStyle.ForeColor, sheet.AlternatingRows.Count > 1 ? sheet.AlternatingRows[0].BackColor : Color.Empty,
            sheet.AlternatingRows.Count > 1 ? sheet.AlternatingRows[1].BackColor : Color.Empty, sheet.SelectionBackColor, sheet.SelectionForeColor, false, false,
            sheet.ColumnHeader.DefaultStyle.Font?.Bold ?? false, sheet.ColumnHeaderVisible, sheet.RowHeaderVisible) { }

        /// <summary>A skin of the look of a grid's active sheet.</summary>
        public SheetSkin(FpSpread spread) : this(spread.ActiveSheet) { }

        private SheetSkin() { }

        public string Name { get; set; }
        public Color BackColor { get; set; }
        public Color CellBackColor { get; set; }
        public Color CellForeColor { get; set; }
        public Color GridLineColor { get; set; }
        public GridLines GridLines { get; set; }
        public Color HeaderBackColor { get; set; }
        public Color HeaderForeColor { get; set; }
        public Color OddRowBackColor { get; set; }
        public Color EvenRowBackColor { get; set; }
        public Color SelectionBackColor { get; set; }
        public Color SelectionForeColor { get; set; }
        public bool FlatColumnHeader { get; set; }
        public bool FlatRowHeader { get; set; }
        public bool HeaderFontBold { get; set; }
        public bool ShowColumnHeader { get; set; }
        public bool ShowRowHeader { get; set; }

        private static void Copy(SheetSkin from, SheetSkin to)
        {
            foreach (var property in typeof(SheetSkin).GetProperties()) property.SetValue(to, property.GetValue(from));
        }

        /// <summary>Sets the skin's look on a sheet; odd and even row colours make a stripe of two.</summary>
        public void Apply(SheetView sheet)
        {
            // FlatColumnHeader and FlatRowHeader are stored and compared, but this Apply never
            // reads them, so in this stub the headers look the same whatever they hold, unlike the
            // library, whose skins draw flat column or row headers when these are set.
            sheet.GrayAreaBackColor = BackColor;
            sheet.DefaultStyle.BackColor = CellBackColor;
            sheet.DefaultStyle.ForeColor = CellForeColor;
            sheet.HorizontalGridLine = new GridLine(GridLines == GridLines.Both || GridLines == GridLines.Horizontal ? GridLineType.Flat : GridLineType.None, GridLineColor);
            sheet.VerticalGridLine = new GridLine(GridLines == GridLines.Both || GridLines == GridLines.Vertical ? GridLineType.Flat : GridLineType.None, GridLineColor);
            foreach (var header in new[] { sheet.ColumnHeader.DefaultStyle, sheet.RowHeader.DefaultStyle, sheet.SheetCorner.DefaultStyle })
            {
                header.BackColor = HeaderBackColor;
                header.ForeColor = HeaderForeColor;
                if (HeaderFontBold) header.Font = new Font(sheet.Owner?.Font ?? Control.DefaultFont, FontStyle.Bold);
            }
            sheet.ColumnHeaderVisible = ShowColumnHeader;
            sheet.RowHeaderVisible = ShowRowHeader;
            sheet.SelectionBackColor = SelectionBackColor;
            sheet.SelectionForeColor = SelectionForeColor;
            bool stripes = !OddRowBackColor.IsEmpty || !EvenRowBackColor.IsEmpty;
            sheet.AlternatingRows.Count = stripes ? 2 : 0;
            if (stripes)
            {
                sheet.AlternatingRows[0].BackColor = OddRowBackColor.IsEmpty ? CellBackColor : OddRowBackColor;
                sheet.AlternatingRows[1].BackColor = EvenRowBackColor.IsEmpty ? CellBackColor : EvenRowBackColor;
            }
            sheet.ActiveSkin = this;
            sheet.Invalidate();
        }

        /// <summary>Sets the skin on each sheet of a grid.</summary>
        public void Apply(FpSpread spread)
        {
            foreach (SheetView sheet in spread.Sheets) Apply(sheet);
        }

        /// <summary>Sets the skin on each sheet of a collection.</summary>
        public void Apply(ICollection sheets)
        {
            foreach (SheetView sheet in sheets) Apply(sheet);
        }

        public override bool Equals(object obj) =>
            obj is SheetSkin other && typeof(SheetSkin).GetProperties().All(p => Equals(p.GetValue(this), p.GetValue(other)));

        public override int GetHashCode() => typeof(SheetSkin).GetProperties().Aggregate(17, (hash, p) => hash * 31 + (p.GetValue(this)?.GetHashCode() ?? 0));

        public override string ToString() => Name;

        /// <summary>Writes the skin's settings as XML elements.</summary>
        public void Serialize(System.Xml.XmlWriter writer) => XmlState.Write(writer, this);

        /// <summary>Reads what Serialize wrote from the element the reader stands on.</summary>
        public bool Deserialize(System.Xml.XmlReader reader) => XmlState.Read(reader, this);

        /// <summary>Reads a skin file (.skn): a Skin element of the skin's settings.</summary>
        public static SheetSkin Load(Stream stream)
        {
            var skin = new SheetSkin();
            using (var reader = System.Xml.XmlReader.Create(stream, new System.Xml.XmlReaderSettings { DtdProcessing = System.Xml.DtdProcessing.Prohibit, XmlResolver = null }))
            {
                reader.MoveToContent();
                skin.Deserialize(reader);
            }
            return skin;
        }

        public static SheetSkin Load(string fileName)
        {
            using (var stream = File.OpenRead(fileName)) return Load(stream);
        }

        /// <summary>Writes a skin file (.skn).</summary>
        public static void Save(SheetSkin skin, Stream stream)
        {
            using (var writer = System.Xml.XmlWriter.Create(stream, new System.Xml.XmlWriterSettings { Indent = true, CloseOutput = false }))
            {
                writer.WriteStartElement("Skin");
                skin.Serialize(writer);
                writer.WriteEndElement();
            }
        }

        public static void Save(SheetSkin skin, string fileName)
        {
            using (var stream = File.Create(fileName)) Save(skin, stream);
        }
    }

    /// <summary>The built-in skins, in a fixed order: Default and thirteen named ones.</summary>
    public class DefaultSkins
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
        public static int Count => skins.Count;
        public static IEnumerable Skins => skins;
        public static SheetSkin Find(string name) => skins.Find(s => s.Name == name);
        public static bool Contains(SheetSkin skin) => skin != null && skins.Contains(skin);
        public static int IndexOf(SheetSkin skin) => skins.IndexOf(skin);
        public static void CopyTo(Array array, int index) => ((ICollection)skins).CopyTo(array, index);

        /// <summary>Gives a grid, a sheet or each sheet of a collection the Default skin back.</summary>
        public static void Reset(FpSpread spread) => Default.Apply(spread);
        public static void Reset(SheetView sheet) => Default.Apply(sheet);
        public static void Reset(ICollection sheets) => Default.Apply(sheets);

        public static SheetSkin Default => skins[0];
        public static SheetSkin Classic1 => skins[1];
        public static SheetSkin Classic2 => skins[2];
        public static SheetSkin Colorful1 => skins[3];
        public static SheetSkin Colorful2 => skins[4];
        public static SheetSkin Colorful3 => skins[5];
        public static SheetSkin Colorful4 => skins[6];
        public static SheetSkin Colorful5 => skins[7];
        public static SheetSkin Professional1 => skins[8];
        public static SheetSkin Professional2 => skins[9];
        public static SheetSkin Professional3 => skins[10];
        public static SheetSkin Simple1 => skins[11];
        public static SheetSkin Simple2 => skins[12];
        public static SheetSkin Simple3 => skins[13];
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
