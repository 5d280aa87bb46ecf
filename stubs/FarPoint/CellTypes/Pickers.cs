// Part of the stand-in for the grid control library (shared/STANDIN.md): the cell types that pick
// or show a value in a way of their own (colour, list, progress, slider, pattern, rich text, bar
// code), and the editor controls the grid hands to its events.
using System;
using System.Drawing;
using System.Globalization;
using System.Text.RegularExpressions;
using System.Windows.Forms;
using FarPoint.Win.Spread.CellType;

namespace FarPoint.Win
{
    /// <summary>The check box a click on a check box cell ticked; Checked is its new state.</summary>
    public class FpCheckBox : CheckBox { }

    /// <summary>The link a click on a hyperlink cell followed.</summary>
    public class FpHyperlink : LinkLabel { }

    /// <summary>The option buttons a click on an option cell chose from; Value is the chosen index.</summary>
    public class FpMultiOption : Control
    {
        private PictureSet<RadioPictureType> picture = new PictureSet<RadioPictureType>();

        public int Value { get; set; }
        public VisualStyles VisualStyles { get; set; }

        /// <summary>The pictures of the states; setting null clears them.</summary>
        public PictureSet<RadioPictureType> Picture
        {
            get => picture;
            set => picture = value ?? new PictureSet<RadioPictureType>();
        }
    }

    /// <summary>The editor of slider cells; an inverted one shows its maximum where the track shows the minimum.</summary>
    public class FpSlider : TrackBar
    {
        internal bool Inverted;

        public new int Value
        {
            get => Inverted ? Minimum + Maximum - base.Value : base.Value;
            set => base.Value = Inverted ? Minimum + Maximum - value : value;
        }
    }
}

namespace FarPoint.Win.Spread.CellType.BarCode
{
    /// <summary>The margins around a bar code; the stand-in keeps nothing of them.</summary>
    public class Quiet
    {
        public Quiet(string left, string right) { }
    }

    /// <summary>The size of a bar code; the stand-in keeps nothing of it.</summary>
    public class BarSize
    {
        public BarSize(string width, string height) { }
    }

    // The kinds of bar code; the stand-in draws none of them.
    public class Code39 { public Code39(string checkDigit) { } }
    public class Code49 { public Code49(string mode) { } }
    public class Code93 { }
    public class Code128 { }
    public class EAN128 { }
    public class ITF { public ITF(string checkDigit) { } }
    public class JAN8 { }
    public class JAN13 { }
    public class JapanesePostal { }
    public class NW7 { }
    public class PDF417 { public PDF417(string errorLevel) { } }
    public class PostNet { }
    public class QRCode { public QRCode(string version) { } }
    public class UPC { public UPC(string checkDigit) { } }
}

namespace FarPoint.Win.Spread.CellType
{
    /// <summary>
    /// The editor of colour cells: a list of the named colours, each drawn with its swatch; the
    /// cell's colour is added where it has no name. Picking one changes Color, which the grid
    /// reports as EditChange.
    /// </summary>
    public class FpColorPicker : ComboBox
    {
        public FpColorPicker()
        {
            DropDownStyle = ComboBoxStyle.DropDownList;
            DrawMode = DrawMode.OwnerDrawFixed;
            foreach (KnownColor known in Enum.GetValues(typeof(KnownColor)))
            {
                var color = Color.FromKnownColor(known);
                if (!color.IsSystemColor && color.A == 255) Items.Add(color);
            }
        }

        public Color Color
        {
            get => SelectedItem is Color color ? color : Color.Empty;
            set
            {
                int index = Items.IndexOf(value);
                if (index < 0 && !value.IsEmpty) index = Items.Add(value);
                SelectedIndex = index;
            }
        }

        protected override void OnDrawItem(DrawItemEventArgs e)
        {
            e.DrawBackground();
            if (e.Index < 0) return;
            var color = (Color)Items[e.Index];
            using (var swatch = new SolidBrush(color)) e.Graphics.FillRectangle(swatch, e.Bounds.X + 2, e.Bounds.Y + 2, 20, e.Bounds.Height - 4);
            e.Graphics.DrawRectangle(Pens.Black, e.Bounds.X + 2, e.Bounds.Y + 2, 20, e.Bounds.Height - 4);
            TextRenderer.DrawText(e.Graphics, color.Name, Font, new Point(e.Bounds.X + 26, e.Bounds.Y + 1), (e.State & DrawItemState.Selected) != 0 ? SystemColors.HighlightText : ForeColor);
        }
    }

    /// <summary>A bar code: not rebuilt, the cell shows the text the code would encode, centred.</summary>
    public class BarCodeCellType : BaseCellType
    {
        public BarCode.Quiet BarCodePadding { get; set; }
        public BarCode.BarSize BarSize { get; set; }
        public object Type { get; set; }
        public int FixedLength { get; set; }

        internal override bool Typed => false;
        internal override bool AlignsRight(object value) => false;

        public override void PaintCell(Graphics g, Rectangle r, Appearance appearance, object value, bool isSelected, bool isLocked, float zoomFactor)
        {
            using (var back = new SolidBrush(appearance.BackColor)) g.FillRectangle(back, r);
            var text = Format(value);
            if (!string.IsNullOrEmpty(text)) PaintText(g, r, new Appearance { ForeColor = appearance.ForeColor, Font = appearance.Font, HorizontalAlignment = CellHorizontalAlignment.Center }, text, false);
        }
    }

    public enum ColorPickerStyle { Popup, DisplayOnly, FullCustom, Default, BrowserColor, ColorPalette }
    public enum UnknownTextStyle { String, CaptionText }

    /// <summary>
    /// A colour: a swatch with the colour's name, or the Caption where one is set. A click opens
    /// the FpColorPicker list on the cell, unless the style is DisplayOnly; the colour picked is
    /// the value.
    /// </summary>
    public class ColorPickerCellType : BaseCellType
    {
        public bool AllowFullOpen { get; set; }
        public bool AnyColor { get; set; }
        public string Caption { get; set; }
        public int[] CustomColors { get; set; }
        public bool DropDown { get; set; }
        public bool FullOpen { get; set; }
        public bool SolidColorOnly { get; set; }
        public ColorPickerStyle Style { get; set; }

        /// <summary>What shows for a value that is no colour.</summary>
        public string UnknownText { get; set; }
        public UnknownTextStyle UnknownTextStyle { get; set; }

        private FpColorPicker picker;

        internal override bool Typed => Style != ColorPickerStyle.DisplayOnly;
        internal override bool AlignsRight(object value) => false;
        internal override string Format(object value) => value is Color color ? color.Name : UnknownText;

        public override Control GetEditorControl(Appearance appearance, float zoomFactor)
        {
            if (!Typed) return null;
            picker = picker ?? new FpColorPicker();
            picker.Font = appearance?.Font ?? Control.DefaultFont;
            return picker;
        }

        public override Size GetPreferredSize(Graphics g, Size size, Appearance appearance, object value, float zoomFactor)
        {
            var text = TextRenderer.MeasureText(string.IsNullOrEmpty(Caption) ? Format(value) ?? "" : Caption, appearance?.Font ?? Control.DefaultFont);
            return new Size(text.Width + 26, Math.Max(text.Height, 14));
        }

        public override void SetEditorValue(object value) => picker.Color = value is Color color ? color : Color.Empty;
        public override object GetEditorValue() => picker.Color;
        public override void StartEditing(EventArgs e, bool selectAll, bool autoClipboard) { }

        public override void PaintCell(Graphics g, Rectangle r, Appearance appearance, object value, bool isSelected, bool isLocked, float zoomFactor)
        {
            using (var back = new SolidBrush(appearance.BackColor)) g.FillRectangle(back, r);
            var swatch = new Rectangle(r.X + 3, r.Y + (r.Height - 12) / 2, 20, 12);
            if (value is Color color)
            {
                using (var brush = new SolidBrush(color)) g.FillRectangle(brush, swatch);
                g.DrawRectangle(Pens.Black, swatch);
            }
            var text = string.IsNullOrEmpty(Caption) ? Format(value) : Caption;
            if (!string.IsNullOrEmpty(text))
                PaintText(g, Rectangle.FromLTRB(swatch.Right + 3, r.Y, r.Right, r.Bottom), appearance, text, false);
        }
    }

    /// <summary>
    /// A list of items shown in the cell, the chosen one highlighted; a click chooses the item under
    /// it. The value is the item's index, its text or its ItemData, as EditorValue says.
    /// </summary>
    public class ListBoxCellType : BaseCellType
    {
        public string[] Items { get; set; } = new string[0];
        public string[] ItemData { get; set; }
        public EditorValue EditorValue { get; set; } = EditorValue.Index;

        internal override bool Typed => false;
        internal override string Format(object value) => IndexOf(value) >= 0 ? Items[IndexOf(value)] : null;
        public override bool CanOverflow() => false;

        private int IndexOf(object value)
        {
            if (value == null || value is DBNull) return -1;
            int index = EditorValue == EditorValue.Index ? Convert.ToInt32(value, CultureInfo.InvariantCulture)
                : Array.IndexOf(EditorValue == EditorValue.ItemData && ItemData != null ? ItemData : Items, value.ToString());
            return index < Items.Length ? index : -1;
        }

        private static int ItemHeight(Appearance appearance) => (appearance?.Font ?? Control.DefaultFont).Height + 2;

        /// <summary>The value of the item at a point of the cell, or null where there is none.</summary>
        internal object ValueAt(Rectangle r, Point at, Appearance appearance)
        {
            int index = (at.Y - r.Y - 1) / ItemHeight(appearance);
            if (index < 0 || index >= Items.Length) return null;
            return EditorValue == EditorValue.Index ? index : EditorValue == EditorValue.ItemData && ItemData != null ? ItemData[index] : (object)Items[index];
        }

        public override void PaintCell(Graphics g, Rectangle r, Appearance appearance, object value, bool isSelected, bool isLocked, float zoomFactor)
        {
            using (var back = new SolidBrush(appearance.BackColor)) g.FillRectangle(back, r);
            int height = ItemHeight(appearance), chosen = IndexOf(value);
            for (int i = 0; i < Items.Length; i++)
            {
                var item = new Rectangle(r.X + 1, r.Y + 1 + i * height, r.Width - 2, height);
                if (i == chosen) g.FillRectangle(SystemBrushes.Highlight, item);
                TextRenderer.DrawText(g, Items[i], appearance.Font ?? Control.DefaultFont, item, i == chosen ? SystemColors.HighlightText : appearance.ForeColor,
                    TextFormatFlags.VerticalCenter | TextFormatFlags.NoPrefix);
            }
        }
    }

    /// <summary>
    /// A bar filled to the value (0 to 100) in FillColor, fading to FillColor2 where it is set,
    /// growing the way Orientation says, over the background picture; with BackgroundPicture, the
    /// filled part shows Picture instead. Its text is the percentage, or Text, as TextStyle says.
    /// </summary>
    public class ProgressCellType : BaseCellType
    {
        public Color FillColor { get; set; } = SystemColors.Highlight;
        public Color FillColor2 { get; set; }
        public Color FillTextColor { get; set; }
        public ProgressOrientation Orientation { get; set; }
        public ProgressStyle Style { get; set; }
        public ProgressTextStyle TextStyle { get; set; }
        public string Text { get; set; }
        public Picture Picture { get; set; }
        public Picture BackgroundImage { get; set; }

        internal override bool Typed => false;
        public override bool CanOverflow() => false;

        private static double Percent(object value) =>
            double.TryParse(Convert.ToString(value, CultureInfo.InvariantCulture), NumberStyles.Any, CultureInfo.InvariantCulture, out var d) ? Math.Max(0, Math.Min(100, d)) : 0;

        internal override string Format(object value)
        {
            int percent = (int)Percent(value);
            switch (TextStyle)
            {
                case ProgressTextStyle.Text: return Text;
                case ProgressTextStyle.TextCompleted: return string.IsNullOrEmpty(Text) ? percent + "%" : Text;
                case ProgressTextStyle.None: return null;
                default: return percent + "%";
            }
        }

        public override void PaintCell(Graphics g, Rectangle r, Appearance appearance, object value, bool isSelected, bool isLocked, float zoomFactor)
        {
            using (var back = new SolidBrush(appearance.BackColor)) g.FillRectangle(back, r);
            BackgroundImage?.Paint(g, r);
            double part = Percent(value) / 100;
            if (Style == ProgressStyle.InvertedProportional) part = 1 - part;
            var fill = r;
            switch (Orientation)
            {
                case ProgressOrientation.Left: fill = Rectangle.FromLTRB(r.Right - (int)(r.Width * part), r.Y, r.Right, r.Bottom); break;
                case ProgressOrientation.Up: fill = Rectangle.FromLTRB(r.X, r.Bottom - (int)(r.Height * part), r.Right, r.Bottom); break;
                case ProgressOrientation.Down: fill = new Rectangle(r.X, r.Y, r.Width, (int)(r.Height * part)); break;
                default: fill = new Rectangle(r.X, r.Y, (int)(r.Width * part), r.Height); break;
            }
            if (fill.Width > 0 && fill.Height > 0)
            {
                if (Style == ProgressStyle.BackgroundPicture && Picture != null)
                {
                    var state = g.Save();
                    g.SetClip(fill, System.Drawing.Drawing2D.CombineMode.Intersect);
                    Picture.Paint(g, r);
                    g.Restore(state);
                }
                else if (FillColor2.IsEmpty)
                    using (var brush = new SolidBrush(FillColor)) g.FillRectangle(brush, fill);
                else
                    using (var brush = new System.Drawing.Drawing2D.LinearGradientBrush(fill, FillColor, FillColor2,
                        Style == ProgressStyle.Vertical ? System.Drawing.Drawing2D.LinearGradientMode.Vertical : System.Drawing.Drawing2D.LinearGradientMode.Horizontal))
                        g.FillRectangle(brush, fill);
            }
            g.DrawRectangle(SystemPens.ControlDark, r.X, r.Y, r.Width - 1, r.Height - 1);
            var text = Format(value);
            if (!string.IsNullOrEmpty(text))
                PaintText(g, r, new Appearance { ForeColor = FillTextColor.IsEmpty ? appearance.ForeColor : FillTextColor, Font = appearance.Font,
                    HorizontalAlignment = CellHorizontalAlignment.Center, VerticalAlignment = CellVerticalAlignment.Center }, text, false);
        }
    }

    /// <summary>
    /// A slider: a track (none on a timeline) with ticks every TickSpacing and a knob at the value,
    /// between Minimum and Maximum. A click edits it with an FpSlider set to the value under the
    /// mouse; each move is reported as EditChange.
    /// </summary>
    public class SliderCellType : BaseCellType
    {
        public int Minimum { get; set; }
        public int Maximum { get; set; } = 10;
        public int TickSpacing { get; set; } = 1;
        public int KnobWidth { get; set; } = 6;
        public Color KnobColor { get; set; } = SystemColors.Control;
        public Color TickColor { get; set; } = SystemColors.ControlDark;
        public Color TrackColor { get; set; } = SystemColors.ControlDark;
        public SliderOrientation Orientation { get; set; }

        /// <summary>Whether focus alone starts the edit; the stand-in starts it on a click.</summary>
        public bool ChangeOnFocus { get; set; }
        public Picture BackgroundImage { get; set; }

        /// <summary>Pictures drawn for the knob and along the track in place of their plain look, and the track's thickness.</summary>
        public Picture KnobPicture { get; set; }
        public Picture TrackPicture { get; set; }
        public int TrackWidth { get; set; } = 3;

        private FpSlider slider;

        private bool Vertical => Orientation == SliderOrientation.Vertical || Orientation == SliderOrientation.VerticalTimeline || Orientation == SliderOrientation.VerticalInverted;
        private bool Inverted => Orientation == SliderOrientation.HorizontalInverted || Orientation == SliderOrientation.VerticalInverted;
        internal override string Format(object value) => null;
        public override bool CanOverflow() => false;

        private int Value(object value) =>
            int.TryParse(Convert.ToString(value, CultureInfo.InvariantCulture), out var v) ? Math.Max(Minimum, Math.Min(Maximum, v)) : Minimum;

        /// <summary>The value at a point of the cell: the top is the maximum on an upright slider.</summary>
        internal int ValueAt(Rectangle r, Point at)
        {
            double part = Vertical ? 1 - (at.Y - r.Y) / (double)Math.Max(1, r.Height) : (at.X - r.X) / (double)Math.Max(1, r.Width);
            if (Inverted) part = 1 - part;
            return Value((int)Math.Round(Minimum + Math.Max(0, Math.Min(1, part)) * (Maximum - Minimum)));
        }

        public override Control GetEditorControl(Appearance appearance, float zoomFactor)
        {
            slider = slider ?? new FpSlider { AutoSize = false };
            slider.Minimum = Minimum;
            slider.Maximum = Maximum;
            slider.TickFrequency = Math.Max(1, TickSpacing);
            slider.Orientation = Vertical ? System.Windows.Forms.Orientation.Vertical : System.Windows.Forms.Orientation.Horizontal;
            slider.Inverted = Inverted;
            return slider;
        }

        public override void SetEditorValue(object value) => slider.Value = Value(value);
        public override object GetEditorValue() => slider.Value;
        public override void StartEditing(EventArgs e, bool selectAll, bool autoClipboard) { }

        public override void PaintCell(Graphics g, Rectangle r, Appearance appearance, object value, bool isSelected, bool isLocked, float zoomFactor)
        {
            using (var back = new SolidBrush(appearance.BackColor)) g.FillRectangle(back, r);
            BackgroundImage?.Paint(g, r);
            var inner = Rectangle.Inflate(r, -KnobWidth, -KnobWidth);
            double part = Maximum > Minimum ? (Value(value) - Minimum) / (double)(Maximum - Minimum) : 0;
            if (Inverted) part = 1 - part;
            bool timeline = Orientation == SliderOrientation.HorizontalTimeline || Orientation == SliderOrientation.VerticalTimeline;
            using (var track = new Pen(TrackColor, Math.Max(1, TrackWidth)))
            using (var tick = new Pen(TickColor))
            using (var knob = new SolidBrush(KnobColor))
            {
                int mid = Vertical ? inner.X + inner.Width / 2 : inner.Y + inner.Height / 2;
                if (!timeline && TrackPicture != null)
                    TrackPicture.Paint(g, Vertical ? new Rectangle(mid - TrackWidth, inner.Top, 2 * TrackWidth, inner.Height) : new Rectangle(inner.Left, mid - TrackWidth, inner.Width, 2 * TrackWidth));
                else if (!timeline)
                {
                    if (Vertical) g.DrawLine(track, mid, inner.Top, mid, inner.Bottom);
                    else g.DrawLine(track, inner.Left, mid, inner.Right, mid);
                }
                for (int v = Minimum; TickSpacing > 0 && v <= Maximum && Maximum > Minimum; v += TickSpacing)
                {
                    double at = (v - Minimum) / (double)(Maximum - Minimum);
                    if (Vertical) g.DrawLine(tick, mid + 4, inner.Bottom - (int)(at * inner.Height), mid + 8, inner.Bottom - (int)(at * inner.Height));
                    else g.DrawLine(tick, inner.Left + (int)(at * inner.Width), mid + 4, inner.Left + (int)(at * inner.Width), mid + 8);
                }
                var box = Vertical
                    ? new Rectangle(mid - 8, inner.Bottom - (int)(part * inner.Height) - KnobWidth / 2, 16, KnobWidth)
                    : new Rectangle(inner.Left + (int)(part * inner.Width) - KnobWidth / 2, mid - 8, KnobWidth, 16);
                if (KnobPicture != null) KnobPicture.Paint(g, box);
                else
                {
                    g.FillRectangle(knob, box);
                    g.DrawRectangle(SystemPens.ControlDarkDark, box);
                }
            }
        }
    }

    /// <summary>Text that must match RegularExpression: text that does not is refused when the edit ends.</summary>
    public class RegularExpressionCellType : EditBaseCellType
    {
        public string RegularExpression { get; set; }

        internal override object Parse(string text)
        {
            if (text.Length > 0 && !string.IsNullOrEmpty(RegularExpression) && !Regex.IsMatch(text, RegularExpression)) throw new FormatException();
            return base.Parse(text);
        }
    }

    /// <summary>
    /// Rich text: the value is RTF, shown as its plain text; the cell is edited in a RichTextBox,
    /// whose RTF becomes the value.
    /// </summary>
    public class RichTextCellType : EditBaseCellType
    {
        private static readonly RichTextBox reader = new RichTextBox();

        public bool Multiline { get; set; }
        public int MaxLength { get; set; }

        internal override bool AlignsRight(object value) => false;

        internal override string Format(object value)
        {
            var text = base.Format(value);
            if (text == null || !text.StartsWith(@"{\rtf")) return text;
            reader.Rtf = text;
            return reader.Text;
        }

        internal override TextBoxBase NewEditor() => new RichTextBox { BorderStyle = BorderStyle.None };

        public override void SetEditorValue(object value)
        {
            var text = value as string ?? "";
            if (text.StartsWith(@"{\rtf")) ((RichTextBox)Editor).Rtf = text;
            else Editor.Text = text;
        }

        public override object GetEditorValue() => ((RichTextBox)Editor).Rtf;
    }
}
