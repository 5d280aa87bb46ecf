// Part of the stand-in for the grid control library (shared/STANDIN.md): the calendar control of the
// library family. The month view is Windows Forms' own MonthCalendar; the calendar keeps the current
// date and its limits, and raises DaySelected, MonthChanged and YearChanged when the user picks a day.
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
        public ElementState State => ElementState.Normal;
        public void OnPaintBackground(Graphics g, Rectangle rect) { }
        public void OnPaint(Graphics g, Rectangle rect) { }
    }

    /// <summary>A date marked every year, given as "MMdd"; the month view shows it in bold.</summary>
    public class RecurringDateElement
    {
        public RecurringDateElement(string monthDay) => MonthDay = monthDay;
        internal string MonthDay { get; }
        public Color BackColor { get; set; }
    }

    public class FpCalendar : UserControl
    {
        // At Mono's default 8.25 pt font a month needs more than the 200 pixels callers give the
        // calendar, and Mono then draws no days; at 8 pt it fits.
        private readonly MonthCalendar view = new MonthCalendar { MaxSelectionCount = 1, Dock = DockStyle.Fill, Font = new Font(FontFamily.GenericSansSerif, 8f) };
        private readonly ElementWithButtons monthElement = new ElementWithButtons(), yearElement = new ElementWithButtons();
        private DateTime current = DateTime.Today;
        private bool setting;

        public FpCalendar()
        {
            Controls.Add(view);
            view.DateSelected += (s, e) => Pick(e.Start);
            view.DoubleClick += (s, e) => OnDoubleClick(e);
        }

        public event DaySelectedEventHandler DaySelected;
        public event MonthChangedEventHandler MonthChanged;
        public event YearChangedEventHandler YearChanged;

        public bool MultiSelect { get; set; }
        public SingleLineHeader SingleLineHeader { get; set; }
        public string[] DayNames { get; set; }
        public string[] MonthNames { get; set; }

        public DayOfWeek FirstDayOfWeek
        {
            get => (DayOfWeek)(((int)view.FirstDayOfWeek + 1) % 7);
            set => view.FirstDayOfWeek = (Day)(((int)value + 6) % 7);
        }

        public DateTime DateMin
        {
            get => view.MinDate;
            set => view.MinDate = value;
        }

        public DateTime DateMax
        {
            get => view.MaxDate;
            set => view.MaxDate = value;
        }

        /// <summary>The date the calendar holds; setting it shows its month.</summary>
        public DateTime CurrentDate
        {
            get => current;
            set
            {
                current = value.Date;
                setting = true;
                view.SetDate(current);
                setting = false;
            }
        }

        public int Year => current.Year;
        public int Month => current.Month;

        public object GetMonthElement() => monthElement;
        public object GetYearElement() => yearElement;

        public void AddRecurringDateElement(RecurringDateElement element)
        {
            int month = int.Parse(element.MonthDay.Substring(0, 2)), day = int.Parse(element.MonthDay.Substring(2, 2));
            view.AddAnnuallyBoldedDate(new DateTime(2000, month, day));
            view.UpdateBoldedDates();
        }

        /// <summary>The day under the mouse, or null where there is none.</summary>
        public IElement GetElementUnderMouse() =>
            view.HitTest(view.PointToClient(Cursor.Position)).HitArea == MonthCalendar.HitArea.Date ? new DayElement() : null;

        /// <summary>A day the user picks: DaySelected may refuse it; a new year or month is told first.</summary>
        private void Pick(DateTime day)
        {
            if (setting) return;
            var args = new DaySelectedEventArgs(day);
            DaySelected?.Invoke(this, args);
            if (args.Cancel)
            {
                CurrentDate = current;
                return;
            }
            var before = current;
            current = day.Date;
            if (day.Year != before.Year) YearChanged?.Invoke(this, new YearChangedEventArgs(day.Year));
            if (day.Month != before.Month) MonthChanged?.Invoke(this, new MonthChangedEventArgs(day.Month));
            CurrentDate = new DateTime(current.Year, current.Month, day.Day);
        }
    }
}
