// Part of the stand-in for the grid control library (shared/STANDIN.md): the editors the grid opens
// in a cell: a combo cell's list, and an edit cell type's drop-down sub-editor.
using System;
using System.Drawing;
using System.Windows.Forms;
using FarPoint.Win.Spread.CellType;

namespace FarPoint.Win
{
    /// <summary>The list editor of combo cells.</summary>
    public class FpCombo : ComboBox { }
}

namespace FarPoint.Win.Spread
{
    public delegate void EditorNotifyEventHandler(object sender, EditorNotifyEventArgs e);

    /// <summary>Tells which editor control, in which cell, did something.</summary>
    public class EditorNotifyEventArgs : EventArgs
    {
        public EditorNotifyEventArgs(SpreadView view, Control editingControl, int row, int column)
        {
            View = view;
            EditingControl = editingControl;
            Row = row;
            Column = column;
        }

        public SpreadView View { get; }
        public Control EditingControl { get; }
        public int Row { get; }
        public int Column { get; }
    }

    public partial class FpSpread
    {
        public event EditorNotifyEventHandler ComboCloseUp;

        /// <summary>
        /// Opens the editor that a cell's type offers for a click at a point: a combo cell's list
        /// anywhere in the cell, an edit type's sub-editor where the type reserves the point.
        /// Returns whether one opened.
        /// </summary>
        private bool StartEditor(SheetView sheet, int row, int column, Point at)
        {
            if (sheet.OperationMode == OperationMode.ReadOnly) return false;
            var rect = GetCellRectangle(0, 0, row, column);
            var type = sheet.GetCellType(row, column);
            if (type is CheckBoxCellType)
            {
                sheet.Cells[row, column].Value = !CheckBoxCellType.IsChecked(sheet.GetValue(row, column));
                return true;
            }
            if (type is MultiOptionCellType options && options.Items.Length > 0)
            {
                sheet.Cells[row, column].Value = options.Orientation == RadioOrientation.Horizontal
                    ? (at.X - rect.X) * options.Items.Length / Math.Max(1, rect.Width)
                    : (at.Y - rect.Y) * options.Items.Length / Math.Max(1, rect.Height);
                return true;
            }
            if (type is ComboBoxCellType combo)
            {
                var box = new FpCombo { DropDownStyle = ComboBoxStyle.DropDownList, Bounds = rect, Font = Font };
                box.Items.AddRange(combo.Items);
                int index = combo.IndexOf(sheet.GetValue(row, column));
                box.SelectedIndex = index < combo.Items.Length ? index : -1;
                box.DropDownClosed += (s, e) =>
                {
                    sheet.Cells[row, column].Value = combo.ValueOf(box.SelectedIndex);
                    ComboCloseUp?.Invoke(this, new EditorNotifyEventArgs(GetRootWorkbook(), box, row, column));
                    Controls.Remove(box);
                    box.Dispose();
                };
                Controls.Add(box);
                box.Focus();
                box.DroppedDown = true;
                return true;
            }
            if (type is EditBaseCellType edit && edit.SubEditor != null)
            {
                using (var g = CreateGraphics())
                    if (edit.IsReservedLocation(g, at.X, at.Y, rect, sheet.GetStyle(row, column).GetAppearance(null), sheet.GetValue(row, column), 1f) == null)
                        return false;
                OpenSubEditor(sheet, row, column, rect, edit.SubEditor);
                return true;
            }
            return false;
        }

        /// <summary>
        /// Shows a sub-editor where its GetLocation says (screen coordinates), or below its cell; its
        /// ValueChanged sets the cell, its CloseUp hides it. A sub-editor that is a form shows itself.
        /// </summary>
        private void OpenSubEditor(SheetView sheet, int row, int column, Rectangle rect, ISubEditor sub)
        {
            var control = sub.GetSubEditorControl();
            sub.SetValue(sheet.GetValue(row, column));
            var at = sub.GetLocation(rect);
            var host = control as Form ?? new Form { FormBorderStyle = FormBorderStyle.None, ShowInTaskbar = false };
            host.StartPosition = FormStartPosition.Manual;
            host.Location = at.IsEmpty ? PointToScreen(new Point(rect.Left, rect.Bottom)) : at;
            if (host == control) host.ClientSize = sub.GetPreferredSize();
            else host.Size = sub.GetPreferredSize();
            if (host != control)
            {
                control.Dock = DockStyle.Fill;
                host.Controls.Add(control);
            }
            EventHandler changed = (s, e) => sheet.Cells[row, column].Value = sub.GetValue();
            EventHandler closed = null;
            closed = (s, e) =>
            {
                sub.ValueChanged -= changed;
                sub.CloseUp -= closed;
                if (host == control) host.Hide();
                else
                {
                    host.Controls.Remove(control);
                    host.Close();
                }
            };
            sub.ValueChanged += changed;
            sub.CloseUp += closed;
            host.Show(FindForm());
        }

        /// <summary>F4 opens the active cell's sub-editor.</summary>
        protected override void OnKeyDown(KeyEventArgs e)
        {
            base.OnKeyDown(e);
            var sheet = ActiveSheet;
            if (e.KeyCode != Keys.F4 || sheet == null || sheet.OperationMode == OperationMode.ReadOnly) return;
            if (sheet.GetCellType(sheet.ActiveRowIndex, sheet.ActiveColumnIndex) is EditBaseCellType edit && edit.SubEditor != null)
                OpenSubEditor(sheet, sheet.ActiveRowIndex, sheet.ActiveColumnIndex, GetCellRectangle(0, 0, sheet.ActiveRowIndex, sheet.ActiveColumnIndex), edit.SubEditor);
        }
    }
}
