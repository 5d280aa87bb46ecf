// Part of the stand-in for the grid control library (shared/STANDIN.md): cell types, which turn a cell's value into its text and paint it.
using System;
using System.Drawing;
using System.Globalization;
using System.Windows.Forms;

namespace FarPoint.Win.Spread.CellType
{
    /// <summary>
    /// The root of the cell types: paints the value's text on the cell's back colour, and is the
    /// editor a cell is typed into: a plain text box whose text becomes the value through Parse.
    /// </summary>
    public abstract class BaseCellType : IRenderer, IEditor
    {
        internal virtual string Format(object value) => value is DBNull ? null : value?.ToString();

        /// <summary>The value typed text stands for; a FormatException where the type can't read it.</summary>
        internal virtual object Parse(string text) => text.Length == 0 ? null : text;

        /// <summary>The text an editor starts from: the value as it is shown.</summary>
        internal virtual string EditText(object value) => Format(value);

        /// <summary>Whether long text breaks into lines at word ends.</summary>
        internal virtual bool Wraps => false;

        /// <summary>Whether cells of the type are typed into (a check box, say, is clicked instead).</summary>
        internal virtual bool Editable => true;

        /// <summary>The active cell's own parts (a drop-down or spin button), painted over it.</summary>
        internal virtual void PaintButtons(Graphics g, Rectangle r) { }

        internal TextBoxBase Editor;

        public event EventHandler EditingStopped;
        public event EventHandler EditingCanceled;

        /// <summary>A text box in the cell's font and colours, or null where the type is not typed into.</summary>
        public virtual Control GetEditorControl(Appearance appearance, float zoomFactor)
        {
            if (!Editable) return null;
            Editor = Editor ?? NewEditor();
            Editor.Font = appearance?.Font ?? Control.DefaultFont;
            if (appearance != null && appearance.BackColor.A == 255) Editor.BackColor = appearance.BackColor;
            return Editor;
        }

        internal virtual TextBoxBase NewEditor() => new TextBox { BorderStyle = BorderStyle.None, AutoSize = false };

        public virtual void SetEditorValue(object value) => Editor.Text = value as string ?? EditText(value) ?? "";
        public virtual object GetEditorValue() => Parse(Editor.Text);

        public virtual void StartEditing(EventArgs e, bool selectAll, bool autoClipboard)
        {
            if (selectAll) Editor.SelectAll();
            else Editor.Select(Editor.TextLength, 0);
        }

        public virtual bool StopEditing()
        {
            EditingStopped?.Invoke(this, EventArgs.Empty);
            return true;
        }

        public virtual void CancelEditing() => EditingCanceled?.Invoke(this, EventArgs.Empty);
        public virtual bool IsReservedKey(KeyEventArgs e) => false;
        public virtual bool IsValid(object value) => true;
        public virtual Cursor GetReservedCursor(object o) => null;

        /// <summary>Empty: the text box fills the cell.</summary>
        public virtual Size GetPreferredSize(Control editor) => Size.Empty;

        /// <summary>Whether a point of the cell belongs to the type (a button, say): null where it does not.</summary>
        public virtual object IsReservedLocation(Graphics g, int x, int y, Rectangle rc, Appearance appearance, object value, float zoomFactor) => null;

        public virtual void ShowSubEditor() { }

        /// <summary>Numbers stand at the right, other text at the left, unless the style aligns them.</summary>
        internal virtual bool AlignsRight(object value) =>
            value is IConvertible && !(value is string) && !(value is bool) && !(value is DateTime) && !(value is DBNull);

        public virtual Size GetPreferredSize(Graphics g, Size size, Appearance appearance, object value, float zoomFactor) =>
            TextRenderer.MeasureText(Format(value) ?? "", appearance?.Font ?? Control.DefaultFont);

        public virtual void PaintCell(Graphics g, Rectangle r, Appearance appearance, object value, bool isSelected, bool isLocked, float zoomFactor)
        {
            using (var back = new SolidBrush(appearance.BackColor)) g.FillRectangle(back, r);
            var text = Format(value);
            if (string.IsNullOrEmpty(text)) return;
            var flags = TextFormatFlags.EndEllipsis | TextFormatFlags.NoPrefix | TextFormatFlags.NoPadding | (Wraps ? TextFormatFlags.WordBreak : 0);
            r = new Rectangle(r.X + 1, r.Y, r.Width - 2, r.Height);
            switch (appearance.HorizontalAlignment)
            {
                case CellHorizontalAlignment.Center: flags |= TextFormatFlags.HorizontalCenter; break;
                case CellHorizontalAlignment.Right: flags |= TextFormatFlags.Right; break;
                case CellHorizontalAlignment.General: if (AlignsRight(value)) flags |= TextFormatFlags.Right; break;
            }
            switch (appearance.VerticalAlignment)
            {
                case CellVerticalAlignment.Top: break;
                case CellVerticalAlignment.Bottom: flags |= TextFormatFlags.Bottom; break;
                default: flags |= TextFormatFlags.VerticalCenter; break;
            }
            var font = appearance.Font ?? Control.DefaultFont;
            switch (TextRunning)
            {
                case FarPoint.Win.TextOrientation.TextHorizontal:
                    TextRenderer.DrawText(g, text, font, r, appearance.ForeColor, flags);
                    break;
                case FarPoint.Win.TextOrientation.TextTopDown:
                case FarPoint.Win.TextOrientation.TextTopDownRTL:
                    TextRenderer.DrawText(g, string.Join("\n", text.ToCharArray()), font, r, appearance.ForeColor,
                        (flags & ~TextFormatFlags.Right & ~TextFormatFlags.EndEllipsis) | TextFormatFlags.HorizontalCenter);
                    break;
                default:
                    // Turned text: drawn across a rectangle as long as the cell is high, then turned about the cell's centre.
                    float angle = TextRunning == FarPoint.Win.TextOrientation.TextVertical ? 270 : TextRunning == FarPoint.Win.TextOrientation.TextVerticalFlipped ? 90 : TextRunning == FarPoint.Win.TextOrientation.TextHorizontalFlipped ? 180 : -RotationAngle;
                    var state = g.Save();
                    g.TranslateTransform(r.X + r.Width / 2f, r.Y + r.Height / 2f);
                    g.RotateTransform(angle);
                    bool across = angle % 180 == 0;
                    var turned = across ? new Rectangle(-r.Width / 2, -r.Height / 2, r.Width, r.Height) : new Rectangle(-r.Height / 2, -r.Width / 2, r.Height, r.Width);
                    TextRenderer.DrawText(g, text, font, turned, appearance.ForeColor, (flags & ~TextFormatFlags.Right) | TextFormatFlags.HorizontalCenter | TextFormatFlags.VerticalCenter);
                    g.Restore(state);
                    break;
            }
        }

        /// <summary>How the text runs; text cell types set it.</summary>
        internal virtual FarPoint.Win.TextOrientation TextRunning => FarPoint.Win.TextOrientation.TextHorizontal;
        internal virtual float RotationAngle => 0;

        public virtual bool CanBeOverflown() => true;
        public virtual bool CanOverflow() => true;
    }

    /// <summary>Shows any value as its text, over its background picture where one is set.</summary>
    public class GeneralCellType : BaseCellType
    {
        public FarPoint.Win.Picture BackgroundImage { get; set; }
        public bool WordWrap { get; set; }
        internal override bool Wraps => WordWrap;

        /// <summary>How text too long for the cell is cut; the stand-in always ends it with an ellipsis.</summary>
        public StringTrimming StringTrim { get; set; } = StringTrimming.EllipsisCharacter;

        /// <summary>Typed text that reads as a number becomes one; other text stays text.</summary>
        internal override object Parse(string text) =>
            double.TryParse(text, NumberStyles.Float | NumberStyles.AllowThousands, CultureInfo.CurrentCulture, out var d) ? d : base.Parse(text);

        public override void PaintCell(Graphics g, Rectangle r, Appearance appearance, object value, bool isSelected, bool isLocked, float zoomFactor)
        {
            using (var back = new SolidBrush(appearance.BackColor)) g.FillRectangle(back, r);
            BackgroundImage?.Paint(g, r);
            base.PaintCell(g, r, new Appearance { BackColor = Color.Transparent, ForeColor = appearance.ForeColor, Font = appearance.Font,
                HorizontalAlignment = appearance.HorizontalAlignment, VerticalAlignment = appearance.VerticalAlignment }, value, isSelected, isLocked, zoomFactor);
        }
    }

    /// <summary>
    /// Shows a number with a fixed count of decimals, grouped when ShowSeparator is set; a
    /// fraction shows its leading zero unless LeadingZero is No.
    /// </summary>
    public class NumberCellType : EditBaseCellType
    {
        public int DecimalPlaces { get; set; } = 2;
        public bool ShowSeparator { get; set; }
        public LeadingZero LeadingZero { get; set; }
        public bool SpinButton { get; set; }

        /// <summary>The range a typed value must lie in.</summary>
        public double MinimumValue { get; set; } = double.MinValue;
        public double MaximumValue { get; set; } = double.MaxValue;

        /// <summary>The number typed, checked against the range.</summary>
        internal object Check(object value)
        {
            if (value is double d && (d < MinimumValue || d > MaximumValue)) throw new FormatException();
            return value;
        }

        /// <summary>With SpinButton, a small up/down button at the right of the active cell.</summary>
        internal override void PaintButtons(Graphics g, Rectangle r)
        {
            if (!SpinButton || r.Width < 24) return;
            ControlPaint.DrawScrollButton(g, r.Right - 12, r.Y, 12, r.Height / 2, ScrollButton.Up, ButtonState.Flat);
            ControlPaint.DrawScrollButton(g, r.Right - 12, r.Y + r.Height / 2, 12, r.Height - r.Height / 2, ScrollButton.Down, ButtonState.Flat);
        }

        /// <summary>A number as the culture writes it, with or without its group, currency and percent signs.</summary>
        internal override object Parse(string text) =>
            Check(text.Trim().Length == 0 ? null : (object)double.Parse(text.Replace(CultureInfo.CurrentCulture.NumberFormat.PercentSymbol, ""), NumberStyles.Any, CultureInfo.CurrentCulture));

        internal override string EditText(object value) =>
            value is IConvertible c && c.GetTypeCode() >= TypeCode.SByte && c.GetTypeCode() <= TypeCode.Decimal
                ? Convert.ToDouble(value, CultureInfo.CurrentCulture).ToString(CultureInfo.CurrentCulture) : base.EditText(value);

        internal override bool AlignsRight(object value) => true;
        public override bool CanOverflow() => false;

        internal override string Format(object value)
        {
            if (value == null || value is DBNull) return null;
            if (value is string s && !double.TryParse(s, out _)) return s;
            double d = Convert.ToDouble(value, CultureInfo.CurrentCulture);
            var text = d.ToString((ShowSeparator ? "N" : "F") + DecimalPlaces, CultureInfo.CurrentCulture);
            if (LeadingZero == LeadingZero.No && Math.Abs(d) < 1 && d != 0) text = text.Replace("0" + CultureInfo.CurrentCulture.NumberFormat.NumberDecimalSeparator, CultureInfo.CurrentCulture.NumberFormat.NumberDecimalSeparator);
            return text;
        }
    }

    /// <summary>Where a negative amount's sign and currency symbol go.</summary>
    public enum CurrencyNegativeFormat
    {
        UseRegional, ParenthesesSymbolBefore, SignSymbolBefore, SymbolSignBefore, SymbolBeforeSignAfter, ParenthesesSymbolAfter,
        SignSymbolAfter, SymbolSignAfter, SignBeforeSymbolAfter, SignBeforeSpaceSymbolAfter, SignSymbolSpaceBefore, SymbolSpaceSignBefore,
        SymbolSpaceBeforeSignAfter, SpaceSymbolSignAfter, SignSpaceSymbolAfter, ParenthesesSymbolSpaceBefore, ParenthesesSpaceSymbolAfter,
        Netherlands, NetherlandsNegativeRedNegative, NumBeforeSym, SymBeforeNumAfter, SymBeforeNumParens, ParenNegativeRedNegative
    }

    /// <summary>A number shown as money: with the culture's currency symbol when ShowCurrencySymbol is set.</summary>
    public class CurrencyCellType : NumberCellType
    {
        public bool ShowCurrencySymbol { get; set; } = true;
        public CurrencyNegativeFormat NegativeFormat { get; set; }

        /// <summary>The symbol shown; null shows the culture's.</summary>
        public string CurrencySymbol { get; set; }

        internal override string Format(object value)
        {
            var text = base.Format(value);
            if (!ShowCurrencySymbol || text == null || !double.TryParse(text, NumberStyles.Any, CultureInfo.CurrentCulture, out _)) return text;
            var symbol = CurrencySymbol ?? CultureInfo.CurrentCulture.NumberFormat.CurrencySymbol;
            return text.StartsWith("-") ? "-" + symbol + text.Substring(1) : symbol + text;
        }
    }
}

namespace FarPoint.Win.Spread.CellType
{
    public enum LeadingZero { UseRegional, No, Yes }
    public enum EditorValue { Item, Index, ItemData }

    /// <summary>
    /// A drop-down editor of a cell type: the grid shows its control below the cell, gives it the
    /// cell's value, takes GetValue back on ValueChanged and hides it on CloseUp.
    /// </summary>
    public interface ISubEditor
    {
        event EventHandler CloseUp;
        event EventHandler ValueChanged;
        Point GetLocation(Rectangle rect);
        Size GetPreferredSize();
        Control GetSubEditorControl();
        object GetValue();
        void SetValue(object value);
    }

    /// <summary>
    /// What a cell is edited with: the grid places its control over the cell, hands it the value,
    /// and takes GetEditorValue back when the edit ends; EditingStopped and EditingCanceled from
    /// the editor end it too.
    /// </summary>
    public interface IEditor
    {
        event EventHandler EditingStopped;
        event EventHandler EditingCanceled;
        bool StopEditing();
        void CancelEditing();
        bool IsReservedKey(KeyEventArgs e);
        bool IsValid(object value);
        Cursor GetReservedCursor(object o);
        Control GetEditorControl(Appearance appearance, float zoomFactor);
        object GetEditorValue();
        Size GetPreferredSize(Control editor);
        void SetEditorValue(object value);
        object IsReservedLocation(Graphics g, int x, int y, Rectangle r, Appearance appearance, object value, float zoomFactor);
        void StartEditing(EventArgs e, bool selectAll, bool autoClipboard);
        void ShowSubEditor();
    }

    /// <summary>A cell type edited as text, or through its sub-editor where one is set.</summary>
    public class EditBaseCellType : BaseCellType
    {
        public ISubEditor SubEditor { get; set; }

        /// <summary>With a sub-editor, typed text goes through it: its SetValue reads the text, its GetValue gives the value.</summary>
        public override object GetEditorValue()
        {
            if (SubEditor == null) return base.GetEditorValue();
            SubEditor.SetValue(Editor.Text);
            return SubEditor.GetValue();
        }
    }

    /// <summary>Plain text, running as TextOrientation says.</summary>
    public class TextCellType : EditBaseCellType
    {
        public FarPoint.Win.TextOrientation TextOrientation { get; set; }
        public int TextRotationAngle { get; set; }
        internal override FarPoint.Win.TextOrientation TextRunning => TextOrientation;
        internal override float RotationAngle => TextRotationAngle;
    }

    /// <summary>A list of items to pick from; the value is the item, its index or its data, as EditorValue says.</summary>
    public class ComboBoxCellType : EditBaseCellType
    {
        public string[] Items { get; set; } = new string[0];
        public EditorValue EditorValue { get; set; }

        internal int IndexOf(object value)
        {
            if (value == null || value is DBNull) return -1;
            if (EditorValue == EditorValue.Index) return Convert.ToInt32(value, CultureInfo.InvariantCulture);
            return Array.IndexOf(Items, value.ToString());
        }

        internal object ValueOf(int index) =>
            index < 0 ? null : EditorValue == EditorValue.Index ? (object)index : Items[index];

        internal override string Format(object value)
        {
            int i = IndexOf(value);
            return i >= 0 && i < Items.Length ? Items[i] : base.Format(value);
        }

        internal override bool AlignsRight(object value) => false;
        internal override bool Editable => false;

        public override void PaintCell(Graphics g, Rectangle r, Appearance appearance, object value, bool isSelected, bool isLocked, float zoomFactor)
        {
            var button = new Rectangle(r.Right - SystemInformation.VerticalScrollBarWidth, r.Y, SystemInformation.VerticalScrollBarWidth, r.Height);
            base.PaintCell(g, new Rectangle(r.X, r.Y, r.Width - button.Width, r.Height), appearance, value, isSelected, isLocked, zoomFactor);
            ControlPaint.DrawComboButton(g, button, ButtonState.Normal);
        }
    }

    /// <summary>The owner-drawn list combo: shown as its chosen item.</summary>
    public class FPComboBoxCellType : ComboBoxCellType { }

    /// <summary>A date shown in the culture's short date format.</summary>
    public class FPDateTimeCellType : BaseCellType
    {
        internal override string Format(object value) => value is DateTime d ? d.ToString("d", CultureInfo.CurrentCulture) : base.Format(value);
        internal override object Parse(string text) => text.Trim().Length == 0 ? null : (object)DateTime.Parse(text, CultureInfo.CurrentCulture);
        internal override bool AlignsRight(object value) => false;
    }

    /// <summary>A date as a date-picker shows it.</summary>
    public class DateTimePickerCellType : FPDateTimeCellType { }
}
