// Part of the stand-in for the grid control library (shared/STANDIN.md): Excel files, read through
// NPOI: each worksheet becomes a sheet with its values, formulas, column widths and merged cells.
using System;
using System.IO;
using NPOI.SS.UserModel;

namespace FarPoint.Win.Spread
{
    public partial class FpSpread
    {
        /// <summary>Replaces the grid's sheets with the worksheets of an Excel file; false where it can't be read as one.</summary>
        public bool OpenExcel(string fileName)
        {
            IWorkbook book;
            try
            {
                using (var stream = File.OpenRead(fileName)) book = WorkbookFactory.Create(stream);
            }
            catch (Exception e) when (e is IOException || e is UnauthorizedAccessException || e is ArgumentException || e is InvalidOperationException || e.GetType().Namespace.StartsWith("NPOI"))
            {
                return false;
            }
            Sheets.Clear();
            for (int i = 0; i < book.NumberOfSheets; i++)
            {
                var sheet = new SheetView { SheetName = book.GetSheetName(i) };
                Load(sheet, book.GetSheetAt(i));
                Sheets.Add(sheet);
            }
            activeSheetIndex = 0;
            Invalidate();
            return Sheets.Count > 0;
        }

        private static void Load(SheetView sheet, ISheet source)
        {
            int columns = 1;
            for (int r = 0; r <= source.LastRowNum; r++) columns = Math.Max(columns, source.GetRow(r)?.LastCellNum ?? 0);
            sheet.RowCount = Math.Max(1, source.LastRowNum + 1);
            sheet.ColumnCount = columns;
            for (int c = 0; c < columns; c++) sheet.Columns[c].Width = source.GetColumnWidth(c) * 7 / 256;
            for (int r = 0; r <= source.LastRowNum; r++)
            {
                var row = source.GetRow(r);
                for (int c = 0; row != null && c < row.LastCellNum; c++)
                {
                    var cell = row.GetCell(c);
                    if (cell == null) continue;
                    switch (cell.CellType)
                    {
                        case NPOI.SS.UserModel.CellType.Formula:
                            sheet.Cells[r, c].Formula = cell.CellFormula;
                            break;
                        case NPOI.SS.UserModel.CellType.Numeric:
                            sheet.Cells[r, c].Value = DateUtil.IsCellDateFormatted(cell) ? (object)cell.DateCellValue : cell.NumericCellValue;
                            break;
                        case NPOI.SS.UserModel.CellType.String:
                            sheet.Cells[r, c].Value = cell.StringCellValue;
                            break;
                        case NPOI.SS.UserModel.CellType.Boolean:
                            sheet.Cells[r, c].Value = cell.BooleanCellValue;
                            break;
                    }
                }
            }
            for (int i = 0; i < source.NumMergedRegions; i++)
            {
                var region = source.GetMergedRegion(i);
                sheet.Models.Span.Add(region.FirstRow, region.FirstColumn, region.LastRow - region.FirstRow + 1, region.LastColumn - region.FirstColumn + 1);
            }
        }
    }
}
