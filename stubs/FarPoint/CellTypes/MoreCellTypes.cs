// Part of the stand-in for the grid control library (shared/STANDIN.md): more cell types, each with a
// plain look and format: check box, date, percent, mask, hyperlink, option buttons.
using System;
using System.ComponentModel;
using System.Drawing;
using System.Globalization;
using System.Linq;
using System.Windows.Forms;

namespace FarPoint.Win
{
    public enum RadioOrientation { Horizontal, Vertical }
}

namespace FarPoint.Win.Spread.CellType
{
    public enum DateTimeFormat { ShortDate, LongDate, ShortTime, LongTime, ShortDateWithTime, UserDefined, ShortDateTime, LongDateTime, TimeOnly, UserDefinedLongDateTime, LongDateWithTime, ShortDateLongTimeWithAMPM }

    /// <summary>
    /// A check box, ticked when the value is true (or 1), with its caption beside it where
    /// TextAlign puts it (TextTrue or TextFalse instead where set). A three-state box shows 2 as
    /// grayed. A picture set for a state is drawn in place of the box. A click moves it on to its
    /// next state.
    /// </summary>
    public class CheckBoxCellType : BaseCellType
    {
        public string Caption { get; set; }
        public string TextTrue { get; set; }
        public string TextFalse { get; set; }
        public bool ThreeState { get; set; }
        public ButtonTextAlign TextAlign { get; set; }
        public PictureSet<CheckBoxPictureIndex> Picture { get; } = new PictureSet<CheckBoxPictureIndex>();

        /// <summary>The caption of a grayed three-state box, where set.</summary>
        public string TextIndeterminate { get; set; }

        /// <summary>A picture drawn over the cell's back colour, under the box.</summary>
        public Picture BackgroundImage { get; set; }

        internal override bool Typed => false;
        public override bool CanOverflow() => false;

        /// <summary>The value after a click: unchecked, checked, then (three-state) grayed.</summary>
        internal object NextValue(object value)
        {
            if (!ThreeState) return !IsChecked(value);
            return IsGrayed(value) ? 0 : IsChecked(value) ? 2 : (object)1;
        }

        private static bool IsGrayed(object value) => Convert.ToString(value) == "2";

        public override void PaintCell(Graphics g, Rectangle r, Appearance appearance, object value, bool isSelected, bool isLocked, float zoomFactor)
        {
            using (var back = new SolidBrush(appearance.BackColor)) g.FillRectangle(back, r);
            BackgroundImage?.Paint(g, r);
            bool on = IsChecked(value), grayed = ThreeState && IsGrayed(value);
            var caption = (grayed ? TextIndeterminate : null) ?? (on ? TextTrue : TextFalse) ?? Caption;
            var picture = grayed ? Picture[CheckBoxPictureIndex.AllGrayed] ?? Picture[CheckBoxPictureIndex.IndeterminateNormal]
                : on ? Picture[CheckBoxPictureIndex.AllChecked] ?? Picture[CheckBoxPictureIndex.TrueNormal] : Picture[CheckBoxPictureIndex.AllUnchecked] ?? Picture[CheckBoxPictureIndex.FalseNormal];
            var size = picture?.Size ?? new Size(13, 13);
            var parts = ButtonLayout.Place(r, size, caption, appearance, TextAlign);
            if (picture != null) g.DrawImage(picture, parts.Item1);
            else ControlPaint.DrawCheckBox(g, parts.Item1, grayed ? ButtonState.Checked | ButtonState.Inactive | ButtonState.Flat : on ? ButtonState.Checked | ButtonState.Flat : ButtonState.Flat);
            if (!string.IsNullOrEmpty(caption))
                TextRenderer.DrawText(g, caption, appearance.Font ?? Control.DefaultFont, parts.Item2, appearance.ForeColor, parts.Item3 | TextFormatFlags.EndEllipsis | TextFormatFlags.NoPrefix);
        }

        public override Size GetPreferredSize(Graphics g, Size size, Appearance appearance, object value, float zoomFactor)
        {
            var text = TextRenderer.MeasureText(Caption ?? TextTrue ?? "", appearance?.Font ?? Control.DefaultFont);
            return TextAlign == ButtonTextAlign.TextTopPictBottom || TextAlign == ButtonTextAlign.TextBottomPictTop
                ? new Size(Math.Max(13, text.Width), 13 + text.Height) : new Size(17 + text.Width, Math.Max(13, text.Height));
        }

        internal static bool IsChecked(object value) => value is bool b ? b : value != null && !(value is DBNull) && Convert.ToString(value) == "1";

        private CheckBox box;

        /// <summary>A check box that edits the cell; its state is the value (three-state: 0, 1, 2).</summary>
        public override Control GetEditorControl(Appearance appearance, float zoomFactor)
        {
            // A click or Space clicks the cell, as the grid does for a click on the cell.
            if (box == null) box = new CheckBox { AutoCheck = false };
            box.ThreeState = ThreeState;
            if (appearance != null && appearance.BackColor.A == 255) box.BackColor = appearance.BackColor;
            return box;
        }

        public override void SetEditorValue(object value) =>
            box.CheckState = ThreeState && IsGrayed(value) ? CheckState.Indeterminate : IsChecked(value) ? CheckState.Checked : CheckState.Unchecked;

        public override object GetEditorValue() => ThreeState ? (object)(int)box.CheckState : box.Checked;
    }

    /// <summary>Pictures of a check box or option button, one for each state; a state with none shows the plain look.</summary>
    public class PictureSet<TState>
    {
        private readonly System.Collections.Generic.Dictionary<TState, Image> images = new System.Collections.Generic.Dictionary<TState, Image>();

        public Image this[TState state]
        {
            get => images.TryGetValue(state, out var image) ? image : null;
            set => images[state] = value;
        }

        /// <summary>The pictures of the chosen and not chosen states.</summary>
        public Image True { get; set; }
        public Image False { get; set; }
    }

    /// <summary>Where a button's picture (or box) and its text go in a cell, as ButtonTextAlign says.</summary>
    internal static class ButtonLayout
    {
        /// <summary>The picture's rectangle, the text's rectangle, and the flags that align the text there.</summary>
        public static Tuple<Rectangle, Rectangle, TextFormatFlags> Place(Rectangle r, Size picture, string text, Appearance appearance, ButtonTextAlign align)
        {
            var textSize = string.IsNullOrEmpty(text) ? Size.Empty : TextRenderer.MeasureText(text, appearance.Font ?? Control.DefaultFont);
            bool stacked = align == ButtonTextAlign.TextTopPictBottom || align == ButtonTextAlign.TextBottomPictTop;
            int width = stacked ? Math.Max(picture.Width, textSize.Width) : picture.Width + (textSize.Width > 0 ? 3 + textSize.Width : 0);
            int height = stacked ? picture.Height + textSize.Height : Math.Max(picture.Height, textSize.Height);
            int x = appearance.HorizontalAlignment == CellHorizontalAlignment.Center || textSize.Width == 0 ? r.X + (r.Width - width) / 2
                : appearance.HorizontalAlignment == CellHorizontalAlignment.Right ? r.Right - width - 2 : r.X + 2;
            int y = appearance.VerticalAlignment == CellVerticalAlignment.Top ? r.Y + 1 : appearance.VerticalAlignment == CellVerticalAlignment.Bottom ? r.Bottom - height - 1 : r.Y + (r.Height - height) / 2;
            switch (align)
            {
                case ButtonTextAlign.TextLeftPictRight:
                    return Tuple.Create(new Rectangle(x + width - picture.Width, r.Y + (r.Height - picture.Height) / 2, picture.Width, picture.Height),
                        new Rectangle(x, r.Y, width - picture.Width, r.Height), TextFormatFlags.VerticalCenter);
                case ButtonTextAlign.TextTopPictBottom:
                    return Tuple.Create(new Rectangle(x + (width - picture.Width) / 2, y + textSize.Height, picture.Width, picture.Height),
                        new Rectangle(x, y, width, textSize.Height), TextFormatFlags.HorizontalCenter);
                case ButtonTextAlign.TextBottomPictTop:
                    return Tuple.Create(new Rectangle(x + (width - picture.Width) / 2, y, picture.Width, picture.Height),
                        new Rectangle(x, y + picture.Height, width, textSize.Height), TextFormatFlags.HorizontalCenter);
                default:
                    return Tuple.Create(new Rectangle(x, r.Y + (r.Height - picture.Height) / 2, picture.Width, picture.Height),
                        new Rectangle(x + picture.Width + 3, r.Y, Math.Max(0, r.Right - x - picture.Width - 3), r.Height), TextFormatFlags.VerticalCenter);
            }
        }
    }

    /// <summary>
    /// A date (or time) in one of the culture's formats. With a sub-editor, a button at the right
    /// of the active cell opens it.
    /// </summary>
    public class DateTimeCellType : EditBaseCellType
    {
        public DateTimeFormat DateTimeFormat { get; set; } = DateTimeFormat.ShortDate;

        /// <summary>The .NET date format a UserDefined cell shows its value in.</summary>
        public string UserDefinedFormat { get; set; }

        /// <summary>What the editor's calendar, spin button and empty cells start from; the stand-in keeps these settings.</summary>
        public DateTime DateDefault { get; set; }
        public DateTime TimeDefault { get; set; }
        public Color CalendarSurroundingDaysColor { get; set; }
        public bool DropDownButton { get; set; }
        public bool SpinButton { get; set; }


        /// <summary>The texts the cell writes dates and times with; those not set are the culture's.</summary>
        public string AMString { get; set; }
        public string PMString { get; set; }
        public string DateSeparator { get; set; }
        public string TimeSeparator { get; set; }
        public string[] DayNames { get; set; }
        public string[] ShortDayNames { get; set; }
        public string[] MonthNames { get; set; }
        public string[] ShortMonthNames { get; set; }

        /// <summary>The range a typed date, and its time of day, must lie in.</summary>
        public DateTime MinimumDate { get; set; } = DateTime.MinValue;
        public DateTime MaximumDate { get; set; } = DateTime.MaxValue;
        public TimeSpan MinimumTime { get; set; } = TimeSpan.Zero;
        public TimeSpan MaximumTime { get; set; } = new TimeSpan(23, 59, 59);

        /// <summary>The texts of the drop-down calendar, which the cell's dates use too, and of its OK and Cancel buttons.</summary>
        public void SetCalendarText(string[] dayNames, string[] monthNames, string[] shortDayNames, string[] shortMonthNames, string okText, string cancelText)
        {
            DayNames = dayNames;
            MonthNames = monthNames;
            ShortDayNames = shortDayNames;
            ShortMonthNames = shortMonthNames;
            SetCalendarText(okText, cancelText);
        }

        public void SetCalendarText(string okText, string cancelText)
        {
            calendarOk = okText;
            calendarCancel = cancelText;
        }

        private string calendarOk, calendarCancel;

        /// <summary>A month view in the cell type's day and month names (Mono's paints in the current culture's).</summary>
        private sealed class NamedMonthCalendar : MonthCalendar
        {
            internal DateTimeCellType Type;

            protected override void OnPaint(PaintEventArgs e)
            {
                var culture = System.Threading.Thread.CurrentThread.CurrentCulture;
                var named = (CultureInfo)culture.Clone();
                if (Type != null) named.DateTimeFormat = Type.Texts;
                System.Threading.Thread.CurrentThread.CurrentCulture = named;
                try { base.OnPaint(e); }
                finally { System.Threading.Thread.CurrentThread.CurrentCulture = culture; }
            }
        }

        /// <summary>
        /// The drop-down calendar the cell opens when it has no sub-editor of its own, in the cell
        /// type's texts: the day picked (or chosen with OK) goes into the cell; Cancel closes it.
        /// </summary>
        internal sealed class Calendar : ISubEditor
        {
            private readonly NamedMonthCalendar calendar = new NamedMonthCalendar { MaxSelectionCount = 1 };
            private readonly Size size;
            private readonly Panel panel = new Panel();
            private DateTime picked;

            public Calendar(DateTimeCellType type)
            {
                calendar.Type = type;
                size = calendar.Size + new Size(0, 26);
                calendar.Dock = DockStyle.Fill;
                var ok = new Button { Text = type?.calendarOk ?? "OK", Dock = DockStyle.Right };
                var cancel = new Button { Text = type?.calendarCancel ?? "Cancel", Dock = DockStyle.Right };
                var buttons = new Panel { Height = 26, Dock = DockStyle.Bottom };
                buttons.Controls.AddRange(new Control[] { ok, cancel });
                panel.Controls.AddRange(new Control[] { calendar, buttons });
                calendar.DateSelected += (s, e) => Pick(e.Start, e);
                calendar.KeyDown += (s, e) =>
                {
                    if (e.KeyCode == Keys.Enter) Pick(calendar.SelectionStart, e);
                };
                ok.Click += (s, e) => Pick(calendar.SelectionStart, e);
                cancel.Click += (s, e) => CloseUp?.Invoke(this, e);
            }

            private void Pick(DateTime day, EventArgs e)
            {
                picked = day.Date + picked.TimeOfDay;
                ValueChanged?.Invoke(this, e);
                CloseUp?.Invoke(this, e);
            }

            public event EventHandler CloseUp, ValueChanged;
            public Point GetLocation(Rectangle rect) => Point.Empty;
            public Size GetPreferredSize() => size;
            public Control GetSubEditorControl() => panel;
            public object GetValue() => picked;

            public void SetValue(object value)
            {
                picked = value is DateTime d ? d : DateTime.Today;
                calendar.SetDate(picked);
            }
        }

        /// <summary>The culture's date texts with the cell type's own put in.</summary>
        internal DateTimeFormatInfo Texts
        {
            get
            {
                var texts = (DateTimeFormatInfo)CultureInfo.CurrentCulture.DateTimeFormat.Clone();
                if (AMString != null) texts.AMDesignator = AMString;
                if (PMString != null) texts.PMDesignator = PMString;
                if (DateSeparator != null) texts.DateSeparator = DateSeparator;
                if (TimeSeparator != null) texts.TimeSeparator = TimeSeparator;
                if (DayNames?.Length == 7) texts.DayNames = DayNames;
                if (ShortDayNames?.Length == 7) texts.AbbreviatedDayNames = ShortDayNames;
                if (MonthNames?.Length >= 12) texts.MonthNames = texts.MonthGenitiveNames = MonthNames.Length == 13 ? MonthNames : MonthNames.Concat(new[] { "" }).ToArray();
                if (ShortMonthNames?.Length >= 12) texts.AbbreviatedMonthNames = texts.AbbreviatedMonthGenitiveNames = ShortMonthNames.Length == 13 ? ShortMonthNames : ShortMonthNames.Concat(new[] { "" }).ToArray();
                return texts;
            }
        }

        /// <summary>Whether a value lies in the date and time range.</summary>
        public override bool IsValid(object value) =>
            !(value is DateTime d) || (d.Date >= MinimumDate.Date && d.Date <= MaximumDate.Date && d.TimeOfDay >= MinimumTime && d.TimeOfDay <= MaximumTime);

        private static Rectangle Button(Rectangle r) => new Rectangle(r.Right - SystemInformation.VerticalScrollBarWidth, r.Y, SystemInformation.VerticalScrollBarWidth, r.Height);

        public override object IsReservedLocation(Graphics g, int x, int y, Rectangle rc, Appearance appearance, object value, float zoomFactor) =>
            SubEditor != null && Button(rc).Contains(x, y) ? this : null;

        internal override void PaintButtons(Graphics g, Rectangle r)
        {
            if (SubEditor != null) ControlPaint.DrawComboButton(g, Button(r), ButtonState.Normal);
            else PaintSpin(g, r);
        }

        /// <summary>With SpinButton, a step of the spin button is a day (from today where the cell holds no date).</summary>
        internal override bool Spins => SpinButton;
        internal override object Spin(object value, int direction) => (value is DateTime d ? d : DateTime.Today).AddDays(direction);

        internal override bool AlignsRight(object value) => false;
        /// <summary>A date as the cell's texts write it (or, UserDefined, as its own format does); one outside the range is refused.</summary>
        internal override object Parse(string text)
        {
            if (text.Trim().Length == 0) return null;
            if (!(DateTimeFormat == DateTimeFormat.UserDefined && UserDefinedFormat != null && DateTime.TryParseExact(text.Trim(), UserDefinedFormat, Texts, DateTimeStyles.None, out var d)))
                d = DateTime.Parse(text, Texts);
            if (!IsValid(d)) throw new FormatException();
            return d;
        }

        internal override string Format(object value)
        {
            if (value is string s && DateTime.TryParse(s, CultureInfo.CurrentCulture, DateTimeStyles.None, out var parsed)) value = parsed;
            // A time of day is today at that time.
            if (value is TimeSpan time) value = DateTime.Today + time;
            if (!(value is DateTime d)) return base.Format(value);
            var texts = Texts;
            switch (DateTimeFormat)
            {
                case DateTimeFormat.LongDate: return d.ToString("D", texts);
                case DateTimeFormat.ShortTime: return d.ToString("t", texts);
                case DateTimeFormat.LongTime: return d.ToString("T", texts);
                case DateTimeFormat.ShortDateWithTime:
                case DateTimeFormat.ShortDateTime: return d.ToString("g", texts);
                case DateTimeFormat.ShortDateLongTimeWithAMPM: return d.ToString(texts.ShortDatePattern + " hh" + texts.TimeSeparator + "mm" + texts.TimeSeparator + "ss tt", texts);
                case DateTimeFormat.LongDateWithTime: return d.ToString("D", texts) + " " + d.ToString("T", texts);
                case DateTimeFormat.LongDateTime:
                case DateTimeFormat.UserDefinedLongDateTime: return d.ToString("F", texts);
                case DateTimeFormat.TimeOnly: return d.ToString("T", texts);
                case DateTimeFormat.UserDefined: return d.ToString(UserDefinedFormat ?? "G", texts);
                default: return d.ToString("d", texts);
            }
        }
    }

    /// <summary>How a negative percentage shows: with a minus sign before it, or (NumberAndSignAfter) after it.</summary>
    public enum PercentNegativeFormat { UseRegional, PositiveSign, ModifiedParens, NumberAndSignAfter }

    /// <summary>Where a percentage's sign stands: after the number, after it past a space, or before it.</summary>
    public enum PercentPositiveFormat { UseRegional, PercentSignAfter, PercentSignAfterWithSpace, PercentSignBefore, SignAndNumberAfter = PercentSignAfter }

    /// <summary>A fraction shown as a percentage: 0.25 shows as 25%, and typed 25 (or 25%) is 0.25.</summary>
    public class PercentCellType : NumberCellType
    {
        public new PercentNegativeFormat NegativeFormat { get; set; }
        public PercentPositiveFormat PositiveFormat { get; set; }

        /// <summary>The sign shown; null shows the culture's.</summary>
        public string PercentSign { get; set; }

        internal override double SpinUnit => 0.01;

        internal override string Format(object value)
        {
            if (value is string s && !double.TryParse(s, NumberStyles.Any, CultureInfo.CurrentCulture, out _)) return s;
            if (value == null || value is DBNull) return null;
            double d = Convert.ToDouble(value, CultureInfo.CurrentCulture) * 100;
            var digits = Digits(d);
            var sign = PercentSign ?? CultureInfo.CurrentCulture.NumberFormat.PercentSymbol;
            var text = PositiveFormat == PercentPositiveFormat.PercentSignBefore ? sign + digits
                : PositiveFormat == PercentPositiveFormat.PercentSignAfterWithSpace ? digits + " " + sign : digits + sign;
            return d >= 0 || digits.Trim('0', '.', ',', ' ').Length == 0 ? text : NegativeFormat == PercentNegativeFormat.NumberAndSignAfter ? text + "-" : "-" + text;
        }

        internal override object Parse(string text)
        {
            if (PercentSign != null) text = text.Replace(PercentSign, "");
            var number = text.Trim().Length == 0 ? null : (object)(double.Parse(text.Replace(CultureInfo.CurrentCulture.NumberFormat.PercentSymbol, ""), NumberStyles.Any, Numbers) / 100);
            return Check(number);
        }

        internal override string EditText(object value) =>
            value is IConvertible c && c.GetTypeCode() >= TypeCode.SByte && c.GetTypeCode() <= TypeCode.Decimal ? base.EditText(Convert.ToDouble(value) * 100) : base.EditText(value);
    }

    /// <summary>
    /// Text laid into a mask: # stands for a digit, MaskChar shows where one is missing. With
    /// CustomMaskCharacters, each digit n of the mask stands for one of the characters of the nth
    /// string instead, and the text is typed into a plain text box and checked when it is stored.
    /// </summary>
    public class MaskCellType : EditBaseCellType
    {
        public string Mask { get; set; } = "";
        public char MaskChar { get; set; } = '_';
        public string[] CustomMaskCharacters { get; set; }

        private bool Custom => CustomMaskCharacters != null;

        internal override object Parse(string text)
        {
            if (Custom && text.Length > 0)
                for (int i = 0; i < Mask.Length; i++)
                {
                    int set = Mask[i] - '0';
                    if (set < 0 || set >= CustomMaskCharacters.Length) continue;
                    if (i >= text.Length || CustomMaskCharacters[set].IndexOf(text[i]) < 0) throw new FormatException();
                }
            return base.Parse(text);
        }

        internal override bool AlignsRight(object value) => false;

        /// <summary>The editor is a masked text box; the value is what was typed into the mask's places.</summary>
        internal override TextBoxBase NewEditor() => Custom ? base.NewEditor() : new MaskedTextBox { BorderStyle = BorderStyle.None, TextMaskFormat = MaskFormat.ExcludePromptAndLiterals };

        public override Control GetEditorControl(Appearance appearance, float zoomFactor)
        {
            if (Custom) return base.GetEditorControl(appearance, zoomFactor);
            var box = (MaskedTextBox)base.GetEditorControl(appearance, zoomFactor);
            box.Mask = Mask;
            box.PromptChar = MaskChar;
            return box;
        }

        internal override string EditText(object value) => base.Format(value);

        internal override string Format(object value)
        {
            var text = base.Format(value);
            if (string.IsNullOrEmpty(text) || string.IsNullOrEmpty(Mask) || Custom) return text;
            var provider = new MaskedTextProvider(Mask) { PromptChar = MaskChar };
            provider.Set(text);
            return provider.ToDisplayString();
        }
    }

    /// <summary>
    /// A link: its Text (or the value) over its background picture, blue and underlined where a
    /// link lies: over LinkAreas (each going to the Links entry of the same index), or LinkArea,
    /// or the whole text. A click raises the grid's ButtonClicked and opens the target of the link
    /// under it.
    /// </summary>
    public class HyperLinkCellType : BaseCellType
    {
        public string Link { get; set; }
        public string Text { get; set; }
        public LinkArea LinkArea { get; set; }
        public LinkArea[] LinkAreas { get; set; }
        public string[] Links { get; set; }
        public Picture BackgroundImage { get; set; }

        internal override string Format(object value) => Text ?? base.Format(value);
        internal override bool Typed => false;

        /// <summary>The linked stretches of a text: LinkAreas, else LinkArea (the whole text where it is empty).</summary>
        private LinkArea[] Areas(string text)
        {
            if (LinkAreas != null && LinkAreas.Length > 0) return LinkAreas;
            return new[] { LinkArea.IsEmpty && LinkArea.Start == 0 ? new LinkArea(0, text.Length) : LinkArea };
        }

        /// <summary>The text's stretches in order, each with the index of its link area or -1.</summary>
        private System.Collections.Generic.List<Tuple<string, int>> Pieces(string text)
        {
            var pieces = new System.Collections.Generic.List<Tuple<string, int>>();
            var areas = Areas(text);
            int at = 0;
            for (int i = 0; i < areas.Length; i++)
            {
                int start = Math.Min(Math.Max(areas[i].Start, at), text.Length), end = Math.Min(text.Length, areas[i].Start + areas[i].Length);
                if (start > at) pieces.Add(Tuple.Create(text.Substring(at, start - at), -1));
                if (end > start) pieces.Add(Tuple.Create(text.Substring(start, end - start), i));
                at = Math.Max(at, end);
            }
            if (at < text.Length) pieces.Add(Tuple.Create(text.Substring(at), -1));
            return pieces;
        }

        private static int Width(Graphics g, string text, Font font) => TextRenderer.MeasureText(g, text, font, Size.Empty, TextFormatFlags.NoPadding | TextFormatFlags.NoPrefix).Width;

        public override void PaintCell(Graphics g, Rectangle r, Appearance appearance, object value, bool isSelected, bool isLocked, float zoomFactor)
        {
            using (var back = new SolidBrush(appearance.BackColor)) g.FillRectangle(back, r);
            BackgroundImage?.Paint(g, r);
            var text = Format(value);
            if (string.IsNullOrEmpty(text)) return;
            var font = appearance.Font ?? Control.DefaultFont;
            using (var underlined = new Font(font, FontStyle.Underline))
            {
                var origin = TextOrigin(g, r, text, appearance);
                foreach (var piece in Pieces(text))
                {
                    var pieceFont = piece.Item2 >= 0 ? underlined : font;
                    TextRenderer.DrawText(g, piece.Item1, pieceFont, origin, piece.Item2 >= 0 ? Color.Blue : appearance.ForeColor, TextFormatFlags.NoPadding | TextFormatFlags.NoPrefix);
                    origin.X += Width(g, piece.Item1, pieceFont);
                }
            }
        }

        /// <summary>Where the text starts, as the cell's alignment places it.</summary>
        private static Point TextOrigin(Graphics g, Rectangle r, string text, Appearance appearance)
        {
            var font = appearance.Font ?? Control.DefaultFont;
            int width = Width(g, text, font), height = font.Height;
            int x = appearance.HorizontalAlignment == CellHorizontalAlignment.Center ? r.X + (r.Width - width) / 2 : appearance.HorizontalAlignment == CellHorizontalAlignment.Right ? r.Right - width - 1 : r.X + 1;
            int y = appearance.VerticalAlignment == CellVerticalAlignment.Top ? r.Y : appearance.VerticalAlignment == CellVerticalAlignment.Bottom ? r.Bottom - height : r.Y + (r.Height - height) / 2;
            return new Point(x, y);
        }

        /// <summary>The target of the link at a point of the cell: the Links entry of the area under it, or Link.</summary>
        internal string TargetAt(Graphics g, Rectangle r, Point at, object value, Appearance appearance)
        {
            var text = Format(value) ?? "";
            if (LinkAreas == null || Links == null || LinkAreas.Length == 0) return Link;
            int x = TextOrigin(g, r, text, appearance).X;
            foreach (var piece in Pieces(text))
            {
                int width = Width(g, piece.Item1, appearance.Font ?? Control.DefaultFont);
                if (at.X >= x && at.X < x + width) return piece.Item2 >= 0 && piece.Item2 < Links.Length ? Links[piece.Item2] : null;
                x += width;
            }
            return null;
        }
    }

    /// <summary>
    /// A row (or column) of option buttons, one per item; the value is the chosen index. A picture
    /// set for the up or down state is drawn in place of the button; the text stands beside it, or
    /// above or below it as TextAlign says, with an ampersand marking an access key where
    /// UseMnemonic is set.
    /// </summary>
    public class MultiOptionCellType : BaseCellType
    {
        private PictureSet<RadioPictureType> picture = new PictureSet<RadioPictureType>();

        public string[] Items { get; set; } = new string[0];
        public RadioOrientation Orientation { get; set; } = RadioOrientation.Vertical;
        public ButtonTextAlign TextAlign { get; set; }
        public bool UseMnemonic { get; set; }

        /// <summary>A picture drawn over the cell's back colour, under the buttons.</summary>
        public Picture BackgroundImage { get; set; }

        /// <summary>The pictures of the states; setting null clears them.</summary>
        public PictureSet<RadioPictureType> Picture
        {
            get => picture;
            set => picture = value ?? new PictureSet<RadioPictureType>();
        }

        internal override string Format(object value) => null;
        internal override bool Typed => false;
        public override bool CanOverflow() => false;

        /// <summary>The item at a point of the cell.</summary>
        internal int ItemAt(Rectangle r, Point at) =>
            Orientation == RadioOrientation.Horizontal ? (at.X - r.X) * Items.Length / Math.Max(1, r.Width) : (at.Y - r.Y) * Items.Length / Math.Max(1, r.Height);

        public override void PaintCell(Graphics g, Rectangle r, Appearance appearance, object value, bool isSelected, bool isLocked, float zoomFactor)
        {
            base.PaintCell(g, r, appearance, value, isSelected, isLocked, zoomFactor);
            BackgroundImage?.Paint(g, r);
            int chosen = value == null || value is DBNull ? -1 : Convert.ToInt32(value, CultureInfo.InvariantCulture);
            var look = new Appearance { Font = appearance.Font, HorizontalAlignment = CellHorizontalAlignment.Center, VerticalAlignment = CellVerticalAlignment.Center };
            for (int i = 0; i < Items.Length; i++)
            {
                var part = Orientation == RadioOrientation.Horizontal
                    ? new Rectangle(r.X + i * r.Width / Items.Length, r.Y, r.Width / Items.Length, r.Height)
                    : new Rectangle(r.X, r.Y + i * r.Height / Items.Length, r.Width, r.Height / Items.Length);
                var image = i == chosen ? Picture[RadioPictureType.Down] ?? Picture[RadioPictureType.Checked] ?? Picture.True : Picture[RadioPictureType.Up] ?? Picture[RadioPictureType.Normal] ?? Picture.False;
                var text = Items[i];
                look.HorizontalAlignment = TextAlign == ButtonTextAlign.TextTopPictBottom || TextAlign == ButtonTextAlign.TextBottomPictTop ? CellHorizontalAlignment.Center : CellHorizontalAlignment.Left;
                var parts = ButtonLayout.Place(part, image?.Size ?? new Size(12, 12), text, look, TextAlign);
                if (image != null) g.DrawImage(image, parts.Item1);
                else ControlPaint.DrawRadioButton(g, parts.Item1, i == chosen ? ButtonState.Checked | ButtonState.Flat : ButtonState.Flat);
                TextRenderer.DrawText(g, text, appearance.Font ?? Control.DefaultFont, parts.Item2, appearance.ForeColor,
                    parts.Item3 | TextFormatFlags.EndEllipsis | (UseMnemonic ? 0 : TextFormatFlags.NoPrefix));
            }
        }
    }
}

namespace FarPoint.Win.Spread.CellType
{
    /// <summary>A picture: the value is an Image, drawn centred in the cell, or stretched over it with RenderStyle.Stretch.</summary>
    public class ImageCellType : BaseCellType
    {
        private readonly RenderStyle style;

        public ImageCellType() { }

        public ImageCellType(RenderStyle style) => this.style = style;

        internal override string Format(object value) => null;
        internal override bool Typed => false;
        public override bool CanOverflow() => false;

        public override Size GetPreferredSize(Graphics g, Size size, Appearance appearance, object value, float zoomFactor) =>
            value is Image image ? image.Size : Size.Empty;

        public override void PaintCell(Graphics g, Rectangle r, Appearance appearance, object value, bool isSelected, bool isLocked, float zoomFactor)
        {
            base.PaintCell(g, r, appearance, value, isSelected, isLocked, zoomFactor);
            if (value is Image image && style == RenderStyle.Stretch) g.DrawImage(image, r);
            else if (value is Image centred) g.DrawImage(centred, r.X + (r.Width - centred.Width) / 2, r.Y + (r.Height - centred.Height) / 2, centred.Width, centred.Height);
        }
    }

    /// <summary>
    /// A push button with a picture and a text on it, on a face of ButtonColor (a gradient to
    /// ButtonColor2 with BackStyle.Gradient); its text runs as TextOrientation says. A click raises
    /// the grid's ButtonClicked; a TwoState button also toggles its value between 0 (up) and 1
    /// (down), and shows TextDown and PictureDown while down.
    /// </summary>
    public class ButtonCellType : BaseCellType
    {
        public Image Picture { get; set; }
        public Image PictureDown { get; set; }
        public string Text { get; set; }
        public string TextDown { get; set; }
        public Color TextColor { get; set; }
        public Color ButtonColor { get; set; }
        public Color ButtonColor2 { get; set; }
        public BackStyle BackgroundStyle { get; set; }
        public System.Drawing.Drawing2D.LinearGradientMode GradientMode { get; set; }
        public bool UseVisualStyleBackColor { get; set; }
        public bool TwoState { get; set; }
        public FarPoint.Win.TextOrientation TextOrientation { get; set; }
        public int TextRotationAngle { get; set; }
        public ButtonTextAlign TextAlign { get; set; }

        /// <summary>The colours of the button's shaded and lit edges, and how many pixels deep they are.</summary>
        public Color DarkColor { get; set; } = SystemColors.ControlDark;
        public Color LightColor { get; set; } = SystemColors.ControlLightLight;
        public int ShadowSize { get; set; } = 2;
        public bool WordWrap { get; set; }
        internal override bool Wraps => WordWrap;

        internal override string Format(object value) => Text;
        internal override bool Typed => false;
        internal override bool AlignsRight(object value) => false;
        internal override FarPoint.Win.TextOrientation TextRunning => TextOrientation;
        internal override float RotationAngle => TextRotationAngle;
        public override bool CanOverflow() => false;

        internal static bool IsDown(object value) => CheckBoxCellType.IsChecked(value);

        /// <summary>Whether the cell being painted is held down by the mouse.</summary>
        internal bool Held;

        public override void PaintCell(Graphics g, Rectangle r, Appearance appearance, object value, bool isSelected, bool isLocked, float zoomFactor)
        {
            bool down = (TwoState && IsDown(value)) || Held;
            var face = ButtonColor.IsEmpty ? SystemColors.Control : ButtonColor;
            if (BackgroundStyle == BackStyle.Gradient && r.Width > 0 && r.Height > 0)
                using (var brush = new System.Drawing.Drawing2D.LinearGradientBrush(r, face, ButtonColor2.IsEmpty ? face : ButtonColor2, GradientMode)) g.FillRectangle(brush, r);
            else
                using (var brush = new SolidBrush(face)) g.FillRectangle(brush, r);
            for (int i = 0; i < ShadowSize; i++)
                using (Pen light = new Pen(down ? DarkColor : LightColor), dark = new Pen(down ? LightColor : DarkColor))
                {
                    g.DrawLine(light, r.Left + i, r.Top + i, r.Right - 1 - i, r.Top + i);
                    g.DrawLine(light, r.Left + i, r.Top + i, r.Left + i, r.Bottom - 1 - i);
                    g.DrawLine(dark, r.Left + i, r.Bottom - 1 - i, r.Right - 1 - i, r.Bottom - 1 - i);
                    g.DrawLine(dark, r.Right - 1 - i, r.Top + i, r.Right - 1 - i, r.Bottom - 1 - i);
                }
            var picture = down && PictureDown != null ? PictureDown : Picture;
            var text = down && TextDown != null ? TextDown : Text;
            var inner = Rectangle.Inflate(r, -2, -2);
            if (picture != null)
            {
                bool beside = !string.IsNullOrEmpty(text) && TextAlign == ButtonTextAlign.TextRightPictLeft;
                g.DrawImage(picture, beside ? inner.X + 2 : inner.X + (inner.Width - picture.Width) / 2, inner.Y + (inner.Height - picture.Height) / 2, picture.Width, picture.Height);
                if (beside) inner = Rectangle.FromLTRB(inner.X + picture.Width + 4, inner.Y, inner.Right, inner.Bottom);
            }
            if (string.IsNullOrEmpty(text)) return;
            var look = new Appearance
            {
                ForeColor = TextColor.IsEmpty ? SystemColors.ControlText : TextColor,
                Font = appearance.Font,
                HorizontalAlignment = CellHorizontalAlignment.Center,
                VerticalAlignment = CellVerticalAlignment.Center,
            };
            PaintText(g, inner, look, text, false);
        }
    }
}

namespace FarPoint.Win.Spread.CellType
{
    /// <summary>The control over a cell while its drop-down is open; SubEditor is the drop-down itself.</summary>
    public class GeneralEditor : TextBox
    {
        public GeneralEditor() => ReadOnly = true;
        public Control SubEditor { get; internal set; }
    }

    /// <summary>
    /// A list of a data source's rows to pick from, in a grid of their own that drops down below
    /// the cell: the cell keeps the picked row's DataColumnName field (the first field where none
    /// is named) and shows its ColumnEditName field (the kept field where none is named).
    /// </summary>
    public class MultiColumnComboBoxCellType : BaseCellType
    {
        private GeneralEditor dropDown;

        public string ColumnEditName { get; set; }
        public string DataColumnName { get; set; }
        public int ListWidth { get; set; }
        public int MaxDrop { get; set; } = 8;
        public object DataSourceList { get; set; }

        /// <summary>The source's rows, in the order the list shows them.</summary>
        internal System.Data.DataView List =>
            DataSourceList is System.Data.DataView view ? view : DataSourceList is System.Data.DataTable table ? table.DefaultView
            : DataSourceList is System.Data.DataSet set && set.Tables.Count > 0 ? set.Tables[0].DefaultView : null;

        /// <summary>The editor and its list grid, made the first time the list drops down and kept after.</summary>
        internal GeneralEditor GetDropDown()
        {
            if (dropDown != null) return dropDown;
            var sheet = new SheetView { OperationMode = OperationMode.SingleSelect };
            sheet.DataSource = new System.Data.DataView(List.Table, List.RowFilter, List.Sort, List.RowStateFilter) { AllowNew = false };
            var list = new FpSpread();
            list.Sheets.Add(sheet);
            return dropDown = new GeneralEditor { SubEditor = list };
        }

        internal override bool Typed => false;
        internal override bool AlignsRight(object value) => false;

        /// <summary>The value of the row last picked in the list.</summary>
        internal object Picked;

        public override object GetEditorValue() => Picked;

        /// <summary>The field the cell keeps.</summary>
        internal string ValueColumn => DataColumnName ?? List?.Table.Columns[0].ColumnName;

        /// <summary>The index of the source's row whose ValueColumn holds a value; -1 where none does.</summary>
        internal int IndexOf(object value)
        {
            var rows = List;
            for (int i = 0; rows != null && value != null && !(value is DBNull) && i < rows.Count; i++)
                if (Equals(rows[i][ValueColumn], value) || Convert.ToString(rows[i][ValueColumn]) == Convert.ToString(value)) return i;
            return -1;
        }

        internal override string Format(object value)
        {
            int index = ColumnEditName == null ? -1 : IndexOf(value);
            return index >= 0 ? Convert.ToString(List[index][ColumnEditName]) : base.Format(value);
        }

        public override void PaintCell(Graphics g, Rectangle r, Appearance appearance, object value, bool isSelected, bool isLocked, float zoomFactor)
        {
            var button = new Rectangle(r.Right - SystemInformation.VerticalScrollBarWidth, r.Y, SystemInformation.VerticalScrollBarWidth, r.Height);
            base.PaintCell(g, new Rectangle(r.X, r.Y, r.Width - button.Width, r.Height), appearance, value, isSelected, isLocked, zoomFactor);
            ControlPaint.DrawComboButton(g, button, ButtonState.Normal);
        }
    }
}
