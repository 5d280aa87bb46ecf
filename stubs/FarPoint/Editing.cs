// Part of the stand-in for the grid control library (shared/STANDIN.md): editing. Typing, a double
// click or F2 edits the active cell with its editor (its cell type's text box, or an IEditor set on
// it); Enter, Tab or a click elsewhere ends the edit and stores the value, Escape cancels it. Click
// editors: a combo cell's list, and an edit cell type's drop-down sub-editor, one open at a time.
using System;
using System.Drawing;
using System.Windows.Forms;
using FarPoint.Win.Spread.CellType;
using FarPoint.Win.Spread.Model;

namespace FarPoint.Win
{
    /// <summary>The list editor of combo cells: pictures beside the items, or the looks of a list box, where its cell type has them.</summary>
    public class FpCombo : ComboBox
    {
        private ImageList images;

        /// <summary>Whether typed characters gather into one text that picks the first item it begins (AutoSearch.MultipleCharacter).</summary>
        internal bool SearchesWords;
        private string typed = "";
        private DateTime lastTyped;

        /// <summary>Whether the list closed by Enter or a click on an item, which pick; Escape or a click elsewhere picks nothing.</summary>
        internal bool Picked;

        protected override void OnKeyDown(KeyEventArgs e)
        {
            if (DroppedDown) Picked = e.KeyCode == Keys.Enter;
            base.OnKeyDown(e);
        }

        protected override void OnSelectionChangeCommitted(EventArgs e)
        {
            Picked = true;
            base.OnSelectionChangeCommitted(e);
        }

        protected override void OnKeyPress(KeyPressEventArgs e)
        {
            if (SearchesWords && !char.IsControl(e.KeyChar))
            {
                // A pause of a second starts a new search.
                typed = (DateTime.Now - lastTyped).TotalSeconds < 1 ? typed + e.KeyChar : e.KeyChar.ToString();
                lastTyped = DateTime.Now;
                for (int i = 0; i < Items.Count; i++)
                    if (Items[i].ToString().StartsWith(typed, StringComparison.CurrentCultureIgnoreCase))
                    {
                        SelectedIndex = i;
                        break;
                    }
                e.Handled = true;
            }
            base.OnKeyPress(e);
        }

        internal void Show(ImageList images, ListBox looks)
        {
            this.images = images;
            if (images == null && looks == null) return;
            DrawMode = DrawMode.OwnerDrawFixed;
            if (looks == null) return;
            ItemHeight = looks.ItemHeight;
            BackColor = looks.BackColor;
            ForeColor = looks.ForeColor;
        }

        protected override void OnDrawItem(DrawItemEventArgs e)
        {
            e.DrawBackground();
            if (e.Index < 0) return;
            int x = e.Bounds.X + 2;
            if (images != null && e.Index < images.Images.Count)
            {
                var image = images.Images[e.Index];
                e.Graphics.DrawImage(image, x, e.Bounds.Y + (e.Bounds.Height - image.Height) / 2, image.Width, image.Height);
                x += image.Width + 4;
            }
            TextRenderer.DrawText(e.Graphics, Items[e.Index].ToString(), Font, new Rectangle(x, e.Bounds.Y, e.Bounds.Right - x, e.Bounds.Height),
                (e.State & DrawItemState.Selected) != 0 ? SystemColors.HighlightText : ForeColor, TextFormatFlags.VerticalCenter | TextFormatFlags.NoPrefix);
        }
    }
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

    /// <summary>Why an edit was refused: the cell is locked, or its type can't read what was typed.</summary>
    public enum EditError { LockedCell, InvalidValue }

    public delegate void EditErrorEventHandler(object sender, EditErrorEventArgs e);

    public class EditErrorEventArgs : EventArgs
    {
        public EditErrorEventArgs(SpreadView view, int row, int column, EditError editError)
        {
            View = view;
            Row = row;
            Column = column;
            EditError = editError;
        }

        public SpreadView View { get; }
        public int Row { get; }
        public int Column { get; }
        public EditError EditError { get; }
    }

    public delegate void SubEditorOpeningEventHandler(object sender, SubEditorOpeningEventArgs e);

    /// <summary>A cell's drop-down is about to open: SubEditor is the control it shows (the list grid of a multi-column combo).</summary>
    public class SubEditorOpeningEventArgs : EventArgs
    {
        public SubEditorOpeningEventArgs(SpreadView view, Control subEditor, int row, int column)
        {
            View = view;
            SubEditor = subEditor;
            Row = row;
            Column = column;
        }

        public SpreadView View { get; }
        public Control SubEditor { get; }
        public int Row { get; }
        public int Column { get; }
        public bool Cancel { get; set; }
    }

    public delegate void ErrorEventHandler(object sender, ErrorEventArgs e);

    /// <summary>What went wrong inside the grid; the stand-in raises no such errors.</summary>
    public class ErrorEventArgs : EventArgs
    {
        public ErrorEventArgs(string message) => Message = message;
        public string Message { get; }
    }

    public partial class FpSpread
    {
        public event EditorNotifyEventHandler ComboCloseUp;
        public event SubEditorOpeningEventHandler SubEditorOpening;
        public event ErrorEventHandler Error;

        /// <summary>The user picked another item in a combo cell's list; EditingControl is the list.</summary>
        public event EditorNotifyEventHandler ComboSelChange;

        /// <summary>A check box or button cell was clicked (a check box after its value changed).</summary>
        public event EditorNotifyEventHandler ButtonClicked;
        public event EventHandler EditModeOn;
        public event EventHandler EditModeOff;
        public event EditorNotifyEventHandler EditChange;
        public event EditErrorEventHandler EditError;

        private IEditor editor;
        private SheetView editSheet;
        private int editRow, editColumn;
        private string editStartText;

        /// <summary>The control the active cell is being edited in, or null.</summary>
        public Control EditingControl { get; private set; }

        /// <summary>Whether the active cell is being edited; setting it starts the edit or ends it, keeping what was typed.</summary>
        public bool EditMode
        {
            get => editor != null;
            set
            {
                if (value) StartEdit(null);
                else EndEdit(true);
            }
        }

        private Appearance CellAppearance(SheetView sheet, int row, int column)
        {
            var info = sheet.DataCells.Find(row, column);
            var appearance = sheet.GetStyle(row, column).GetAppearance(null);
            appearance.BackColor = First(info?.BackColor, sheet.RowBackColor(row), sheet.FindColumn(column)?.BackColor, appearance.BackColor, SystemColors.Window);
            appearance.ForeColor = First(info?.ForeColor, appearance.ForeColor, SystemColors.WindowText);
            appearance.Font = info?.Font ?? sheet.FindColumn(column)?.Font ?? appearance.Font ?? Font;
            return appearance;
        }

        /// <summary>
        /// Edits the active cell with its editor, starting from the typed text or, when that is
        /// null, from the cell's value, selected unless selectAll says otherwise (StartCellEditing
        /// from F2 leaves the caret after it). A read-only or selecting operation mode refuses; a
        /// locked cell of a protected sheet raises EditError.
        /// </summary>
        private bool StartEdit(string typed, bool? selectAll = null)
        {
            var sheet = KeySheet;
            if (editor != null || sheet == null || FindForm() == null) return editor != null;
            if (sheet.OperationMode != OperationMode.Normal && sheet.OperationMode != OperationMode.RowMode) return false;
            int row = sheet.ActiveRowIndex, column = sheet.ActiveColumnIndex;
            if (sheet.Protect && sheet.GetStyle(row, column).Locked)
            {
                EditError?.Invoke(this, new EditErrorEventArgs(GetRootWorkbook(), row, column, Spread.EditError.LockedCell));
                return false;
            }
            var starting = new EditModeStartingEventArgs();
            EditModeStarting?.Invoke(this, starting);
            if (starting.Cancel) return false;
            var cellEditor = sheet.GetStyle(row, column).Editor as IEditor ?? sheet.GetCellType(row, column) ?? plainCell;
            if (cellEditor is BaseCellType cellType)
            {
                cellType.EditSheet = sheet;
                cellType.EditRow = row;
                cellType.EditColumn = column;
            }
            var control = cellEditor.GetEditorControl(CellAppearance(sheet, row, column), 1f);
            if (control == null) return false;
            // A check box opened by a typed character starts from the cell's own state.
            if (control is CheckBox) typed = null;
            var formula = sheet.FindFormula(row, column);
            cellEditor.SetEditorValue(typed != null && control is TextBoxBase ? "" : typed ?? (formula != null && AllowUserFormulas ? "=" + formula : sheet.GetValue(row, column)));
            ShowActiveCell(VerticalPosition.Nearest, HorizontalPosition.Nearest);
            var rect = CellRectangle(PlaceLines(), row, column, sheet);
            var size = cellEditor.GetPreferredSize(control);
            control.Bounds = new Rectangle(rect.Location, size.IsEmpty ? rect.Size : size);
            editorSize = control.Size;
            editorPlaced = control.Bounds;
            editor = cellEditor;
            editSheet = sheet;
            editRow = row;
            editColumn = column;
            editStartText = typed == null ? control.Text : null;
            editChanged = false;
            EditingControl = control;
            Watch(control, true);
            control.LostFocus += OnEditorLostFocus;
            control.MouseDoubleClick += OnEditorDoubleClick;
            control.Click += OnCheckBoxClick;
            cellEditor.EditingStopped += OnEditorStopped;
            cellEditor.EditingCanceled += OnEditorCanceled;
            Controls.Add(control);
            control.BringToFront();
            control.Focus();
            cellEditor.StartEditing(EventArgs.Empty, selectAll ?? typed == null, false);
            EditModeOn?.Invoke(this, EventArgs.Empty);
            if (typed != null && control is TextBoxBase box) TypeInto(box, typed);
            return true;
        }

        /// <summary>
        /// Types the characters that started an edit into its text box as the keys after them go:
        /// through its KeyPress (a character set's filter), into a mask's places from the first,
        /// raising EditChange.
        /// </summary>
        private static void TypeInto(TextBoxBase box, string typed)
        {
            if (box is MaskedTextBox) box.Select(0, 0);
            foreach (var ch in typed)
            {
                var press = new KeyPressEventArgs(ch);
                typeof(Control).GetMethod("OnKeyPress", System.Reflection.BindingFlags.NonPublic | System.Reflection.BindingFlags.Instance).Invoke(box, new object[] { press });
                if (!press.Handled) box.SelectedText = ch.ToString();
                // The next key goes to the place after the last one filled.
                if (box is MaskedTextBox masked) masked.Select(masked.MaskedTextProvider.LastAssignedPosition + 1, 0);
            }
        }

        /// <summary>Hooks (or unhooks) EditChange to the editor's change: a list's choice, a slider's move, or else its text.</summary>
        private void Watch(Control control, bool on)
        {
            if (control is ComboBox list)
            {
                if (on) list.SelectedIndexChanged += OnEditChanged;
                else list.SelectedIndexChanged -= OnEditChanged;
            }
            else if (control is TrackBar slider)
            {
                if (on) slider.ValueChanged += OnEditChanged;
                else slider.ValueChanged -= OnEditChanged;
            }
            else if (control is CheckBox check)
            {
                if (on) check.CheckStateChanged += OnEditChanged;
                else check.CheckStateChanged -= OnEditChanged;
            }
            else if (on) control.TextChanged += OnEditChanged;
            else control.TextChanged -= OnEditChanged;
        }

        /// <summary>The button cell the mouse holds down.</summary>
        private Tuple<SheetView, int, int> heldButton;

        /// <summary>Whether the editor reported a change since the edit began.</summary>
        private bool editChanged;

        private void OnEditChanged(object sender, EventArgs e)
        {
            editChanged = true;
            OnEditChange();
        }

        private void OnEditChange() =>
            EditChange?.Invoke(this, new EditorNotifyEventArgs(GetRootWorkbook(), EditingControl, editRow, editColumn));

        /// <summary>A click or Space on a check box cell's open box clicks the cell (its next state, raising ButtonClicked), which the box then shows.</summary>
        private void OnCheckBoxClick(object sender, EventArgs e)
        {
            if (!(editor is CheckBoxCellType check)) return;
            Toggle(editSheet, editRow, editColumn, check);
            check.SetEditorValue(editSheet.GetValue(editRow, editColumn));
        }

        private void OnEditorLostFocus(object sender, EventArgs e)
        {
            if (sender == EditingControl && !ContainsFocus) EndEdit(true);
        }

        /// <summary>A double click in the editor opens the cell's sub-editor, once the click is over.</summary>
        private void OnEditorDoubleClick(object sender, MouseEventArgs e) => BeginInvoke((Action)(() => OpenActiveSubEditor()));

        private void OnEditorStopped(object sender, EventArgs e) => EndEdit(true);
        private void OnEditorCanceled(object sender, EventArgs e) => EndEdit(false);

        /// <summary>Starts editing the active cell (with the text selected where selectAll is set).</summary>
        public bool StartCellEditing(EventArgs e, bool selectAll) => StartEdit(null, selectAll);

        /// <summary>Whether an edit started by typing replaces the cell's text; the stand-in always starts from what is typed.</summary>
        public bool EditModeReplace { get; set; }

        /// <summary>Ends the edit in progress, keeping what was typed.</summary>
        public bool StopCellEditing()
        {
            EndEdit(true);
            return true;
        }

        /// <summary>Ends the edit; with commit, the editor's value (or a typed formula) goes into the cell.</summary>
        internal void EndEdit(bool commit)
        {
            if (editor == null) return;
            var cellEditor = editor;
            var control = EditingControl;
            editor = null;
            EditingControl = null;
            Watch(control, false);
            control.LostFocus -= OnEditorLostFocus;
            control.MouseDoubleClick -= OnEditorDoubleClick;
            control.Click -= OnCheckBoxClick;
            cellEditor.EditingStopped -= OnEditorStopped;
            cellEditor.EditingCanceled -= OnEditorCanceled;
            // A check box's state is its value, kept whatever it ends as.
            if (commit && (control is CheckBox || control.Text != editStartText || editChanged)) Commit(cellEditor, control.Text);
            // The formula bar shows what the cell holds now.
            OnActiveCellChanged();
            bool focused = control.ContainsFocus;
            Controls.Remove(control);
            if (focused) Focus();
            Invalidate();
            EditModeOff?.Invoke(this, EventArgs.Empty);
        }

        /// <summary>Stores an edit (which Undo takes back); text the editor can't read raises EditError and leaves the cell as it was.</summary>
        private void Commit(IEditor cellEditor, string text)
        {
            var cell = editSheet.Cells[editRow, editColumn];
            string formula = cell.Formula;
            object before = editSheet.Models.Data.GetValue(editRow, editColumn);
            if (AllowUndo)
                UndoManager.Add(() =>
                {
                    if (string.IsNullOrEmpty(formula)) cell.Value = before;
                    else cell.Formula = formula;
                });
            if (AllowUserFormulas && text.StartsWith("=") && text.Length > 1)
            {
                cell.Formula = text.Substring(1);
                UserFormulaEntered?.Invoke(this, new UserFormulaEnteredEventArgs(GetRootWorkbook(), editRow, editColumn));
                Change?.Invoke(this, new ChangeEventArgs(GetRootWorkbook(), editRow, editColumn));
                return;
            }
            if (Store(cell, editRow, editColumn, cellEditor.GetEditorValue, cellEditor.IsValid)) Change?.Invoke(this, new ChangeEventArgs(GetRootWorkbook(), editRow, editColumn));
        }

        /// <summary>
        /// Stores the value a cell's editor reads; one it can't read or refuses, or that the bound column's type or a
        /// constraint or relation of its data refuses, raises EditError and leaves the cell as it was.
        /// </summary>
        private bool Store(Cell cell, int row, int column, Func<object> read, Func<object, bool> valid)
        {
            try
            {
                var value = read();
                if (valid(value))
                {
                    cell.Value = value;
                    return true;
                }
            }
            catch (Exception e) when (e is FormatException || e is InvalidCastException || e is OverflowException || e is ArgumentException || e is System.Data.DataException) { }
            EditError?.Invoke(this, new EditErrorEventArgs(GetRootWorkbook(), row, column, Spread.EditError.InvalidValue));
            return false;
        }

        /// <summary>While editing, Enter and Tab end the edit (Tab moving one cell right), Escape cancels it and F4 opens the sub-editor.</summary>
        private bool EditKey(Keys key)
        {
            if (editor == null) return false;
            switch (key)
            {
                case Keys.Enter:
                    EndEdit(true);
                    return true;
                case Keys.Tab:
                    EndEdit(true);
                    if (KeySheet.ActiveColumnIndex + 1 < KeySheet.ColumnCount) MoveTo(KeySheet.ActiveRowIndex, KeySheet.ActiveColumnIndex + 1);
                    return true;
                case Keys.Escape:
                    EndEdit(false);
                    return true;
                case Keys.F4:
                    return OpenActiveSubEditor(true);
                default:
                    return false;
            }
        }

        /// <summary>Opens the active cell's sub-editor (from a key, a date cell's calendar where it has none), ending its edit first; false where its type has none.</summary>
        internal bool OpenActiveSubEditor(bool calendar = false)
        {
            var sheet = KeySheet;
            if (sheet == null || sheet.OperationMode == OperationMode.ReadOnly) return false;
            if (!(sheet.GetCellType(sheet.ActiveRowIndex, sheet.ActiveColumnIndex) is EditBaseCellType edit)) return false;
            var sub = edit.SubEditor ?? (calendar && edit is DateTimeCellType ? new DateTimeCellType.Calendar((DateTimeCellType)edit) : null);
            if (sub == null) return false;
            if (editor != null) EndEdit(true);
            ShowActiveCell(VerticalPosition.Nearest, HorizontalPosition.Nearest);
            OpenSubEditor(sheet, sheet.ActiveRowIndex, sheet.ActiveColumnIndex, CellRectangle(PlaceLines(), sheet.ActiveRowIndex, sheet.ActiveColumnIndex, sheet), sub);
            return true;
        }

        /// <summary>A typed character starts editing the active cell with that character; Space on a check box clicks it.</summary>
        protected override void OnKeyPress(KeyPressEventArgs e)
        {
            base.OnKeyPress(e);
            var sheet = KeySheet;
            // A cell whose check box is only its Editor toggles too.
            if (!e.Handled && editor == null && e.KeyChar == ' ' && sheet != null && sheet.OperationMode != OperationMode.ReadOnly
                && sheet.GetEditor(sheet.ActiveRowIndex, sheet.ActiveColumnIndex) is CheckBoxCellType check)
                e.Handled = Toggle(sheet, sheet.ActiveRowIndex, sheet.ActiveColumnIndex, check);
            if (!e.Handled && editor == null && !char.IsControl(e.KeyChar) && StartEdit(e.KeyChar.ToString())) e.Handled = true;
        }

        /// <summary>
        /// Opens the editor that a cell's type offers for a click at a point: a combo cell's list
        /// anywhere in the cell, an edit type's sub-editor where the type reserves the point.
        /// Returns whether one opened.
        /// </summary>
        private bool StartEditor(SheetView sheet, int row, int column, Point at)
        {
            if (sheet.OperationMode == OperationMode.ReadOnly) return false;
            var rect = CellRectangle(PlaceLines(), row, column);
            var type = sheet.GetCellType(row, column);
            if (type is CheckBoxCellType check) return Toggle(sheet, row, column, check);
            if (type is ButtonCellType button)
            {
                // The button shows pressed until the mouse is let go.
                heldButton = Tuple.Create(sheet, row, column);
                Invalidate();
                if (button.TwoState) sheet.Cells[row, column].Value = ButtonCellType.IsDown(sheet.GetValue(row, column)) ? 0 : 1;
                ButtonClicked?.Invoke(this, new EditorNotifyEventArgs(GetRootWorkbook(), null, row, column));
                return true;
            }
            if (type is MultiOptionCellType options && options.Items.Length > 0)
            {
                int chosen = options.ItemAt(rect, at);
                sheet.Cells[row, column].Value = chosen;
                var editor = new FpMultiOption { Value = chosen, VisualStyles = sheet.Cells[row, column].VisualStyles };
                ButtonClicked?.Invoke(this, new EditorNotifyEventArgs(GetRootWorkbook(), editor, row, column));
                return true;
            }
            if (type is HyperLinkCellType link)
            {
                string target;
                using (var g = CreateGraphics()) target = link.TargetAt(g, rect, at, sheet.GetValue(row, column), CellAppearance(sheet, row, column));
                ButtonClicked?.Invoke(this, new EditorNotifyEventArgs(GetRootWorkbook(), new FpHyperlink { Text = link.Text }, row, column));
                if (!string.IsNullOrEmpty(target))
                    try { System.Diagnostics.Process.Start(target); }
                    catch (Exception e) when (e is System.ComponentModel.Win32Exception || e is InvalidOperationException || e is System.IO.FileNotFoundException) { }
                return true;
            }
            if (type is ListBoxCellType list)
            {
                var value = list.ValueAt(rect, at, CellAppearance(sheet, row, column));
                if (value != null) sheet.Cells[row, column].Value = value;
                return true;
            }
            if (type is ColorPickerCellType picker && picker.Style != ColorPickerStyle.DisplayOnly)
            {
                if (StartEdit(null) && EditingControl is FpColorPicker colors) colors.DroppedDown = true;
                return true;
            }
            if (type is SliderCellType slider)
            {
                if (StartEdit(null) && EditingControl is FpSlider track) track.Value = slider.ValueAt(rect, at);
                return true;
            }
            if (type is MultiColumnComboBoxCellType multi)
            {
                OpenList(sheet, row, column, rect, multi);
                return true;
            }
            if (type is ComboBoxCellType combo)
            {
                var box = new FpCombo { DropDownStyle = ComboBoxStyle.DropDownList, Bounds = rect, Font = Font, IntegralHeight = false, MaxDropDownItems = Math.Max(1, combo.MaxDrop) };
                if (combo.ListWidth > 0) box.DropDownWidth = combo.ListWidth;
                var items = combo.ListItems;
                box.Items.AddRange(items);
                box.Show(combo.ImageList, combo.ListControl as ListBox);
                int index = combo.IndexOf(sheet.GetValue(row, column));
                if (index >= items.Length) index = -1;
                box.SelectedIndex = index;
                combo.Open = box;
                box.SearchesWords = combo.AutoSearch == AutoSearch.MultipleCharacter;
                box.SelectedIndexChanged += (s, e) => ComboSelChange?.Invoke(this, new EditorNotifyEventArgs(GetRootWorkbook(), box, row, column));
                box.DropDownClosed += (s, e) =>
                {
                    if (box.Picked) sheet.Cells[row, column].Value = combo.ValueOf(box.SelectedIndex);
                    // Closed without a pick, the list goes back to the cell's item, which its handlers then see.
                    else if (box.SelectedIndex != index) box.SelectedIndex = index;
                    ComboCloseUp?.Invoke(this, new EditorNotifyEventArgs(GetRootWorkbook(), box, row, column));
                    combo.Open = null;
                    Controls.Remove(box);
                    box.Dispose();
                    Focus();
                };
                Controls.Add(box);
                box.Focus();
                ComboDropDown?.Invoke(this, new EditorNotifyEventArgs(GetRootWorkbook(), box, row, column));
                box.DroppedDown = true;
                return true;
            }
            if (type is EditBaseCellType spin && spin.SpinAt(rect, at) != 0)
            {
                sheet.Cells[row, column].Value = spin.Spin(sheet.GetValue(row, column), spin.SpinAt(rect, at));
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

        /// <summary>Clicks a check box cell: its next state, raising ButtonClicked.</summary>
        private bool Toggle(SheetView sheet, int row, int column, CheckBoxCellType check)
        {
            var value = check.NextValue(sheet.GetValue(row, column));
            sheet.Cells[row, column].Value = value;
            var box = new FpCheckBox { ThreeState = check.ThreeState, Checked = CheckBoxCellType.IsChecked(value) };
            ButtonClicked?.Invoke(this, new EditorNotifyEventArgs(GetRootWorkbook(), box, row, column));
            return true;
        }

        /// <summary>Closes the open sub-editor without a change; null when none is open.</summary>
        private Action closePopUp;
        private Tuple<SheetView, int, int> popUpCell;

        /// <summary>
        /// Shows a sub-editor where its GetLocation says (screen coordinates), or below its cell, at
        /// its preferred size; its ValueChanged sets the cell, its CloseUp hides it, and so do
        /// Escape and a click outside it without a change. A sub-editor that is a form shows itself.
        /// </summary>
        private void OpenSubEditor(SheetView sheet, int row, int column, Rectangle rect, ISubEditor sub)
        {
            closePopUp?.Invoke();
            var control = sub.GetSubEditorControl();
            // A date-time cell's time of day reaches the sub-editor as today at that time.
            var value = sheet.GetValue(row, column);
            sub.SetValue(value is TimeSpan time && sheet.GetCellType(row, column) is DateTimeCellType ? DateTime.Today + time : value);
            var at = sub.GetLocation(rect);
            EventHandler changed = (s, e) =>
            {
                // The value is read by the cell type as typed text is.
                var type = sheet.GetCellType(row, column) as BaseCellType ?? plainCell;
                Store(sheet.Cells[row, column], row, column, () =>
                {
                    var picked = sub.GetValue();
                    return picked is string text ? type.Parse(text) : picked;
                }, type.IsValid);
            };
            EventHandler closed = (s, e) => closePopUp?.Invoke();
            sub.ValueChanged += changed;
            sub.CloseUp += closed;
            OpenPopUp(control, at.IsEmpty ? PointToScreen(new Point(rect.Left, rect.Bottom)) : at, sub.GetPreferredSize(), Tuple.Create(sheet, row, column), () =>
            {
                sub.ValueChanged -= changed;
                sub.CloseUp -= closed;
            });
        }

        /// <summary>
        /// Shows a pop-up control at a screen point and size, in a borderless window of its own (a
        /// form shows itself), until closePopUp closes it: on Escape, a click outside it, or what
        /// its owner decides; closing runs the owner's onClose.
        /// </summary>
        private void OpenPopUp(Control control, Point at, Size size, Tuple<SheetView, int, int> cell, Action onClose)
        {
            var host = control as Form ?? new Form { FormBorderStyle = FormBorderStyle.None, ShowInTaskbar = false };
            host.StartPosition = FormStartPosition.Manual;
            host.Location = at;
            host.Size = size;
            if (host != control)
            {
                control.Dock = DockStyle.Fill;
                host.Controls.Add(control);
            }
            bool keyPreview = host.KeyPreview;
            host.KeyPreview = true;
            var filter = new OutsideClickFilter(this, host);
            KeyEventHandler escape = (s, e) =>
            {
                if (e.KeyCode == Keys.Escape) closePopUp?.Invoke();
            };
            closePopUp = () =>
            {
                closePopUp = null;
                popUpCell = null;
                Application.RemoveMessageFilter(filter);
                host.KeyDown -= escape;
                host.KeyPreview = keyPreview;
                if (host == control) host.Hide();
                else
                {
                    host.Controls.Remove(control);
                    host.Close();
                }
                onClose();
                // The grid has the keys again.
                Focus();
            };
            popUpCell = cell;
            host.KeyDown += escape;
            Application.AddMessageFilter(filter);
            host.Show(FindForm());
            control.Focus();
            // A panel hands the keys on to its first control (a calendar's days).
            if (control is Panel) control.SelectNextControl(null, true, true, true, false);
        }

        public event EditorNotifyEventHandler ComboDropDown;

        /// <summary>
        /// Drops down a multi-column combo cell's list below the cell, with a GeneralEditor over the
        /// cell whose SubEditor is the list (ComboDropDown hands it over first). A click on a row
        /// of the list puts that row's DataColumnName field into the cell and raises ComboSelChange
        /// with the list; a double click or Enter picks and closes it, and any close raises
        /// ComboCloseUp with the editor.
        /// </summary>
        private void OpenList(SheetView sheet, int row, int column, Rectangle rect, MultiColumnComboBoxCellType combo)
        {
            closePopUp?.Invoke();
            var editor = combo.GetDropDown();
            var list = (FpSpread)editor.SubEditor;
            var opening = new SubEditorOpeningEventArgs(GetRootWorkbook(), list, row, column);
            SubEditorOpening?.Invoke(this, opening);
            if (opening.Cancel) return;
            editor.Text = sheet.GetText(row, column) ?? "";
            editor.Bounds = rect;
            Controls.Add(editor);
            ComboDropDown?.Invoke(this, new EditorNotifyEventArgs(GetRootWorkbook(), editor, row, column));
            // A grouping model shows heading rows, which pick nothing (-1).
            Func<int, int> source = listRow => list.ActiveSheet.Models.Data is GroupDataModel groups ? groups.TargetRow(listRow) : listRow;
            Action<int> highlight = listRow =>
            {
                list.ActiveSheet.SetActiveCell(listRow, 0);
                list.ActiveSheet.Models.Selection.SetSelection(listRow, 0, 1, list.ActiveSheet.ColumnCount);
            };
            // The list highlights the cell's item as it opens, and again when it closes without a pick;
            // with none, no row is active, so the first Down reaches the first row and Enter picks nothing.
            Action showItem = () =>
            {
                int item = combo.IndexOf(sheet.GetValue(row, column));
                list.ActiveSheet.ClearSelection();
                list.ActiveSheet.SetActiveCell(-1, 0);
                for (int listRow = 0; item >= 0 && listRow < list.ActiveSheet.RowCount; listRow++)
                    if (source(listRow) == item)
                    {
                        highlight(listRow);
                        return;
                    }
            };
            Action<int> choose = listRow =>
            {
                int picked = source(listRow);
                if (picked < 0) return;
                highlight(listRow);
                sheet.Cells[row, column].Value = combo.Picked = combo.List[picked][combo.ValueColumn];
                editor.Text = sheet.GetText(row, column) ?? "";
                ComboSelChange?.Invoke(this, new EditorNotifyEventArgs(GetRootWorkbook(), list, row, column));
            };
            CellClickEventHandler click = (s, e) => choose(e.Row);
            CellClickEventHandler pick = (s, e) => closePopUp?.Invoke();
            // The arrows move the list's highlighted row (its active row); Enter picks it and closes the list.
            var enter = new Keystroke(Keys.Enter, Keys.None);
            var keys = list.GetInputMap(InputMapMode.WhenFocused);
            var wasEnter = keys.Get(enter);
            keys.Put(enter, new SpreadAction("PickListRow", s =>
            {
                choose(list.ActiveSheet.ActiveRowIndex);
                closePopUp?.Invoke();
            }));
            list.CellClick += click;
            list.CellDoubleClick += pick;
            int rows = Math.Min(combo.MaxDrop, list.ActiveSheet.RowCount);
            var size = new Size(combo.ListWidth > 0 ? combo.ListWidth : rect.Width, list.ActiveSheet.ColumnHeaderHeight + rows * list.ActiveSheet.ShownRowHeight(0) + SystemInformation.HorizontalScrollBarHeight + 4);
            showItem();
            OpenPopUp(list, PointToScreen(new Point(rect.Left, rect.Bottom)), size, Tuple.Create(sheet, row, column), () =>
            {
                list.CellClick -= click;
                list.CellDoubleClick -= pick;
                keys.Put(enter, wasEnter);
                showItem();
                ComboCloseUp?.Invoke(this, new EditorNotifyEventArgs(GetRootWorkbook(), editor, row, column));
                Controls.Remove(editor);
            });
        }

        /// <summary>Closes the open sub-editor when a mouse button goes down outside it and outside the grid (which handles its own clicks).</summary>
        private class OutsideClickFilter : IMessageFilter
        {
            private readonly FpSpread grid;
            private readonly Form host;

            public OutsideClickFilter(FpSpread grid, Form host)
            {
                this.grid = grid;
                this.host = host;
            }

            public bool PreFilterMessage(ref Message m)
            {
                const int WM_NCLBUTTONDOWN = 0xA1, WM_LBUTTONDOWN = 0x201, WM_RBUTTONDOWN = 0x204;
                if (m.Msg != WM_LBUTTONDOWN && m.Msg != WM_RBUTTONDOWN && m.Msg != WM_NCLBUTTONDOWN) return false;
                var target = Control.FromChildHandle(m.HWnd);
                if (target != null && target != host && !host.Contains(target) && target != grid && !grid.Contains(target)) grid.closePopUp?.Invoke();
                return false;
            }
        }

        /// <summary>F2 edits the active cell; F4 opens its sub-editor.</summary>
        protected override void OnKeyDown(KeyEventArgs e)
        {
            base.OnKeyDown(e);
            var sheet = ActiveSheet;
            if (e.KeyCode == Keys.F2 && editor == null) StartEdit(null);
            if (e.KeyCode == Keys.F4) OpenActiveSubEditor(true);
        }
    }
}
