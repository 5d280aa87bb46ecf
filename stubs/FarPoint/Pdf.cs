// Part of the stand-in for the grid control library (shared/STANDIN.md): PrintInfo.PrintToPdf,
// the cells of a sheet written as pages of a PDF file through PdfSharpCore (MIT, a NuGet package).
using System;
using PdfSharpCore.Drawing;
using PdfSharpCore.Pdf;

namespace FarPoint.Win.Spread
{
    public partial class FpSpread
    {
        /// <summary>
        /// Writes rows r0..r1 of columns c0..c1 to PrintInfo's PdfFileName: page by page, the
        /// column labels (where PrintInfo prints them) over the rows of cell text, in the columns'
        /// widths, with grid lines as PrintInfo says.
        /// </summary>
        private void WritePdf(SheetView sheet, PrintInfo info, int r0, int r1, int c0, int c1)
        {
            const double margin = 36, points = 0.75;
            var document = new PdfDocument();
            var font = new XFont(Font.FontFamily.Name, Font.SizeInPoints);
            var grid = new XPen(XColors.LightGray, 0.5);
            XGraphics g = null;
            double y = 0;
            void Line(Func<int, string> text, double height)
            {
                double x = margin;
                for (int c = c0; c <= c1; c++)
                {
                    double width = sheet.ShownColumnWidth(c) * points;
                    if (width == 0) continue;
                    var cell = new XRect(x, y, width, height);
                    if (info.ShowGrid) g.DrawRectangle(grid, cell);
                    var state = g.Save();
                    g.IntersectClip(cell);
                    g.DrawString(text(c) ?? "", font, XBrushes.Black, new XRect(x + 2, y, width - 4, height), XStringFormats.CenterLeft);
                    g.Restore(state);
                    x += width;
                }
                y += height;
            }
            for (int r = r0; r <= r1; r++)
            {
                double height = sheet.ShownRowHeight(r) * points;
                if (height == 0) continue;
                if (g == null || y + height > g.PageSize.Height - margin)
                {
                    g?.Dispose();
                    var page = document.AddPage();
                    if (info.Orientation == PrintOrientation.Landscape) page.Orientation = PdfSharpCore.PageOrientation.Landscape;
                    g = XGraphics.FromPdfPage(page);
                    y = margin;
                    if (Prints(info.ShowColumnHeader, sheet.ColumnHeaderVisible)) Line(sheet.GetColumnLabel, 15);
                }
                Line(c => sheet.GetText(r, c), height);
            }
            g?.Dispose();
            if (document.PageCount == 0) document.AddPage();
            document.Save(info.PdfFileName);
        }
    }
}
