// Part of the stand-in for the grid control library (shared/STANDIN.md): more cell types, each with a
// plain look and format: check box, date, percent, mask, hyperlink, option buttons.
using System;
using System.ComponentModel;
using System.Drawing;
using System.Globalization;
using System.Windows.Forms;

namespace FarPoint.Win
{
    public enum RadioOrientation { Horizontal, Vertical }
}

namespace FarPoint.Win.Spread.CellType
{
    public enum DateTimeFormat { ShortDate, LongDate, ShortTime, LongTime, ShortDateWithTime, UserDefined }

    /// <summary>A check box, ticked when the value is true, with its caption beside it; a click toggles it.</summary>
    public class CheckBoxCellType : BaseCellType
    {
        public string Caption { get; set; }

        internal override string Format(object value) => null;
        internal override bool Editable => false;
        public override bool CanOverflow() => false;

        public override void PaintCell(Graphics g, Rectangle r, Appearance appearance, object value, bool isSelected, bool isLocked, float zoomFactor)
        {
            base.PaintCell(g, r, appearance, value, isSelected, isLocked, zoomFactor);
            var box = new Rectangle(string.IsNullOrEmpty(Caption) ? r.X + (r.Width - 13) / 2 : r.X + 2, r.Y + (r.Height - 13) / 2, 13, 13);
            ControlPaint.DrawCheckBox(g, box, IsChecked(value) ? ButtonState.Checked | ButtonState.Flat : ButtonState.Flat);
            if (!string.IsNullOrEmpty(Caption))
                TextRenderer.DrawText(g, Caption, appearance.Font ?? Control.DefaultFont, new Rectangle(box.Right + 3, r.Y, r.Right - box.Right - 3, r.Height), appearance.ForeColor,
                    TextFormatFlags.VerticalCenter | TextFormatFlags.EndEllipsis | TextFormatFlags.NoPrefix);
        }

        internal static bool IsChecked(object value) => value is bool b ? b : value != null && !(value is DBNull) && Convert.ToString(value) == "1";
    }

    /// <summary>
    /// A date (or time) in one of the culture's formats. With a sub-editor, a button at the right
    /// of the active cell opens it.
    /// </summary>
    public class DateTimeCellType : EditBaseCellType
    {
        public DateTimeFormat DateTimeFormat { get; set; } = DateTimeFormat.ShortDate;

        private static Rectangle Button(Rectangle r) => new Rectangle(r.Right - SystemInformation.VerticalScrollBarWidth, r.Y, SystemInformation.VerticalScrollBarWidth, r.Height);

        public override object IsReservedLocation(Graphics g, int x, int y, Rectangle rc, Appearance appearance, object value, float zoomFactor) =>
            SubEditor != null && Button(rc).Contains(x, y) ? this : null;

        internal override void PaintButtons(Graphics g, Rectangle r)
        {
            if (SubEditor != null) ControlPaint.DrawComboButton(g, Button(r), ButtonState.Normal);
        }

        internal override bool AlignsRight(object value) => false;
        internal override object Parse(string text) => text.Trim().Length == 0 ? null : (object)DateTime.Parse(text, CultureInfo.CurrentCulture);

        internal override string Format(object value)
        {
            if (value is string s && DateTime.TryParse(s, CultureInfo.CurrentCulture, DateTimeStyles.None, out var parsed)) value = parsed;
            if (!(value is DateTime d)) return base.Format(value);
            switch (DateTimeFormat)
            {
                case DateTimeFormat.LongDate: return d.ToString("D", CultureInfo.CurrentCulture);
                case DateTimeFormat.ShortTime: return d.ToString("t", CultureInfo.CurrentCulture);
                case DateTimeFormat.LongTime: return d.ToString("T", CultureInfo.CurrentCulture);
                case DateTimeFormat.ShortDateWithTime: return d.ToString("g", CultureInfo.CurrentCulture);
                default: return d.ToString("d", CultureInfo.CurrentCulture);
            }
        }
    }

    /// <summary>A fraction shown as a percentage: 0.25 shows as 25%, and typed 25 (or 25%) is 0.25.</summary>
    public class PercentCellType : NumberCellType
    {
        internal override string Format(object value)
        {
            if (value is string s && !double.TryParse(s, NumberStyles.Any, CultureInfo.CurrentCulture, out _)) return s;
            var text = value == null || value is DBNull ? null : base.Format(Convert.ToDouble(value, CultureInfo.CurrentCulture) * 100);
            return text == null ? null : text + CultureInfo.CurrentCulture.NumberFormat.PercentSymbol;
        }

        internal override object Parse(string text)
        {
            var number = text.Trim().Length == 0 ? null : (object)(double.Parse(text.Replace(CultureInfo.CurrentCulture.NumberFormat.PercentSymbol, ""), NumberStyles.Any, CultureInfo.CurrentCulture) / 100);
            return Check(number);
        }

        internal override string EditText(object value) =>
            value is IConvertible c && c.GetTypeCode() >= TypeCode.SByte && c.GetTypeCode() <= TypeCode.Decimal ? base.EditText(Convert.ToDouble(value) * 100) : base.EditText(value);
    }

    /// <summary>Text laid into a mask: # stands for a digit, MaskChar shows where one is missing.</summary>
    public class MaskCellType : EditBaseCellType
    {
        public string Mask { get; set; } = "";
        public char MaskChar { get; set; } = '_';

        internal override bool AlignsRight(object value) => false;

        /// <summary>The editor is a masked text box; the value is what was typed into the mask's places.</summary>
        internal override TextBoxBase NewEditor() => new MaskedTextBox { BorderStyle = BorderStyle.None, TextMaskFormat = MaskFormat.ExcludePromptAndLiterals };

        public override Control GetEditorControl(Appearance appearance, float zoomFactor)
        {
            var box = (MaskedTextBox)base.GetEditorControl(appearance, zoomFactor);
            box.Mask = Mask;
            box.PromptChar = MaskChar;
            return box;
        }

        internal override string EditText(object value) => base.Format(value);

        internal override string Format(object value)
        {
            var text = base.Format(value);
            if (string.IsNullOrEmpty(text) || string.IsNullOrEmpty(Mask)) return text;
            var provider = new MaskedTextProvider(Mask) { PromptChar = MaskChar };
            provider.Set(text);
            return provider.ToDisplayString();
        }
    }

    /// <summary>A link: its Text (or the value) underlined in blue.</summary>
    public class HyperLinkCellType : BaseCellType
    {
        public string Link { get; set; }
        public string Text { get; set; }
        public LinkArea LinkArea { get; set; }

        internal override string Format(object value) => Text ?? base.Format(value);
        internal override bool Editable => false;

        public override void PaintCell(Graphics g, Rectangle r, Appearance appearance, object value, bool isSelected, bool isLocked, float zoomFactor)
        {
            using (var underlined = new Font(appearance.Font ?? Control.DefaultFont, FontStyle.Underline))
            {
                var look = new Appearance { BackColor = appearance.BackColor, ForeColor = Color.Blue, Font = underlined, HorizontalAlignment = appearance.HorizontalAlignment, VerticalAlignment = appearance.VerticalAlignment };
                base.PaintCell(g, r, look, value, isSelected, isLocked, zoomFactor);
            }
        }
    }

    /// <summary>A row (or column) of option buttons, one per item; the value is the chosen index.</summary>
    public class MultiOptionCellType : BaseCellType
    {
        public string[] Items { get; set; } = new string[0];
        public RadioOrientation Orientation { get; set; }

        internal override string Format(object value) => null;
        internal override bool Editable => false;
        public override bool CanOverflow() => false;

        public override void PaintCell(Graphics g, Rectangle r, Appearance appearance, object value, bool isSelected, bool isLocked, float zoomFactor)
        {
            base.PaintCell(g, r, appearance, value, isSelected, isLocked, zoomFactor);
            int chosen = value == null || value is DBNull ? -1 : Convert.ToInt32(value, CultureInfo.InvariantCulture);
            for (int i = 0; i < Items.Length; i++)
            {
                var part = Orientation == RadioOrientation.Horizontal
                    ? new Rectangle(r.X + i * r.Width / Items.Length, r.Y, r.Width / Items.Length, r.Height)
                    : new Rectangle(r.X, r.Y + i * r.Height / Items.Length, r.Width, r.Height / Items.Length);
                ControlPaint.DrawRadioButton(g, part.X + 2, part.Y + (part.Height - 12) / 2, 12, 12, i == chosen ? ButtonState.Checked | ButtonState.Flat : ButtonState.Flat);
                TextRenderer.DrawText(g, Items[i], appearance.Font ?? Control.DefaultFont, new Rectangle(part.X + 16, part.Y, part.Width - 16, part.Height), appearance.ForeColor,
                    TextFormatFlags.VerticalCenter | TextFormatFlags.EndEllipsis);
            }
        }
    }
}

namespace FarPoint.Win.Spread.CellType
{
    /// <summary>A picture: the value is an Image, drawn centred in the cell.</summary>
    public class ImageCellType : BaseCellType
    {
        internal override string Format(object value) => null;
        internal override bool Editable => false;
        public override bool CanOverflow() => false;

        public override void PaintCell(Graphics g, Rectangle r, Appearance appearance, object value, bool isSelected, bool isLocked, float zoomFactor)
        {
            base.PaintCell(g, r, appearance, value, isSelected, isLocked, zoomFactor);
            if (value is Image image) g.DrawImage(image, r.X + (r.Width - image.Width) / 2, r.Y + (r.Height - image.Height) / 2, image.Width, image.Height);
        }
    }

    /// <summary>A push button with a picture and a text on it; a click raises the grid's ButtonClicked.</summary>
    public class ButtonCellType : BaseCellType
    {
        public Image Picture { get; set; }
        public string Text { get; set; }

        internal override string Format(object value) => Text;
        internal override bool Editable => false;
        internal override bool AlignsRight(object value) => false;
        public override bool CanOverflow() => false;

        public override void PaintCell(Graphics g, Rectangle r, Appearance appearance, object value, bool isSelected, bool isLocked, float zoomFactor)
        {
            ControlPaint.DrawButton(g, r, ButtonState.Normal);
            if (Picture != null) g.DrawImage(Picture, r.X + (r.Width - Picture.Width) / 2, r.Y + (r.Height - Picture.Height) / 2, Picture.Width, Picture.Height);
            if (!string.IsNullOrEmpty(Text))
                TextRenderer.DrawText(g, Text, appearance.Font ?? Control.DefaultFont, r, SystemColors.ControlText, TextFormatFlags.HorizontalCenter | TextFormatFlags.VerticalCenter);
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
    /// the cell: the cell keeps the picked row's DataColumnName field and shows its ColumnEditName
    /// field.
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

        internal override bool Editable => false;
        internal override bool AlignsRight(object value) => false;

        internal override string Format(object value)
        {
            var rows = List;
            if (rows == null || value == null || value is DBNull || DataColumnName == null || ColumnEditName == null) return base.Format(value);
            foreach (System.Data.DataRowView row in rows)
                if (Equals(row[DataColumnName], value) || Convert.ToString(row[DataColumnName]) == Convert.ToString(value)) return Convert.ToString(row[ColumnEditName]);
            return base.Format(value);
        }

        public override void PaintCell(Graphics g, Rectangle r, Appearance appearance, object value, bool isSelected, bool isLocked, float zoomFactor)
        {
            var button = new Rectangle(r.Right - SystemInformation.VerticalScrollBarWidth, r.Y, SystemInformation.VerticalScrollBarWidth, r.Height);
            base.PaintCell(g, new Rectangle(r.X, r.Y, r.Width - button.Width, r.Height), appearance, value, isSelected, isLocked, zoomFactor);
            ControlPaint.DrawComboButton(g, button, ButtonState.Normal);
        }
    }
}
