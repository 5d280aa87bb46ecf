// Part of the stand-in for the grid control library (shared/STANDIN.md): a sheet written to and
// read from delimited text. Rows end with the row delimiter, cells are parted by the column
// delimiter and, with ForceCellDelimiter, each cell stands between cell delimiters.
using System;
using System.IO;
using System.Linq;
using System.Text;
using FarPoint.Win.Spread.Model;

namespace FarPoint.Win.Spread
{
    /// <summary>How a text file is written: ForceCellDelimiter puts the cell delimiter around every cell.</summary>
    [Flags]
    public enum TextFileFlags { None = 0, ForceCellDelimiter = 1 }

    public partial class SheetView
    {
        private const string RowDelimiter = "\r\n", ColumnDelimiter = "\t", CellDelimiter = "\"";

        public bool SaveTextFile(string fileName, TextFileFlags flags) => SaveTextFile(fileName, flags, IncludeHeaders.None, RowDelimiter, ColumnDelimiter, CellDelimiter);
        public bool SaveTextFile(Stream stream, TextFileFlags flags) => SaveTextFile(stream, flags, IncludeHeaders.None, RowDelimiter, ColumnDelimiter, CellDelimiter);

        public bool SaveTextFile(string fileName, TextFileFlags flags, IncludeHeaders headers, string rowDelimiter, string columnDelimiter, string cellDelimiter)
        {
            using (var stream = File.Create(fileName)) return SaveTextFile(stream, flags, headers, rowDelimiter, columnDelimiter, cellDelimiter);
        }

        /// <summary>Writes the sheet's cells up to the last one that holds something.</summary>
        public bool SaveTextFile(Stream stream, TextFileFlags flags, IncludeHeaders headers, string rowDelimiter, string columnDelimiter, string cellDelimiter) =>
            SaveTextFileRange(0, 0, NonEmptyRowCount, NonEmptyColumnCount, stream, flags, headers, rowDelimiter, columnDelimiter, cellDelimiter);

        public bool SaveTextFileRange(int row, int column, int rowCount, int columnCount, string fileName, TextFileFlags flags, IncludeHeaders headers, string rowDelimiter, string columnDelimiter, string cellDelimiter)
        {
            using (var stream = File.Create(fileName)) return SaveTextFileRange(row, column, rowCount, columnCount, stream, flags, headers, rowDelimiter, columnDelimiter, cellDelimiter);
        }

        /// <summary>
        /// Writes a block of cells as text; the column headers' set labels come first and the row
        /// headers' set labels at the start of each row, where headers asks for them.
        /// </summary>
        public bool SaveTextFileRange(int row, int column, int rowCount, int columnCount, Stream stream, TextFileFlags flags, IncludeHeaders headers, string rowDelimiter, string columnDelimiter, string cellDelimiter)
        {
            bool columnHeaders = headers == IncludeHeaders.ColumnHeadersCustomOnly || headers == IncludeHeaders.BothCustomOnly;
            bool rowHeaders = headers == IncludeHeaders.RowHeadersCustomOnly || headers == IncludeHeaders.BothCustomOnly;
            string Cell(string text) => (flags & TextFileFlags.ForceCellDelimiter) != 0 ? cellDelimiter + text + cellDelimiter : text;
            var text = new StringBuilder();
            if (columnHeaders)
                for (int hr = 0; hr < ColumnHeader.RowCount; hr++)
                {
                    var cells = Enumerable.Range(column, columnCount).Select(c => Cell(ColumnHeader.Store.Find(hr, c)?.Value?.ToString() ?? ""));
                    text.Append(string.Join(columnDelimiter, (rowHeaders ? Enumerable.Repeat(Cell(""), RowHeader.ColumnCount) : Enumerable.Empty<string>()).Concat(cells))).Append(rowDelimiter);
                }
            for (int r = row; r < row + rowCount; r++)
            {
                var cells = Enumerable.Range(column, columnCount).Select(c => Cell(GetText(r, c) ?? ""));
                var labels = rowHeaders ? Enumerable.Range(0, RowHeader.ColumnCount).Select(hc => Cell(RowHeader.Store.Find(r, hc)?.Value?.ToString() ?? "")) : Enumerable.Empty<string>();
                text.Append(string.Join(columnDelimiter, labels.Concat(cells))).Append(rowDelimiter);
            }
            var bytes = Encoding.UTF8.GetBytes(text.ToString());
            stream.Write(bytes, 0, bytes.Length);
            stream.Flush();
            return true;
        }

        public bool LoadTextFile(string fileName, TextFileFlags flags) => LoadTextFile(fileName, flags, IncludeHeaders.None, RowDelimiter, ColumnDelimiter, CellDelimiter);
        public bool LoadTextFile(Stream stream, TextFileFlags flags) => LoadTextFile(stream, flags, IncludeHeaders.None, RowDelimiter, ColumnDelimiter, CellDelimiter);

        public bool LoadTextFile(string fileName, TextFileFlags flags, IncludeHeaders headers, string rowDelimiter, string columnDelimiter, string cellDelimiter)
        {
            using (var stream = File.OpenRead(fileName)) return LoadTextFile(stream, flags, headers, rowDelimiter, columnDelimiter, cellDelimiter);
        }

        /// <summary>
        /// Empties the sheet and fills it from delimited text: a first line of column labels and a
        /// first field of row labels where headers says so. A row delimiter of "\r\n" also takes
        /// lines ending in "\n" alone.
        /// </summary>
        public bool LoadTextFile(Stream stream, TextFileFlags flags, IncludeHeaders headers, string rowDelimiter, string columnDelimiter, string cellDelimiter)
        {
            string all;
            using (var reader = new StreamReader(stream, Encoding.UTF8, true, 4096, true)) all = reader.ReadToEnd();
            if (rowDelimiter == "\r\n" || rowDelimiter == "\n" || rowDelimiter == "\r") all = all.Replace("\r\n", "\n").Replace('\r', '\n');
            var lines = all.Split(new[] { rowDelimiter == "\r\n" || rowDelimiter == "\r" ? "\n" : rowDelimiter }, StringSplitOptions.None).ToList();
            while (lines.Count > 0 && lines[lines.Count - 1].Trim('\n', '\r').Length == 0) lines.RemoveAt(lines.Count - 1);
            bool columnHeaders = headers == IncludeHeaders.ColumnHeadersCustomOnly || headers == IncludeHeaders.BothCustomOnly;
            bool rowHeaders = headers == IncludeHeaders.RowHeadersCustomOnly || headers == IncludeHeaders.BothCustomOnly;
            string Strip(string cell)
            {
                cell = cell.Trim('\r', '\n');
                return !string.IsNullOrEmpty(cellDelimiter) && cell.Length >= 2 * cellDelimiter.Length && cell.StartsWith(cellDelimiter) && cell.EndsWith(cellDelimiter)
                    ? cell.Substring(cellDelimiter.Length, cell.Length - 2 * cellDelimiter.Length) : cell;
            }
            var rows = lines.Select(l => (string.IsNullOrEmpty(columnDelimiter) ? new[] { l } : l.Split(new[] { columnDelimiter }, StringSplitOptions.None)).Select(Strip).ToArray()).ToList();
            ClearRange(0, 0, RowCount, ColumnCount, false);
            int first = columnHeaders && rows.Count > 0 ? 1 : 0, skip = rowHeaders ? 1 : 0;
            RowCount = Math.Max(RowCount, rows.Count - first);
            ColumnCount = Math.Max(ColumnCount, rows.Count == 0 ? 0 : rows.Max(r => r.Length) - skip);
            if (first == 1)
                for (int c = skip; c < rows[0].Length; c++) ColumnHeader.Cells[ColumnHeader.RowCount - 1, c - skip].Value = rows[0][c];
            for (int r = first; r < rows.Count; r++)
            {
                if (skip == 1 && rows[r].Length > 0) RowHeader.Cells[r - first, RowHeader.ColumnCount - 1].Value = rows[r][0];
                for (int c = skip; c < rows[r].Length; c++) Cells[r - first, c - skip].Text = rows[r][c];
            }
            Invalidate();
            return true;
        }
    }
}

namespace FarPoint.Win.Spread.Model
{
    /// <summary>Which headers a text file holds: the column headers' labels, the row headers', both or none.</summary>
    public enum IncludeHeaders { None, ColumnHeadersCustomOnly, RowHeadersCustomOnly, BothCustomOnly }
}
