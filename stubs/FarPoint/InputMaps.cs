// Part of the stand-in for the grid control library (shared/STANDIN.md): input maps, which tie keys to
// the grid's actions. While a cell is edited, the keys of the WhenAncestorOfFocused map act first;
// otherwise those of the WhenFocused map, whose defaults move the active cell with the arrows, Enter
// and Tab. A key mapped to SpreadActions.None does nothing in the grid and goes no further.
using System;
using System.Collections.Generic;
using System.Linq;
using System.Windows.Forms;

namespace FarPoint.Win.Spread
{
    public enum InputMapMode { WhenFocused, WhenAncestorOfFocused }

    /// <summary>One of the grid's actions, done on the active cell of the grid it is given.</summary>
    public sealed class SpreadAction
    {
        internal SpreadAction(string name, Action<FpSpread> perform)
        {
            Name = name;
            Perform = perform;
        }

        internal string Name { get; }
        internal Action<FpSpread> Perform { get; }
        public override string ToString() => Name;
    }

    /// <summary>The grid's actions that keys can be tied to.</summary>
    public static class SpreadActions
    {
        public static readonly object None = new SpreadAction("None", s => { });
        public static readonly object MoveToNextRow = new SpreadAction("MoveToNextRow", s => s.MoveBy(1, 0, false));
        public static readonly object MoveToPreviousRow = new SpreadAction("MoveToPreviousRow", s => s.MoveBy(-1, 0, false));
        public static readonly object MoveToNextColumn = new SpreadAction("MoveToNextColumn", s => s.MoveBy(0, 1, false));
        public static readonly object MoveToPreviousColumn = new SpreadAction("MoveToPreviousColumn", s => s.MoveBy(0, -1, false));
        public static readonly object MoveToNextColumnWrap = new SpreadAction("MoveToNextColumnWrap", s => s.MoveBy(0, 1, true));
        public static readonly object MoveToPreviousColumnWrap = new SpreadAction("MoveToPreviousColumnWrap", s => s.MoveBy(0, -1, true));
        public static readonly object MoveToNextRowFirstColumn = new SpreadAction("MoveToNextRowFirstColumn", s => s.MoveTo(s.KeySheet.ActiveRowIndex + 1, 0));
        public static readonly object ClearCell = new SpreadAction("ClearCell", s => s.KeySheet.Cells[s.KeySheet.ActiveRowIndex, s.KeySheet.ActiveColumnIndex].Value = null);
        public static readonly object DateTimeNow = new SpreadAction("DateTimeNow", s => s.KeySheet.Cells[s.KeySheet.ActiveRowIndex, s.KeySheet.ActiveColumnIndex].Value = DateTime.Now);
        public static readonly object ShowSubEditor = new SpreadAction("ShowSubEditor", s => s.OpenActiveSubEditor(true));
        public static readonly object StartEditing = new SpreadAction("StartEditing", s => s.StartCellEditing(EventArgs.Empty, false));
        public static readonly object StopEditing = new SpreadAction("StopEditing", s => s.StopCellEditing());
        internal static readonly object CancelEditing = new SpreadAction("CancelEditing", s => s.EndEdit(false));
    }

    /// <summary>A key with its modifiers.</summary>
    public class Keystroke
    {
        public Keystroke(Keys keyCode, Keys modifiers) => Key = keyCode | modifiers;
        internal Keystroke(Keys key) => Key = key;
        internal Keys Key { get; }
        public Keys KeyCode => Key & Keys.KeyCode;
        public Keys Modifiers => Key & Keys.Modifiers;
        public override string ToString() => Key.ToString();
        public override bool Equals(object obj) => obj is Keystroke other && other.Key == Key;
        public override int GetHashCode() => Key.GetHashCode();
    }

    public class InputMap
    {
        private readonly Dictionary<Keys, object> actions = new Dictionary<Keys, object>();

        public void Put(Keystroke keystroke, object action) => actions[keystroke.Key] = action;

        /// <summary>The action a key does, or null.</summary>
        public object Get(Keystroke keystroke) => actions.TryGetValue(keystroke.Key, out var action) ? action : null;

        public void Remove(Keystroke keystroke) => actions.Remove(keystroke.Key);
        public void Clear() => actions.Clear();

        /// <summary>The keys the map ties to actions.</summary>
        public Keystroke[] AllKeys => actions.Keys.Select(k => new Keystroke(k)).ToArray();

        internal bool TryGet(Keys key, out object action) => actions.TryGetValue(key, out action);
    }

    public partial class FpSpread
    {
        private readonly Dictionary<InputMapMode, InputMap> inputMaps = new Dictionary<InputMapMode, InputMap>();

        public InputMap GetInputMap(InputMapMode mode)
        {
            if (!inputMaps.TryGetValue(mode, out var map))
            {
                inputMaps[mode] = map = new InputMap();
                if (mode == InputMapMode.WhenFocused)
                {
                    map.Put(new Keystroke(Keys.Up, Keys.None), SpreadActions.MoveToPreviousRow);
                    map.Put(new Keystroke(Keys.Down, Keys.None), SpreadActions.MoveToNextRow);
                    map.Put(new Keystroke(Keys.Left, Keys.None), SpreadActions.MoveToPreviousColumn);
                    map.Put(new Keystroke(Keys.Right, Keys.None), SpreadActions.MoveToNextColumn);
                    map.Put(new Keystroke(Keys.Enter, Keys.None), SpreadActions.MoveToNextRow);
                    map.Put(new Keystroke(Keys.F2, Keys.None), SpreadActions.StartEditing);
                    map.Put(new Keystroke(Keys.F4, Keys.None), SpreadActions.ShowSubEditor);
                }
                else
                {
                    // Tab and Shift+Tab move within the sheet wherever the focus is in the grid.
                    map.Put(new Keystroke(Keys.Tab, Keys.None), SpreadActions.MoveToNextColumnWrap);
                    map.Put(new Keystroke(Keys.Tab, Keys.Shift), SpreadActions.MoveToPreviousColumnWrap);
                    // While a cell is edited, Enter keeps the edit, Escape drops it and F4 opens the sub-editor.
                    map.Put(new Keystroke(Keys.Enter, Keys.None), SpreadActions.StopEditing);
                    map.Put(new Keystroke(Keys.Escape, Keys.None), SpreadActions.CancelEditing);
                    map.Put(new Keystroke(Keys.F4, Keys.None), SpreadActions.ShowSubEditor);
                }
            }
            return map;
        }

        /// <summary>The input map of a mode for an operation mode; the stand-in keeps one map per mode.</summary>
        public InputMap GetInputMap(InputMapMode mode, OperationMode operationMode) => GetInputMap(mode);

        public void SetInputMap(InputMapMode mode, InputMap map) => inputMaps[mode] = map;
        public void SetInputMap(InputMapMode mode, OperationMode operationMode, InputMap map) => inputMaps[mode] = map;

        /// <summary>
        /// A key the input maps tie to an action does it (ending an edit first); else keys that end an
        /// edit go to it. While editing, the WhenAncestorOfFocused map is asked first.
        /// </summary>
        protected override bool ProcessCmdKey(ref Message msg, Keys keyData)
        {
            // An open combo list takes its keys itself, and an editor's open list of suggestions its own.
            if (FromChildHandle(msg.HWnd) is ComboBox list && list.DroppedDown) return false;
            if (Suggests(EditingControl) && (keyData == Keys.Up || keyData == Keys.Down || keyData == Keys.Enter || keyData == Keys.Escape)) return false;
            // An arrow the editor's AcceptsArrowKeys leaves to the grid ends the edit and moves; a check box leaves it Up and Down.
            if (editor is CellType.EditBaseCellType edit ? !edit.Keeps(keyData) : EditingControl is CheckBox && (keyData == Keys.Up || keyData == Keys.Down)) EndEdit(true);
            var order = EditMode ? new[] { InputMapMode.WhenAncestorOfFocused } : new[] { InputMapMode.WhenFocused, InputMapMode.WhenAncestorOfFocused };
            foreach (var mode in order)
                if (GetInputMap(mode).TryGet(keyData, out var found) && found is SpreadAction action && ActiveSheet != null)
                {
                    // None leaves the key to the form (Tab then moves the focus on); Escape outside an edit goes on too.
                    if (action == SpreadActions.None || (action == SpreadActions.CancelEditing && !EditMode)) return base.ProcessCmdKey(ref msg, keyData);
                    if (action != SpreadActions.ShowSubEditor && action != SpreadActions.CancelEditing && EditMode) EndEdit(true);
                    action.Perform(this);
                    return true;
                }
            if (EditKey(keyData)) return true;
            return base.ProcessCmdKey(ref msg, keyData);
        }

        /// <summary>Whether a text box shows its list of suggestions (which Mono keeps in a private field; elsewhere none is seen).</summary>
        private static bool Suggests(Control control) =>
            control is TextBox && (typeof(TextBox).GetField("auto_complete_listbox", System.Reflection.BindingFlags.NonPublic | System.Reflection.BindingFlags.Instance)?.GetValue(control) as Control)?.Visible == true;

        /// <summary>
        /// Moves the active cell by rows and columns within the sheet (wrapping to the next or
        /// previous row where asked), over hidden rows and columns and the rest of the span it is
        /// in; a move into a span lands on its first cell.
        /// </summary>
        internal void MoveBy(int rows, int columns, bool wrap)
        {
            var sheet = KeySheet;
            int row = sheet.ActiveRowIndex, column = sheet.ActiveColumnIndex;
            var from = sheet.GetSpanCell(row, column);
            do
            {
                row += rows;
                column += columns;
                if (wrap && column >= sheet.ColumnCount) { column = 0; row++; }
                if (wrap && column < 0) { column = sheet.ColumnCount - 1; row--; }
            }
            while (row >= 0 && column >= 0 && row < sheet.RowCount && column < sheet.ColumnCount
                && ((rows != 0 && sheet.ShownRowHeight(row) == 0) || (columns != 0 && sheet.ShownColumnWidth(column) == 0) || from?.Contains(row, column) == true));
            var span = row >= 0 && column >= 0 ? sheet.GetSpanCell(row, column) : null;
            if (span != null) MoveTo(span.Row, span.Column);
            else MoveTo(row, column);
        }

        /// <summary>Makes a cell of the sheet keys act on the active one and selects it, as a click does, and brings it into view.</summary>
        internal void MoveTo(int row, int column)
        {
            var sheet = KeySheet;
            if (row < 0 || column < 0 || row >= sheet.RowCount || column >= sheet.ColumnCount)
            {
                // A move past the sheet's edge raises Advance: onward past the end, back past the start.
                Advance?.Invoke(this, new AdvanceEventArgs(row >= sheet.RowCount || column >= sheet.ColumnCount));
                return;
            }
            if (!MoveActiveCell(row, column)) return;
            // Where a click selects its row, so does a key; in multi-select mode the rows picked stay.
            var mode = sheet.OperationMode;
            bool rows = mode == OperationMode.RowMode || mode == OperationMode.SingleSelect || mode == OperationMode.ExtendedSelect;
            if (mode != OperationMode.MultiSelect) sheet.Models.Selection.SetSelection(row, rows ? 0 : column, 1, rows ? sheet.ColumnCount : 1);
            ShowActiveCell(VerticalPosition.Nearest, HorizontalPosition.Nearest);
            Invalidate();
        }
    }
}
