// Part of the stand-in for the grid control library (shared/STANDIN.md): the stand-in's own plain XML
// file format for a grid's sheets: size, header visibility, column widths and labels, values with their types, formulas, spans,
// cell types (Number, Currency, Date) and the charts a sheet holds. Open reads it, Save writes it.
using System;
using System.Globalization;
using System.IO;
using System.Xml.Linq;
using FarPoint.Win.Spread.CellType;

namespace FarPoint.Win.Spread
{
    public partial class FpSpread
    {
        /// <summary>Replaces the grid's sheets with those of a file in the stand-in's format; false if it cannot be read.</summary>
        public bool Open(string fileName)
        {
            using (var stream = File.OpenRead(fileName)) return Open(stream);
        }

        public bool Open(Stream stream)
        {
            XElement root;
            try { root = XElement.Load(stream); }
            catch (System.Xml.XmlException) { return false; }
            Sheets.Clear();
            foreach (var s in root.Elements("Sheet"))
            {
                var sheet = new SheetView { SheetName = (string)s.Attribute("Name") };
                sheet.ReferenceStyle = (string)s.Attribute("ReferenceStyle") == "R1C1" ? Model.ReferenceStyle.R1C1 : Model.ReferenceStyle.A1;
                sheet.RowCount = (int)s.Attribute("Rows");
                sheet.ColumnCount = (int)s.Attribute("Columns");
                sheet.ColumnHeaderVisible = (bool?)s.Attribute("ColumnHeader") ?? true;
                sheet.RowHeaderVisible = (bool?)s.Attribute("RowHeader") ?? true;
                foreach (var c in s.Elements("Column"))
                {
                    if (c.Attribute("Width") != null) sheet.Columns[(int)c.Attribute("Index")].Width = (int)c.Attribute("Width");
                    if (c.Attribute("Label") != null) sheet.ColumnHeader.Cells[sheet.ColumnHeader.RowCount - 1, (int)c.Attribute("Index")].Text = (string)c.Attribute("Label");
                }
                foreach (var c in s.Elements("Cell"))
                {
                    var cell = sheet.Cells[(int)c.Attribute("Row"), (int)c.Attribute("Column")];
                    cell.CellType = TypeOf((string)c.Attribute("CellType"));
                    if (c.Attribute("Formula") != null) cell.Formula = (string)c.Attribute("Formula");
                    else cell.Value = Parse((string)c.Attribute("Type"), c.Value);
                }
                foreach (var span in s.Elements("Span"))
                    sheet.Models.Span.Add((int)span.Attribute("Row"), (int)span.Attribute("Column"), (int)span.Attribute("RowCount"), (int)span.Attribute("ColumnCount"));
                foreach (var chart in s.Elements("Chart"))
                    sheet.Charts.Add(new SheetChart((string)chart.Attribute("Type"), (string)chart.Attribute("Data"),
                        new System.Drawing.Rectangle((int)chart.Attribute("Left"), (int)chart.Attribute("Top"), (int)chart.Attribute("Width"), (int)chart.Attribute("Height"))));
                Sheets.Add(sheet);
            }
            activeSheetIndex = 0;
            Invalidate();
            return Sheets.Count > 0;
        }

        /// <summary>Writes the grid's sheets in the stand-in's format (which holds only data); false where the file can't be written.</summary>
        public bool Save(string fileName, bool dataOnly)
        {
            // This stub ignores dataOnly and writes the same data either way, while the library's
            // Save also writes the formatting when dataOnly is false.
            try { Save(fileName); }
            catch (Exception e) when (e is IOException || e is UnauthorizedAccessException) { return false; }
            return true;
        }

        /// <summary>Writes the grid's sheets in the stand-in's format.</summary>
        public void Save(string fileName)
        {
            var root = new XElement("Spread");
            foreach (SheetView sheet in Sheets)
            {
                var s = new XElement("Sheet", new XAttribute("Name", sheet.SheetName ?? ""), new XAttribute("ReferenceStyle", sheet.ReferenceStyle),
                    new XAttribute("Rows", sheet.RowCount), new XAttribute("Columns", sheet.ColumnCount),
                    new XAttribute("ColumnHeader", sheet.ColumnHeaderVisible), new XAttribute("RowHeader", sheet.RowHeaderVisible));
                for (int c = 0; c < sheet.ColumnCount; c++)
                {
                    var label = sheet.ColumnHeader.Store.Find(sheet.ColumnHeader.RowCount - 1, c)?.Value;
                    if (sheet.FindColumn(c)?.Size != null || label != null)
                        s.Add(new XElement("Column", new XAttribute("Index", c), sheet.FindColumn(c)?.Size != null ? new XAttribute("Width", sheet.ShownColumnWidth(c)) : null,
                            label != null ? new XAttribute("Label", label) : null));
                }
                for (int r = 0; r < sheet.RowCount; r++)
                    for (int c = 0; c < sheet.ColumnCount; c++)
                    {
                        var info = sheet.DataCells.Find(r, c);
                        var formula = sheet.FindFormula(r, c);
                        var value = sheet.Models.Data.GetValue(r, c);
                        if (formula == null && value == null) continue;
                        var cell = new XElement("Cell", new XAttribute("Row", r), new XAttribute("Column", c));
                        if (info?.CellType != null) cell.Add(new XAttribute("CellType", NameOf(info.CellType)));
                        if (formula != null) cell.Add(new XAttribute("Formula", formula));
                        else
                        {
                            cell.Add(new XAttribute("Type", value.GetType().Name));
                            cell.Value = Convert.ToString(value, CultureInfo.InvariantCulture);
                        }
                        s.Add(cell);
                        var span = sheet.FindSpan(r, c);
                        if (span != null && span.Row == r && span.Column == c)
                            s.Add(new XElement("Span", new XAttribute("Row", r), new XAttribute("Column", c), new XAttribute("RowCount", span.RowCount), new XAttribute("ColumnCount", span.ColumnCount)));
                    }
                foreach (var chart in sheet.Charts)
                    s.Add(new XElement("Chart", new XAttribute("Type", chart.Type), new XAttribute("Data", chart.Data),
                        new XAttribute("Left", chart.Bounds.Left), new XAttribute("Top", chart.Bounds.Top), new XAttribute("Width", chart.Bounds.Width), new XAttribute("Height", chart.Bounds.Height)));
                root.Add(s);
            }
            root.Save(fileName);
        }

        private static object Parse(string type, string text)
        {
            switch (type)
            {
                case "Double": return double.Parse(text, CultureInfo.InvariantCulture);
                case "Int32": return int.Parse(text, CultureInfo.InvariantCulture);
                case "Boolean": return bool.Parse(text);
                case "DateTime": return DateTime.Parse(text, CultureInfo.InvariantCulture);
                default: return text;
            }
        }

        private static BaseCellType TypeOf(string name)
        {
            switch (name)
            {
                case "Number": return new NumberCellType();
                case "Currency": return new CurrencyCellType();
                case "Date": return new FPDateTimeCellType();
                default: return null;
            }
        }

        private static string NameOf(BaseCellType type) =>
            type is CurrencyCellType ? "Currency" : type is NumberCellType ? "Number" : type is FPDateTimeCellType ? "Date" : "General";
    }
}
