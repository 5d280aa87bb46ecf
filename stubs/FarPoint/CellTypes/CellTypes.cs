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
        internal virtual bool Typed => true;

        /// <summary>The active cell's own parts (a drop-down or spin button), painted over it.</summary>
        internal virtual void PaintButtons(Graphics g, Rectangle r) { }

        internal TextBoxBase Editor;

        /// <summary>The cell being edited, which the grid sets before it asks for the editor.</summary>
        internal SheetView EditSheet;
        internal int EditRow, EditColumn;

        public event EventHandler EditingStopped;
        public event EventHandler EditingCanceled;

        /// <summary>A text box in the cell's font and colours, or null where the type is not typed into.</summary>
        public virtual Control GetEditorControl(Appearance appearance, float zoomFactor)
        {
            if (!Typed) return null;
            // A grid closed while its edit was open disposed the editor with it (the plain cell type serves every grid).
            if (Editor == null || Editor.IsDisposed) Editor = NewEditor();
            Editor.Font = appearance?.Font ?? Control.DefaultFont;
            if (appearance != null && appearance.BackColor.A == 255) Editor.BackColor = appearance.BackColor;
            return Editor;
        }

        internal virtual TextBoxBase NewEditor() => new TextBox { BorderStyle = BorderStyle.None, AutoSize = false };

        public virtual void SetEditorValue(object value) => Editor.Text = value as string ?? EditText(value) ?? "";
        public virtual object GetEditorValue() => Parse(Editor.Text);

        public virtual void StartEditing(EventArgs e, bool selectAll, bool autoClipboard)
        {
            if (Editor == null) return;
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
            if (!string.IsNullOrEmpty(text)) PaintText(g, r, appearance, text, AlignsRight(value));
        }

        /// <summary>Draws text in a cell as its alignment, wrapping and orientation say.</summary>
        internal void PaintText(Graphics g, Rectangle r, Appearance appearance, string text, bool alignsRight)
        {
            var flags = TextFormatFlags.EndEllipsis | TextFormatFlags.NoPrefix | TextFormatFlags.NoPadding | (Wraps ? TextFormatFlags.WordBreak : 0);
            r = new Rectangle(r.X + 1, r.Y, r.Width - 2, r.Height);
            switch (appearance.HorizontalAlignment)
            {
                case CellHorizontalAlignment.Center: flags |= TextFormatFlags.HorizontalCenter; break;
                case CellHorizontalAlignment.Right: flags |= TextFormatFlags.Right; break;
                case CellHorizontalAlignment.General: if (alignsRight) flags |= TextFormatFlags.Right; break;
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

        /// <summary>Writes the type's simple settings as XML elements.</summary>
        public virtual void Serialize(System.Xml.XmlWriter writer) => XmlState.Write(writer, this);

        /// <summary>Reads what Serialize wrote from the element the reader stands on; false where there is none.</summary>
        public virtual bool Deserialize(System.Xml.XmlReader reader) => XmlState.Read(reader, this);
    }

    /// <summary>
    /// Shows any value as its text, over its background picture where one is set. Its editor
    /// completes what is typed from AutoCompleteCustomSource and (with
    /// AutoFillAutoCompleteCustomSource) the texts of the other cells of its column.
    /// </summary>
    public class GeneralCellType : EditBaseCellType
    {
        public AutoCompleteStringCollection AutoCompleteCustomSource { get; set; } = new AutoCompleteStringCollection();
        public AutoCompleteMode AutoCompleteMode { get; set; }
        public AutoCompleteSource AutoCompleteSource { get; set; } = AutoCompleteSource.None;
        public bool AutoFillAutoCompleteCustomSource { get; set; }

        public override Control GetEditorControl(Appearance appearance, float zoomFactor)
        {
            var box = (TextBox)base.GetEditorControl(appearance, zoomFactor);
            var source = new AutoCompleteStringCollection();
            foreach (string item in AutoCompleteCustomSource ?? new AutoCompleteStringCollection()) source.Add(item);
            for (int r = 0; AutoFillAutoCompleteCustomSource && EditSheet != null && r < EditSheet.RowCount; r++)
            {
                var text = r == EditRow ? null : EditSheet.GetText(r, EditColumn);
                if (!string.IsNullOrEmpty(text) && !source.Contains(text)) source.Add(text);
            }
            box.AutoCompleteMode = AutoCompleteMode;
            box.AutoCompleteSource = AutoCompleteSource;
            box.AutoCompleteCustomSource = source;
            return box;
        }
        /// <summary>Whether typed text that reads as a date becomes one; the stand-in keeps the setting.</summary>
        public bool IsDateFormat { get; set; }

        /// <summary>Where set, numbers show as its "N" format writes them, with its signs and separators.</summary>
        public NumberFormatInfo NumberFormat { get; set; }

        /// <summary>Where set, dates are written and read with its texts.</summary>
        public DateTimeFormatInfo DateTimeFormat { get; set; }

        /// <summary>The .NET format numbers and dates are shown in, where set.</summary>
        public string FormatString { get; set; }

        /// <summary>Whether negative numbers show in red.</summary>
        public bool NegativeRed { get; set; }

        /// <summary>Whether the text last typed into a cell of the type is a formula (it begins with =).</summary>
        public bool IsFormulaValue => Editor?.Text.StartsWith("=") ?? false;

        /// <summary>Typed text that reads as a number becomes one, and with IsDateFormat a date; other text stays text.</summary>
        internal override object Parse(string text)
        {
            if (double.TryParse(text, NumberStyles.Float | NumberStyles.AllowThousands, CultureInfo.CurrentCulture, out var d)) return d;
            if (IsDateFormat && DateTime.TryParse(text, (IFormatProvider)DateTimeFormat ?? CultureInfo.CurrentCulture, DateTimeStyles.None, out var date)) return date;
            return base.Parse(text);
        }

        internal override string Format(object value)
        {
            bool number = value is IConvertible c && c.GetTypeCode() >= TypeCode.SByte && c.GetTypeCode() <= TypeCode.Decimal;
            if (FormatString != null && (number || value is DateTime))
                return ((IFormattable)value).ToString(FormatString, value is DateTime ? (IFormatProvider)DateTimeFormat ?? CultureInfo.CurrentCulture : (IFormatProvider)NumberFormat ?? CultureInfo.CurrentCulture);
            if (value is DateTime when && DateTimeFormat != null) return when.ToString("d", DateTimeFormat);
            return NumberFormat != null && number ? Convert.ToDouble(value, CultureInfo.InvariantCulture).ToString("N", NumberFormat) : base.Format(value);
        }

        public override void PaintCell(Graphics g, Rectangle r, Appearance appearance, object value, bool isSelected, bool isLocked, float zoomFactor)
        {
            bool negative = NegativeRed && value is IConvertible c && !(value is string) && !(value is bool) && !(value is DateTime) && !(value is DBNull) && Convert.ToDouble(value, CultureInfo.InvariantCulture) < 0;
            base.PaintCell(g, r, negative ? new Appearance { BackColor = appearance.BackColor, ForeColor = Color.Red, Font = appearance.Font, HorizontalAlignment = appearance.HorizontalAlignment, VerticalAlignment = appearance.VerticalAlignment } : appearance, value, isSelected, isLocked, zoomFactor);
        }

    }

    /// <summary>How a negative number shows its sign: the culture's way, a minus sign, or parentheses (with the sign inside them too).</summary>
    public enum NegativeFormat { UseRegional, NegativeSign, Parentheses, ParenthesesWithSign, ModifiedParens, Minus, SignBefore, SignAfter, SignBeforeWithSpace, SignAfterWithSpace }

    /// <summary>How a fraction's denominator is chosen: the nearest fraction up to 64ths in lowest terms, or always 64ths (or 32nds).</summary>
    public enum FractionDenominatorPrecision { UpToSixtyFourths, Even_64, ThirtyTwoths }

    /// <summary>
    /// Shows a number with a fixed count of decimals, grouped when ShowSeparator is set, with its
    /// own separators where they are set; a fraction shows its leading zero unless LeadingZero is
    /// No. In FractionMode it shows as a whole number and a fraction. A negative number shows as
    /// NegativeFormat says, in red with NegativeRed; text too wide for the cell shows as a row of
    /// OverflowCharacter where one is set.
    /// </summary>
    public class NumberCellType : EditBaseCellType
    {
        public int DecimalPlaces { get; set; } = 2;
        public bool ShowSeparator { get; set; }
        public LeadingZero LeadingZero { get; set; }
        public bool SpinButton { get; set; }

        /// <summary>Whether a calculator drops down from the cell; the stand-in keeps the setting.</summary>
        public bool DropDownButton { get; set; }

        /// <summary>Whether the count of decimals is fixed; the stand-in always shows DecimalPlaces of them.</summary>
        public bool FixedPoint { get; set; } = true;
        public bool NegativeRed { get; set; }
        public NegativeFormat NegativeFormat { get; set; }

        /// <summary>The decimal and group separators shown; null shows the culture's.</summary>
        public string DecimalSeparator { get; set; }
        public string Separator { get; set; }
        public char OverflowCharacter { get; set; }
        public bool FractionMode { get; set; }
        public bool FractionConvertWholeNumbers { get; set; }
        public FractionDenominatorPrecision FractionDenominatorPrecision { get; set; }

        /// <summary>The range a typed value must lie in.</summary>
        public double MinimumValue { get; set; } = double.MinValue;
        public double MaximumValue { get; set; } = double.MaxValue;

        /// <summary>What a click on the spin button adds or takes away (the decimal step where no whole step is set); with SpinWrap, going past one end of the range comes round to the other.</summary>
        public double SpinDecimalIncrement { get; set; } = 0.1;
        public double SpinIntegerIncrement { get; set; } = 1;
        public bool SpinWrap { get; set; }

        /// <summary>What one step of the spin increments is worth in the value (a percent cell's value is a fraction).</summary>
        internal virtual double SpinUnit => 1;

        internal override bool Spins => SpinButton;

        /// <summary>The value one spin step away.</summary>
        internal override object Spin(object value, int direction)
        {
            double d = value == null || value is DBNull ? 0 : Convert.ToDouble(value, CultureInfo.CurrentCulture);
            d += direction * (SpinIntegerIncrement != 0 ? SpinIntegerIncrement : SpinDecimalIncrement) * SpinUnit;
            if (d > MaximumValue) d = SpinWrap && MinimumValue > double.MinValue ? MinimumValue : MaximumValue;
            if (d < MinimumValue) d = SpinWrap && MaximumValue < double.MaxValue ? MaximumValue : MinimumValue;
            return d;
        }

        /// <summary>The number typed, checked against the range.</summary>
        internal object Check(object value)
        {
            if (value is double d && (d < MinimumValue || d > MaximumValue)) throw new FormatException();
            return value;
        }

        internal override void PaintButtons(Graphics g, Rectangle r) => PaintSpin(g, r);

        /// <summary>A number as the culture writes it, with or without its group, currency and percent signs.</summary>
        internal override object Parse(string text) =>
            Check(text.Trim().Length == 0 ? null : (object)double.Parse(text.Replace(CultureInfo.CurrentCulture.NumberFormat.PercentSymbol, ""), NumberStyles.Any, Numbers));

        internal override string EditText(object value) =>
            value is IConvertible c && c.GetTypeCode() >= TypeCode.SByte && c.GetTypeCode() <= TypeCode.Decimal
                ? Convert.ToDouble(value, CultureInfo.CurrentCulture).ToString(Numbers) : base.EditText(value);

        internal override bool AlignsRight(object value) => true;
        public override bool CanOverflow() => false;

        /// <summary>The culture's number format with the cell type's own separators (which typed text with a currency sign uses too).</summary>
        internal NumberFormatInfo Numbers
        {
            get
            {
                var numbers = (NumberFormatInfo)CultureInfo.CurrentCulture.NumberFormat.Clone();
                if (DecimalSeparator != null) numbers.NumberDecimalSeparator = numbers.CurrencyDecimalSeparator = DecimalSeparator;
                if (Separator != null) numbers.NumberGroupSeparator = numbers.CurrencyGroupSeparator = Separator;
                return numbers;
            }
        }

        /// <summary>The number without its sign, as the cell shows it.</summary>
        internal virtual string Digits(double d) => PlainDigits(d);

        /// <summary>The number alone, without sign or symbols.</summary>
        internal string PlainDigits(double d)
        {
            if (FractionMode) return Fraction(Math.Abs(d));
            var text = Math.Abs(d).ToString((ShowSeparator ? "N" : "F") + DecimalPlaces, Numbers);
            if (LeadingZero == LeadingZero.No && Math.Abs(d) < 1 && d != 0) text = text.Substring(1);
            return text;
        }

        /// <summary>25.75 as "25 3/4" (or "103/4" with FractionConvertWholeNumbers, "25 48/64" with Even_64).</summary>
        private string Fraction(double d)
        {
            int whole = (int)Math.Floor(d), denominator = FractionDenominatorPrecision == FractionDenominatorPrecision.ThirtyTwoths ? 32 : 64;
            int numerator = (int)Math.Round((d - whole) * denominator);
            if (FractionDenominatorPrecision == FractionDenominatorPrecision.UpToSixtyFourths)
                while (denominator > 1 && numerator % 2 == 0) { numerator /= 2; denominator /= 2; }
            if (numerator == 0) return whole.ToString(CultureInfo.CurrentCulture);
            if (FractionConvertWholeNumbers) return (whole * denominator + numerator) + "/" + denominator;
            return (whole > 0 ? whole + " " : "") + numerator + "/" + denominator;
        }

        internal virtual string Negative(string digits)
        {
            switch (NegativeFormat)
            {
                case NegativeFormat.Parentheses:
                case NegativeFormat.ModifiedParens: return "(" + digits + ")";
                case NegativeFormat.ParenthesesWithSign: return "(-" + digits + ")";
                case NegativeFormat.SignAfter: return digits + "-";
                case NegativeFormat.SignAfterWithSpace: return digits + " -";
                case NegativeFormat.SignBeforeWithSpace: return "- " + digits;
                default: return "-" + digits;
            }
        }

        internal override string Format(object value)
        {
            if (value == null || value is DBNull) return null;
            if (value is string s && !double.TryParse(s, out _)) return s;
            double d = Convert.ToDouble(value, CultureInfo.CurrentCulture);
            var digits = Digits(d);
            return d < 0 && digits.Trim('0', '.', ',', ' ', '/').Length > 0 ? Negative(digits) : digits;
        }

        public override void PaintCell(Graphics g, Rectangle r, Appearance appearance, object value, bool isSelected, bool isLocked, float zoomFactor)
        {
            var look = appearance;
            if (NegativeRed && value != null && !(value is DBNull) && double.TryParse(Convert.ToString(value, CultureInfo.CurrentCulture), NumberStyles.Any, CultureInfo.CurrentCulture, out var d) && d < 0)
                look = new Appearance { BackColor = appearance.BackColor, ForeColor = Color.Red, Font = appearance.Font, HorizontalAlignment = appearance.HorizontalAlignment, VerticalAlignment = appearance.VerticalAlignment };
            var text = Format(value);
            var font = appearance.Font ?? Control.DefaultFont;
            if (OverflowCharacter != '\0' && text != null && TextRenderer.MeasureText(text, font).Width > r.Width - 2)
            {
                int count = Math.Max(0, (r.Width - 2) / Math.Max(1, TextRenderer.MeasureText(OverflowCharacter.ToString(), font, Size.Empty, TextFormatFlags.NoPadding).Width));
                value = new string(OverflowCharacter, count);
            }
            base.PaintCell(g, r, look, value, isSelected, isLocked, zoomFactor);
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

    /// <summary>Where a positive amount's currency symbol goes: before the number, or after it (the "Back" formats).</summary>
    public enum CurrencyPositiveFormat { UseRegional, CurrencySymbolBefore, CurrencySymbolAfter, CurrencySymbolBeforeWithSpace, CurrencySymbolAfterWithSpace, DollarBack = CurrencySymbolAfter, PortugalBack = CurrencySymbolAfterWithSpace, SymBeforeNumAfter = CurrencySymbolBefore, NumBeforeSym = CurrencySymbolAfter }

    /// <summary>
    /// A number shown as money: with the currency symbol (CurrencySymbol, or the culture's) when
    /// ShowCurrencySymbol is set, after the number for a "Back" PositiveFormat. A negative amount
    /// is in parentheses for the NegativeFormats that name them, else signed, and in red for those
    /// that name red.
    /// </summary>
    public class CurrencyCellType : NumberCellType
    {
        public bool ShowCurrencySymbol { get; set; } = true;
        public new CurrencyNegativeFormat NegativeFormat { get; set; }
        public CurrencyPositiveFormat PositiveFormat { get; set; }

        /// <summary>The symbol shown; null shows the culture's.</summary>
        public string CurrencySymbol { get; set; }

        private string Symbol => ShowCurrencySymbol ? CurrencySymbol ?? CultureInfo.CurrentCulture.NumberFormat.CurrencySymbol : "";

        internal override string Digits(double d)
        {
            var digits = base.Digits(d);
            switch (PositiveFormat)
            {
                case CurrencyPositiveFormat.CurrencySymbolAfter: return digits + Symbol;
                case CurrencyPositiveFormat.CurrencySymbolAfterWithSpace: return digits + " " + Symbol;
                case CurrencyPositiveFormat.CurrencySymbolBeforeWithSpace: return Symbol + " " + digits;
                default: return Symbol + digits;
            }
        }

        internal override string Negative(string digits) =>
            NegativeFormat.ToString().Contains("Paren") ? "(" + digits + ")" : "-" + digits;

        /// <summary>Where each named negative format puts the amount ({0}) and the symbol ({1}).</summary>
        private static readonly System.Collections.Generic.Dictionary<CurrencyNegativeFormat, string> negatives = new System.Collections.Generic.Dictionary<CurrencyNegativeFormat, string>
        {
            { CurrencyNegativeFormat.ParenthesesSymbolBefore, "({1}{0})" }, { CurrencyNegativeFormat.SignSymbolBefore, "-{1}{0}" },
            { CurrencyNegativeFormat.SymbolSignBefore, "{1}-{0}" }, { CurrencyNegativeFormat.SymbolBeforeSignAfter, "{1}{0}-" },
            { CurrencyNegativeFormat.ParenthesesSymbolAfter, "({0}{1})" }, { CurrencyNegativeFormat.SignSymbolAfter, "{0}-{1}" },
            { CurrencyNegativeFormat.SymbolSignAfter, "{0}{1}-" }, { CurrencyNegativeFormat.SignBeforeSymbolAfter, "-{0}{1}" },
            { CurrencyNegativeFormat.SignBeforeSpaceSymbolAfter, "-{0} {1}" }, { CurrencyNegativeFormat.SignSymbolSpaceBefore, "-{1} {0}" },
            { CurrencyNegativeFormat.SymbolSpaceSignBefore, "{1} -{0}" }, { CurrencyNegativeFormat.SymbolSpaceBeforeSignAfter, "{1} {0}-" },
            { CurrencyNegativeFormat.SpaceSymbolSignAfter, "{0} {1}-" }, { CurrencyNegativeFormat.SignSpaceSymbolAfter, "{0}- {1}" },
            { CurrencyNegativeFormat.ParenthesesSymbolSpaceBefore, "({1} {0})" }, { CurrencyNegativeFormat.ParenthesesSpaceSymbolAfter, "({0} {1})" },
        };

        /// <summary>A negative amount as its named format lays out the sign, the amount and the symbol.</summary>
        internal override string Format(object value)
        {
            if (negatives.TryGetValue(NegativeFormat, out var pattern) && !(value is string) && value is IConvertible && !(value is DBNull))
            {
                double d = Convert.ToDouble(value, CultureInfo.CurrentCulture);
                if (d < 0) return string.Format(pattern, PlainDigits(d), Symbol);
            }
            return base.Format(value);
        }

        public override void PaintCell(Graphics g, Rectangle r, Appearance appearance, object value, bool isSelected, bool isLocked, float zoomFactor)
        {
            bool red = NegativeRed;
            if (NegativeFormat.ToString().EndsWith("RedNegative")) NegativeRed = true;
            base.PaintCell(g, r, appearance, value, isSelected, isLocked, zoomFactor);
            NegativeRed = red;
        }
    }
}

namespace FarPoint.Win.Spread.CellType
{
    public enum LeadingZero { UseRegional, No, Yes }

    /// <summary>What a list cell keeps as its value: the item's text, its index, or its ItemData.</summary>
    public enum EditorValue { String, Index, ItemData, Text = String }

    /// <summary>Which characters may be typed into a text cell: Ascii, Alpha, AlphaNumeric and Numeric refuse the others.</summary>
    public enum CharacterSet { AlphaNumericExtended, Windows, Ascii, Alpha, AlphaNumeric, Numeric }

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

    /// <summary>A cell type edited as text, or through its sub-editor where one is set, drawn over its background picture.</summary>
    public class EditBaseCellType : BaseCellType
    {
        public EditBaseCellType() { }

        /// <summary>A cell type with the settings of another.</summary>
        public EditBaseCellType(EditBaseCellType source)
        {
            SubEditor = source.SubEditor;
            BackgroundImage = source.BackgroundImage;
            acceptsArrowKeys = source.acceptsArrowKeys;
            StringTrim = source.StringTrim;
            TextOrientation = source.TextOrientation;
            WordWrap = source.WordWrap;
        }

        public ISubEditor SubEditor { get; set; }
        public FarPoint.Win.Picture BackgroundImage { get; set; }

        /// <summary>Whether the type has a spin button (number and date cells with SpinButton), and the value one of its steps gives.</summary>
        internal virtual bool Spins => false;
        internal virtual object Spin(object value, int direction) => value;

        /// <summary>Where the spin button of a cell is, the step a click there takes: +1 up, -1 down, 0 elsewhere.</summary>
        internal int SpinAt(Rectangle r, Point at) =>
            !Spins || r.Width < 24 || at.X < r.Right - 12 ? 0 : at.Y < r.Y + r.Height / 2 ? 1 : -1;

        /// <summary>With a spin button, a small up/down button at the right of the active cell.</summary>
        internal void PaintSpin(Graphics g, Rectangle r)
        {
            if (!Spins || r.Width < 24) return;
            ControlPaint.DrawScrollButton(g, r.Right - 12, r.Y, 12, r.Height / 2, ScrollButton.Up, ButtonState.Flat);
            ControlPaint.DrawScrollButton(g, r.Right - 12, r.Y + r.Height / 2, 12, r.Height - r.Height / 2, ScrollButton.Down, ButtonState.Flat);
        }

        /// <summary>Which arrow keys the editor keeps for itself; once set, the others end the edit and move the active cell.</summary>
        public FarPoint.Win.SuperEdit.AcceptsArrowKeys AcceptsArrowKeys
        {
            get => acceptsArrowKeys ?? FarPoint.Win.SuperEdit.AcceptsArrowKeys.None;
            set => acceptsArrowKeys = value;
        }
        private FarPoint.Win.SuperEdit.AcceptsArrowKeys? acceptsArrowKeys;

        /// <summary>Whether the editor keeps a key (every key but an arrow that AcceptsArrowKeys leaves to the grid; where it is not set, Up and Down, unless the editor has lines).</summary>
        internal bool Keeps(Keys key)
        {
            bool across = key == Keys.Left || key == Keys.Right;
            if (!(across || key == Keys.Up || key == Keys.Down)) return true;
            if (acceptsArrowKeys == null) return across || Editor != null && Editor.Multiline;
            switch (acceptsArrowKeys.Value)
            {
                case FarPoint.Win.SuperEdit.AcceptsArrowKeys.None: return false;
                case FarPoint.Win.SuperEdit.AcceptsArrowKeys.LeftRight: return across;
                case FarPoint.Win.SuperEdit.AcceptsArrowKeys.UpDown: return !across;
                default: return true;
            }
        }

        /// <summary>How text too long for the cell is cut; the stand-in always ends it with an ellipsis.</summary>
        public StringTrimming StringTrim { get; set; } = StringTrimming.EllipsisCharacter;
        public FarPoint.Win.TextOrientation TextOrientation { get; set; }
        public bool WordWrap { get; set; }
        internal override FarPoint.Win.TextOrientation TextRunning => TextOrientation;
        internal override bool Wraps => WordWrap;

        public override void PaintCell(Graphics g, Rectangle r, Appearance appearance, object value, bool isSelected, bool isLocked, float zoomFactor)
        {
            if (BackgroundImage == null)
            {
                base.PaintCell(g, r, appearance, value, isSelected, isLocked, zoomFactor);
                return;
            }
            using (var back = new SolidBrush(appearance.BackColor)) g.FillRectangle(back, r);
            BackgroundImage.Paint(g, r);
            var text = Format(value);
            if (!string.IsNullOrEmpty(text)) PaintText(g, r, appearance, text, AlignsRight(value));
        }

        /// <summary>
        /// With a sub-editor, typed text goes through it: its SetValue gets the value the cell's type
        /// reads from the text (the text where it reads none), its GetValue gives the value (text it
        /// gives is read by the cell's type).
        /// </summary>
        public override object GetEditorValue()
        {
            if (SubEditor == null) return base.GetEditorValue();
            object typed;
            try { typed = Parse(Editor.Text); }
            catch (Exception e) when (e is FormatException || e is OverflowException) { typed = Editor.Text; }
            SubEditor.SetValue(typed);
            var value = SubEditor.GetValue();
            return value is string text ? Parse(text) : value;
        }
    }

    /// <summary>
    /// Plain text, running as TextOrientation says, wrapped with WordWrap. Its editor takes the
    /// casing, password character, length and auto-completion set on it; a password cell shows
    /// its password character in place of each letter.
    /// </summary>
    public class TextCellType : EditBaseCellType
    {
        public int TextRotationAngle { get; set; }
        public bool Multiline { get; set; }
        public ScrollBars ScrollBars { get; set; }
        public int MaxLength { get; set; } = 255;
        public char PasswordChar { get; set; }
        public CharacterCasing CharacterCasing { get; set; }
        public CharacterSet CharacterSet { get; set; }

        /// <summary>Whether the editor refuses typing (its text can still be selected and copied).</summary>
        public bool ReadOnly { get; set; }

        /// <summary>Whether the cell is never edited: it only shows its text.</summary>
        public bool Static { get; set; }

        /// <summary>How an ampersand in the text shows; the stand-in draws it as written.</summary>
        public System.Drawing.Text.HotkeyPrefix HotkeyPrefix { get; set; }
        public AutoCompleteStringCollection AutoCompleteCustomSource { get; } = new AutoCompleteStringCollection();
        public AutoCompleteMode AutoCompleteMode { get; set; }
        public AutoCompleteSource AutoCompleteSource { get; set; } = AutoCompleteSource.None;

        internal override float RotationAngle => TextRotationAngle;
        internal override bool Typed => !Static;

        internal override string Format(object value)
        {
            var text = base.Format(value);
            return PasswordChar != '\0' && text != null ? new string(PasswordChar, text.Length) : text;
        }

        internal override string EditText(object value) => base.Format(value);

        internal override object Parse(string text) =>
            base.Parse(CharacterCasing == CharacterCasing.Upper ? text.ToUpper() : CharacterCasing == CharacterCasing.Lower ? text.ToLower() : text);

        public override Control GetEditorControl(Appearance appearance, float zoomFactor)
        {
            var box = (TextBox)base.GetEditorControl(appearance, zoomFactor);
            box.CharacterCasing = CharacterCasing;
            box.PasswordChar = PasswordChar;
            box.MaxLength = MaxLength;
            box.Multiline = Multiline;
            box.WordWrap = WordWrap;
            box.ScrollBars = ScrollBars;
            box.AutoCompleteMode = AutoCompleteMode;
            box.AutoCompleteSource = AutoCompleteSource;
            box.AutoCompleteCustomSource = AutoCompleteCustomSource;
            box.ReadOnly = ReadOnly;
            box.KeyPress -= FilterCharacters;
            box.KeyPress += FilterCharacters;
            return box;
        }

        /// <summary>Refuses a typed character that the CharacterSet does not hold.</summary>
        private void FilterCharacters(object sender, KeyPressEventArgs e)
        {
            char c = e.KeyChar;
            if (char.IsControl(c)) return;
            switch (CharacterSet)
            {
                case CharacterSet.Ascii: e.Handled = c > 127; break;
                case CharacterSet.Alpha: e.Handled = !char.IsLetter(c); break;
                case CharacterSet.AlphaNumeric: e.Handled = !char.IsLetterOrDigit(c); break;
                case CharacterSet.Numeric: e.Handled = !char.IsDigit(c); break;
            }
        }
    }

    /// <summary>
    /// A list of items to pick from; the value is the item, its index or its ItemData, as
    /// EditorValue says. The list that drops down shows the ImageList's pictures beside the items;
    /// a ListControl set on it lends the list its items, colours and item height.
    /// </summary>
    public class ComboBoxCellType : EditBaseCellType
    {
        public string[] Items { get; set; } = new string[0];
        public string[] ItemData { get; set; }
        public EditorValue EditorValue { get; set; }
        public ButtonAlign ButtonAlign { get; set; }

        /// <summary>How typing finds an item in the open list: MultipleCharacter gathers the typed characters.</summary>
        public AutoSearch AutoSearch { get; set; }
        public Control ListControl { get; set; }
        public ImageList ImageList { get; set; }

        /// <summary>Whether text may be typed into the cell besides picking from the list; the stand-in always picks from the list.</summary>
        public bool Editable { get; set; }

        /// <summary>How wide the list that drops is and how many items it shows at once; the edge it lines up with and how far it stands in are kept.</summary>
        public FarPoint.Win.ListAlignment ListAlignment { get; set; }
        public int ListOffset { get; set; }
        public int ListWidth { get; set; }
        public int MaxDrop { get; set; } = 8;

        /// <summary>Empties the list.</summary>
        public void Clear() => Items = new string[0];

        /// <summary>Takes the item at an index out of the list.</summary>
        public void RemoveItem(int index)
        {
            var items = new System.Collections.Generic.List<string>(Items);
            if (index >= 0 && index < items.Count) items.RemoveAt(index);
            Items = items.ToArray();
        }

        /// <summary>The list open on a cell of this type, whose choice GetEditorValue gives.</summary>
        internal FpCombo Open;

        /// <summary>The items the list shows: the ListControl's where it is a list box.</summary>
        internal string[] ListItems
        {
            get
            {
                if (!(ListControl is ListBox list)) return Items;
                var items = new string[list.Items.Count];
                for (int i = 0; i < items.Length; i++) items[i] = list.Items[i].ToString();
                return items;
            }
        }

        internal int IndexOf(object value)
        {
            if (value == null || value is DBNull) return -1;
            if (EditorValue == EditorValue.Index) return Convert.ToInt32(value, CultureInfo.InvariantCulture);
            if (EditorValue == EditorValue.ItemData && ItemData != null) return Array.IndexOf(ItemData, value.ToString());
            return Array.IndexOf(ListItems, value.ToString());
        }

        internal object ValueOf(int index) =>
            index < 0 ? null : EditorValue == EditorValue.Index ? (object)index
            : EditorValue == EditorValue.ItemData && ItemData != null && index < ItemData.Length ? ItemData[index] : ListItems[index];

        /// <summary>While the list is open, the value of the item picked in it.</summary>
        public override object GetEditorValue() => Open != null ? ValueOf(Open.SelectedIndex) : base.GetEditorValue();

        internal override string Format(object value)
        {
            int i = IndexOf(value);
            var items = ListItems;
            return i >= 0 && i < items.Length ? items[i] : EditorValue == EditorValue.Index ? null : base.Format(value);
        }

        internal override bool AlignsRight(object value) => false;
        internal override bool Typed => false;

        public override void PaintCell(Graphics g, Rectangle r, Appearance appearance, object value, bool isSelected, bool isLocked, float zoomFactor)
        {
            int width = SystemInformation.VerticalScrollBarWidth;
            bool left = ButtonAlign == ButtonAlign.Left;
            var button = new Rectangle(left ? r.X : r.Right - width, r.Y, width, r.Height);
            base.PaintCell(g, new Rectangle(left ? r.X + width : r.X, r.Y, r.Width - width, r.Height), appearance, value, isSelected, isLocked, zoomFactor);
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
