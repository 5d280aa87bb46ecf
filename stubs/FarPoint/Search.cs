// Part of the stand-in for the grid control library (shared/STANDIN.md): searching the cells of a
// sheet for a text, by code or through a plain search window.
using System;
using System.Drawing;
using System.Text.RegularExpressions;
using System.Windows.Forms;

namespace FarPoint.Win.Spread
{
    public partial class FpSpread
    {
        /// <summary>
        /// Looks for a text in a sheet's cells from a start cell to an end cell, row by row, and
        /// gives the first cell whose text holds it (is it, with exactMatch; matches it as a pattern,
        /// with useRegularExpression); -1 and -1 where none does. With searchNotes the cells' notes
        /// are searched instead.
        /// </summary>
        public void Search(int sheetIndex, string searchString, bool matchCase, bool exactMatch, bool useRegularExpression, bool searchNotes,
            int rowStart, int columnStart, int rowEnd, int columnEnd, out int rowFound, out int columnFound)
        {
            rowFound = columnFound = -1;
            var sheet = Sheets[sheetIndex];
            if (string.IsNullOrEmpty(searchString)) return;
            for (int r = Math.Max(0, rowStart); r <= Math.Min(rowEnd, sheet.RowCount - 1); r++)
                for (int c = r == rowStart ? Math.Max(0, columnStart) : 0; c <= Math.Min(columnEnd, sheet.ColumnCount - 1); c++)
                {
                    var text = searchNotes ? sheet.Cells[r, c].Note : sheet.GetText(r, c) ?? "";
                    if (Matches(text, searchString, matchCase, exactMatch, useRegularExpression))
                    {
                        rowFound = r;
                        columnFound = c;
                        return;
                    }
                }
        }

        private static bool Matches(string text, string search, bool matchCase, bool exactMatch, bool useRegularExpression)
        {
            if (useRegularExpression) return Regex.IsMatch(text, exactMatch ? "^(" + search + ")$" : search, matchCase ? RegexOptions.None : RegexOptions.IgnoreCase);
            var comparison = matchCase ? StringComparison.Ordinal : StringComparison.OrdinalIgnoreCase;
            return exactMatch ? string.Equals(text, search, comparison) : text.IndexOf(search, comparison) >= 0;
        }

        /// <summary>Opens the search window over one sheet, starting from a cell.</summary>
        public void SearchWithDialog(int sheetIndex, string searchString, bool matchCase, bool exactMatch, bool useRegularExpression, bool searchNotes, int row, int column) =>
            new SearchDialog(this, sheetIndex, sheetIndex, searchString, matchCase, exactMatch, false, row, column).ShowDialog(FindForm());

        /// <summary>Opens the search window with its options, over a run of sheets.</summary>
        public void SearchWithDialogAdvanced(int startSheetIndex, int endSheetIndex, string searchString, bool matchCase, bool exactMatch, bool useRegularExpression, bool searchNotes, int row, int column) =>
            new SearchDialog(this, startSheetIndex, endSheetIndex, searchString, matchCase, exactMatch, true, row, column).ShowDialog(FindForm());

        /// <summary>
        /// The search window: Find Next makes the next cell holding the text (after the active one,
        /// across the sheets it covers) the active cell; the advanced window also offers match case
        /// and whole cell.
        /// </summary>
        private class SearchDialog : Form
        {
            private readonly FpSpread spread;
            private readonly int firstSheet, lastSheet;
            private readonly TextBox text = new TextBox { Width = 200 };
            private readonly CheckBox matchCase = new CheckBox { Text = "Match case", AutoSize = true };
            private readonly CheckBox wholeCell = new CheckBox { Text = "Whole cell", AutoSize = true };
            private readonly Label result = new Label { AutoSize = true };
            private int sheet, row, column;

            public SearchDialog(FpSpread spread, int firstSheet, int lastSheet, string search, bool caseMatters, bool exact, bool advanced, int row, int column)
            {
                this.spread = spread;
                this.firstSheet = sheet = firstSheet;
                this.lastSheet = lastSheet;
                this.row = row;
                this.column = column - 1;
                Text = "Find";
                FormBorderStyle = FormBorderStyle.FixedDialog;
                MinimizeBox = MaximizeBox = ShowInTaskbar = false;
                StartPosition = FormStartPosition.CenterParent;
                AutoSize = true;
                AutoSizeMode = AutoSizeMode.GrowAndShrink;
                text.Text = search;
                matchCase.Checked = caseMatters;
                wholeCell.Checked = exact;
                var find = new Button { Text = "Find Next", AutoSize = true };
                var close = new Button { Text = "Close", AutoSize = true, DialogResult = DialogResult.Cancel };
                find.Click += (s, e) => FindNext();
                var layout = new FlowLayoutPanel { FlowDirection = FlowDirection.TopDown, AutoSize = true, Padding = new Padding(8) };
                layout.Controls.Add(text);
                if (advanced)
                {
                    layout.Controls.Add(matchCase);
                    layout.Controls.Add(wholeCell);
                }
                var buttons = new FlowLayoutPanel { AutoSize = true };
                buttons.Controls.Add(find);
                buttons.Controls.Add(close);
                layout.Controls.Add(buttons);
                layout.Controls.Add(result);
                Controls.Add(layout);
                AcceptButton = find;
                CancelButton = close;
            }

            /// <summary>Finds the text after the last cell found, going on to the next sheets; says so where there is no more.</summary>
            internal void FindNext()
            {
                for (; sheet <= lastSheet; sheet++, row = 0, column = -1)
                {
                    var target = spread.Sheets[sheet];
                    spread.Search(sheet, text.Text, matchCase.Checked, wholeCell.Checked, false, false, row, column + 1, target.RowCount - 1, target.ColumnCount - 1, out int r, out int c);
                    if (r < 0) continue;
                    row = r;
                    column = c;
                    spread.ActiveSheetIndex = sheet;
                    target.SetActiveCell(r, c);
                    target.Models.Selection.SetSelection(r, c, 1, 1);
                    spread.ShowActiveCell(VerticalPosition.Nearest, HorizontalPosition.Nearest);
                    result.Text = target.GetColumnLabel(c) + (r + 1);
                    return;
                }
                sheet = firstSheet;
                row = 0;
                column = -1;
                result.Text = "Not found";
            }
        }
    }
}
