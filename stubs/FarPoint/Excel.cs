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

        /// <summary>Writes the grid's sheets to an Excel (.xls) file, each as a worksheet with its values, formulas, column widths and spans; false where the file can't be written.</summary>
        public bool SaveExcel(string fileName)
        {
            var book = new NPOI.HSSF.UserModel.HSSFWorkbook();
            // Each sheet is written with its values, formulas, column widths and spans alone, with
            // no cell styles. The library's SaveExcel also writes formatting unless it is asked
            // for data only.
            foreach (SheetView sheet in Sheets)
            {
                var target = book.CreateSheet(string.IsNullOrEmpty(sheet.SheetName) ? "Sheet" + (book.NumberOfSheets + 1) : sheet.SheetName);
                for (int c = 0; c < sheet.ColumnCount; c++) target.SetColumnWidth(c, Math.Min(255 * 256, sheet.ShownColumnWidth(c) * 256 / 7));
                for (int r = 0; r < sheet.RowCount; r++)
                {
                    IRow row = null;
                    for (int c = 0; c < sheet.ColumnCount; c++)
                    {
                        var formula = sheet.FindFormula(r, c);
                        var value = sheet.Models.Data.GetValue(r, c);
                        if (formula == null && (value == null || value is DBNull)) continue;
                        var cell = (row = row ?? target.CreateRow(r)).CreateCell(c);
                        if (formula != null) cell.SetCellFormula(formula);
                        else if (value is DateTime date) cell.SetCellValue(date);
                        else if (value is bool flag) cell.SetCellValue(flag);
                        else if (value is IConvertible number && !(value is string) && !(value is char)) cell.SetCellValue(Convert.ToDouble(number, System.Globalization.CultureInfo.InvariantCulture));
                        else cell.SetCellValue(Convert.ToString(value, System.Globalization.CultureInfo.InvariantCulture));
                        var span = sheet.FindSpan(r, c);
                        if (span != null && span.Row == r && span.Column == c && (span.RowCount > 1 || span.ColumnCount > 1))
                            target.AddMergedRegion(new NPOI.SS.Util.CellRangeAddress(r, r + span.RowCount - 1, c, c + span.ColumnCount - 1));
                    }
                }
            }
            try
            {
                using (var stream = File.Create(fileName)) book.Write(stream);
            }
            catch (Exception e) when (e is IOException || e is UnauthorizedAccessException || e is ArgumentException)
            {
                return false;
            }
            return true;
        }

        /// <summary>
        /// Only the values, formulas, column widths and merged regions of the worksheet are copied.
        /// Fonts, colours, borders and number formats are dropped, unlike the library's OpenExcel,
        /// which brings in cell formatting unless it is asked for data only.
        /// </summary>
        internal static void Load(SheetView sheet, ISheet source)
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

namespace FarPoint.Win.Spread
{
    public partial class SheetView
    {
        /// <summary>Fills the sheet from a worksheet of an Excel file, by index or by name; false where there is none.</summary>
        public bool OpenExcel(string fileName, int sheetIndex) => OpenExcel(fileName, book => sheetIndex >= 0 && sheetIndex < book.NumberOfSheets ? book.GetSheetAt(sheetIndex) : null);
        public bool OpenExcel(string fileName, string sheetName) => OpenExcel(fileName, book => book.GetSheet(sheetName));

        private bool OpenExcel(string fileName, Func<IWorkbook, ISheet> pick)
        {
            ISheet source;
            try
            {
                using (var stream = File.OpenRead(fileName)) source = pick(WorkbookFactory.Create(stream));
            }
            catch (Exception e) when (e is IOException || e is UnauthorizedAccessException || e is ArgumentException || e is InvalidOperationException || e.GetType().Namespace.StartsWith("NPOI"))
            {
                return false;
            }
            if (source == null) return false;
            ClearRange(0, 0, RowCount, ColumnCount, false);
            SheetName = source.SheetName;
            FpSpread.Load(this, source);
            Invalidate();
            return true;
        }
    }
}
