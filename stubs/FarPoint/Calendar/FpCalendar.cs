// Part of the stand-in for the grid control library (shared/STANDIN.md): the calendar control of the
// library family, a plain month view: arrows to the previous and next month, the day names, and six
// weeks of days. It keeps the current date and its limits; a click on a day raises DaySelected, the
// arrows MonthChanged and YearChanged, and two clicks on one day DoubleClick.
using System;
using System.Drawing;
using System.Windows.Forms;
using FarPoint.Win;

namespace FarPoint.Win
{
    public enum ElementState { Normal, Disabled, Pressed, Hot }

    /// <summary>A part of a control drawn with buttons (the calendar's month and year parts).</summary>
    public class ElementWithButtons
    {
        public VisualStyles VisualStyles { get; set; }
    }

    /// <summary>A push button of the library family: a plain button.</summary>
    public class FpButton : Button
    {
        public VisualStyles VisualStyles { get; set; }

        /// <summary>The angle its text is turned by, and whether it wraps; the stand-in keeps both.</summary>
        public double TextRotationAngle { get; set; }
        public bool WordWrap { get; set; }
    }
}

namespace FarPoint.PluginCalendar.WinForms
{
    public enum SingleLineHeader { None, Month, Year }

    public delegate void DaySelectedEventHandler(object sender, DaySelectedEventArgs e);
    public delegate void MonthChangedEventHandler(object sender, MonthChangedEventArgs e);
    public delegate void YearChangedEventHandler(object sender, YearChangedEventArgs e);

    public class DaySelectedEventArgs : System.ComponentModel.CancelEventArgs
    {
        public DaySelectedEventArgs(DateTime selectedDate) => SelectedDate = selectedDate;
        public DateTime SelectedDate { get; }
    }

    public class MonthChangedEventArgs : EventArgs
    {
        public MonthChangedEventArgs(int newMonth) => NewMonth = newMonth;
        public int NewMonth { get; }
    }

    public class YearChangedEventArgs : EventArgs
    {
        public YearChangedEventArgs(int newYear) => NewYear = newYear;
        public int NewYear { get; }
    }

    /// <summary>A day of the month view, as GetElementUnderMouse finds it.</summary>
    public class DayElement : IElement
    {
        internal DayElement(ElementState state) => State = state;
        public ElementState State { get; }
        public void OnPaintBackground(Graphics g, Rectangle rect) { }
        public void OnPaint(Graphics g, Rectangle rect) { }
    }

    /// <summary>A date marked every year, given as "MMdd"; the month view shows it in bold on its back colour.</summary>
    public class RecurringDateElement
    {
        public RecurringDateElement(string monthDay) => MonthDay = monthDay;
        internal string MonthDay { get; }
        public Color BackColor { get; set; }
    }

    public class FpCalendar : Control
    {
        private const int HeaderHeight = 22, NamesHeight = 16;
        private readonly ElementWithButtons monthElement = new ElementWithButtons(), yearElement = new ElementWithButtons();
        private readonly System.Collections.Generic.List<RecurringDateElement> recurring = new System.Collections.Generic.List<RecurringDateElement>();
        private DateTime current = DateTime.Today, shown = new DateTime(DateTime.Today.Year, DateTime.Today.Month, 1);
        private Point mouse;
        private DateTime lastClickDay;
        private int lastClickTime;

        public FpCalendar()
        {
            SetStyle(ControlStyles.AllPaintingInWmPaint | ControlStyles.OptimizedDoubleBuffer | ControlStyles.ResizeRedraw | ControlStyles.UserPaint, true);
            SetStyle(ControlStyles.StandardDoubleClick, false);
            BackColor = SystemColors.Window;
        }

        public event DaySelectedEventHandler DaySelected;
        public event MonthChangedEventHandler MonthChanged;
        public event YearChangedEventHandler YearChanged;

        public bool MultiSelect { get; set; }
        public SingleLineHeader SingleLineHeader { get; set; }
        public string[] DayNames { get; set; }
        public string[] MonthNames { get; set; }
        public DayOfWeek FirstDayOfWeek { get; set; }
        public DateTime DateMin { get; set; } = new DateTime(1753, 1, 1);
        public DateTime DateMax { get; set; } = new DateTime(9998, 12, 31);

        /// <summary>The date the calendar holds; setting it shows its month.</summary>
        public DateTime CurrentDate
        {
            get => current;
            set
            {
                current = value.Date;
                shown = new DateTime(current.Year, current.Month, 1);
                Invalidate();
            }
        }

        /// <summary>The year and month shown.</summary>
        public int Year => shown.Year;
        public int Month => shown.Month;

        public object GetMonthElement() => monthElement;
        public object GetYearElement() => yearElement;

        public void AddRecurringDateElement(RecurringDateElement element)
        {
            recurring.Add(element);
            Invalidate();
        }

        private Rectangle PreviousArrow => new Rectangle(2, 2, HeaderHeight - 4, HeaderHeight - 4);
        private Rectangle NextArrow => new Rectangle(Width - HeaderHeight + 2, 2, HeaderHeight - 4, HeaderHeight - 4);
        private DateTime FirstShownDay => shown.AddDays(-(((int)shown.DayOfWeek - (int)FirstDayOfWeek + 7) % 7));

        private Rectangle DayRectangle(int index)
        {
            int w = Width / 7, h = (Height - HeaderHeight - NamesHeight) / 6;
            return new Rectangle(index % 7 * w, HeaderHeight + NamesHeight + index / 7 * h, w, h);
        }

        /// <summary>The day shown at a point, or null.</summary>
        private DateTime? DayAt(Point p)
        {
            for (int i = 0; i < 42; i++)
                if (DayRectangle(i).Contains(p)) return FirstShownDay.AddDays(i);
            return null;
        }

        /// <summary>The day under the mouse, or null where there is none; a day outside DateMin..DateMax is disabled.</summary>
        public IElement GetElementUnderMouse()
        {
            var day = DayAt(mouse);
            if (day == null) return null;
            return new DayElement(day < DateMin.Date || day > DateMax.Date ? ElementState.Disabled : ElementState.Normal);
        }

        /// <summary>Shows another month, telling MonthChanged and, where the year changes, YearChanged.</summary>
        private void Show(DateTime month)
        {
            var before = shown;
            shown = new DateTime(month.Year, month.Month, 1);
            Invalidate();
            if (shown.Month != before.Month) MonthChanged?.Invoke(this, new MonthChangedEventArgs(shown.Month));
            if (shown.Year != before.Year) YearChanged?.Invoke(this, new YearChangedEventArgs(shown.Year));
        }

        /// <summary>A day the user picks: DaySelected may refuse it; its month is shown.</summary>
        private void Pick(DateTime day)
        {
            var args = new DaySelectedEventArgs(day);
            DaySelected?.Invoke(this, args);
            if (args.Cancel) return;
            current = day;
            if (day.Year != shown.Year || day.Month != shown.Month) Show(day);
            Invalidate();
        }

        protected override void OnMouseMove(MouseEventArgs e)
        {
            mouse = e.Location;
            base.OnMouseMove(e);
        }

        /// <summary>The arrows show the previous or next month; a day is picked; a second click on it soon after is a double click.</summary>
        protected override void OnMouseDown(MouseEventArgs e)
        {
            mouse = e.Location;
            base.OnMouseDown(e);
            if (e.Button != MouseButtons.Left) return;
            if (PreviousArrow.Contains(e.Location)) Show(shown.AddMonths(-1));
            else if (NextArrow.Contains(e.Location)) Show(shown.AddMonths(1));
            else if (DayAt(e.Location) is DateTime day)
            {
                bool twice = day == lastClickDay && unchecked(Environment.TickCount - lastClickTime) <= SystemInformation.DoubleClickTime;
                lastClickDay = twice ? DateTime.MinValue : day;
                lastClickTime = Environment.TickCount;
                if (day != current) Pick(day);
                if (twice) OnDoubleClick(EventArgs.Empty);
            }
        }

        /// <summary>The arrows pick the day before or after it, or a week up or down; Enter is a double click on the day picked.</summary>
        protected override bool IsInputKey(Keys keyData) =>
            keyData == Keys.Left || keyData == Keys.Right || keyData == Keys.Up || keyData == Keys.Down || keyData == Keys.Enter || base.IsInputKey(keyData);

        protected override void OnKeyDown(KeyEventArgs e)
        {
            base.OnKeyDown(e);
            int step = e.KeyCode == Keys.Left ? -1 : e.KeyCode == Keys.Right ? 1 : e.KeyCode == Keys.Up ? -7 : e.KeyCode == Keys.Down ? 7 : 0;
            if (step != 0) Pick(current.AddDays(step));
            else if (e.KeyCode == Keys.Enter)
            {
                var day = DayRectangle((current - FirstShownDay).Days);
                mouse = new Point(day.X + day.Width / 2, day.Y + day.Height / 2);
                OnDoubleClick(EventArgs.Empty);
            }
        }

        protected override void OnPaint(PaintEventArgs e)
        {
            var g = e.Graphics;
            var culture = System.Globalization.CultureInfo.CurrentCulture.DateTimeFormat;
            g.FillRectangle(SystemBrushes.Control, 0, 0, Width, HeaderHeight);
            ControlPaint.DrawScrollButton(g, PreviousArrow, ScrollButton.Left, ButtonState.Flat);
            ControlPaint.DrawScrollButton(g, NextArrow, ScrollButton.Right, ButtonState.Flat);
            var month = MonthNames != null && MonthNames.Length >= 12 ? MonthNames[shown.Month - 1] : culture.GetMonthName(shown.Month);
            TextRenderer.DrawText(g, month + " " + shown.Year, Font, new Rectangle(0, 0, Width, HeaderHeight), SystemColors.ControlText,
                TextFormatFlags.HorizontalCenter | TextFormatFlags.VerticalCenter);
            for (int i = 0; i < 7; i++)
            {
                int d = ((int)FirstDayOfWeek + i) % 7;
                var name = DayNames != null && DayNames.Length >= 7 ? DayNames[d] : culture.AbbreviatedDayNames[d];
                TextRenderer.DrawText(g, name, Font, new Rectangle(DayRectangle(i).X, HeaderHeight, DayRectangle(i).Width, NamesHeight), SystemColors.GrayText,
                    TextFormatFlags.HorizontalCenter | TextFormatFlags.VerticalCenter);
            }
            using (var bold = new Font(Font, FontStyle.Bold))
                for (int i = 0; i < 42; i++)
                {
                    var day = FirstShownDay.AddDays(i);
                    var rect = DayRectangle(i);
                    var marked = recurring.Find(r => r.MonthDay == day.ToString("MMdd"));
                    var back = day == current ? SystemColors.Highlight : marked != null && !marked.BackColor.IsEmpty ? marked.BackColor : BackColor;
                    using (var brush = new SolidBrush(back)) g.FillRectangle(brush, rect);
                    var fore = day == current ? SystemColors.HighlightText : day.Month != shown.Month || day < DateMin.Date || day > DateMax.Date ? SystemColors.GrayText : ForeColor;
                    TextRenderer.DrawText(g, day.Day.ToString(), marked != null ? bold : Font, rect, fore, TextFormatFlags.HorizontalCenter | TextFormatFlags.VerticalCenter);
                    if (day == DateTime.Today) g.DrawRectangle(Pens.Red, rect.X, rect.Y, rect.Width - 1, rect.Height - 1);
                }
            base.OnPaint(e);
        }
    }
}
