// Part of the stand-in for the grid control library (shared/STANDIN.md): the formula bar, a text
// box attached to a grid that shows the active cell's formula (or its value) and puts what is
// typed into it back into that cell.
using System;
using System.Windows.Forms;

namespace FarPoint.Win.Spread
{
    /// <summary>
    /// Shows the active cell of the grid it is attached to: "=" and its formula, or its text. Enter
    /// stores what was typed in the cell: a formula where it begins with "=", else its value.
    /// </summary>
    public class FormulaTextBox : TextBox
    {
        private FpSpread spread;

        public void Attach(FpSpread spread)
        {
            if (this.spread != null) this.spread.ActiveCellChanged -= OnActiveCellChanged;
            this.spread = spread;
            if (spread != null) spread.ActiveCellChanged += OnActiveCellChanged;
            OnActiveCellChanged(this, EventArgs.Empty);
        }

        public void Detach() => Attach(null);

        private void OnActiveCellChanged(object sender, EventArgs e)
        {
            var sheet = spread?.ActiveSheet;
            if (sheet == null) return;
            var formula = sheet.FindFormula(sheet.ActiveRowIndex, sheet.ActiveColumnIndex);
            Text = formula != null ? "=" + formula : sheet.GetText(sheet.ActiveRowIndex, sheet.ActiveColumnIndex) ?? "";
        }

        protected override void OnKeyDown(KeyEventArgs e)
        {
            base.OnKeyDown(e);
            var sheet = spread?.ActiveSheet;
            if (e.KeyCode != Keys.Enter || sheet == null) return;
            var cell = sheet.Cells[sheet.ActiveRowIndex, sheet.ActiveColumnIndex];
            if (Text.StartsWith("=") && Text.Length > 1) cell.Formula = Text.Substring(1);
            else cell.Text = Text;
            e.Handled = e.SuppressKeyPress = true;
            OnActiveCellChanged(this, EventArgs.Empty);
        }
    }

    public partial class FpSpread
    {
        /// <summary>The active cell moved, or the active sheet changed, or the active cell's content changed.</summary>
        internal event EventHandler ActiveCellChanged;

        internal void OnActiveCellChanged() => ActiveCellChanged?.Invoke(this, EventArgs.Empty);
    }
}
