using System;
using System.Drawing;
using System.Windows;
using System.Windows.Forms;
using FarPoint.Win.Spread.CellType;
using FarPoint.PluginCalendar.WinForms;
using System.Globalization;


namespace WindowsApplication6
{
	/// <summary>
	/// Calendar sub-editor for date cells.
	/// </summary>
	public class mySpreadCalendar : System.Windows.Forms.Form, ISubEditor
	{
	
		#region Constructor
		public mySpreadCalendar(string[] dayNames, string[] monthNames, string[] shortDayNames, string[] shortMonthNames, string okText, string cancelText, string todayText, DateTimeFormatInfo info, FarPoint.Win.VisualStyles visualStyles)
		{
			// Name arrays shorter than 7 days or 12 months are stored as null, so the calendar and
			// title fall back to their own names.
			this.dayNames = (dayNames != null && dayNames.Length > 6) ? dayNames : null;
			this.monthNames = (monthNames != null && monthNames.Length > 11) ? monthNames : null;
			this.shortDayNames = (shortDayNames != null && shortDayNames.Length > 6) ? shortDayNames : null;
			this.shortMonthNames = (shortMonthNames != null && shortMonthNames.Length > 11) ? shortMonthNames : null;
			this.okText = okText;
			this.cancelText = cancelText;
			this.todayText = todayText;
			dtInfo = info;
			this.FormBorderStyle = FormBorderStyle.FixedSingle;
			this.MaximizeBox = false;
			this.MinimizeBox = false;
			ControlBox = false;
			this.Calendar = new FarPoint.PluginCalendar.WinForms.FpCalendar();
			this.BtnOk = new FarPoint.Win.FpButton();
			this.BtnCancel = new FarPoint.Win.FpButton();
			this.BtnToday = new FarPoint.Win.FpButton();
			((FarPoint.Win.ElementWithButtons)Calendar.GetMonthElement()).VisualStyles = visualStyles;
			((FarPoint.Win.ElementWithButtons)Calendar.GetYearElement()).VisualStyles = visualStyles;
				
			//
			// Calendar
			//
			this.Calendar.FirstDayOfWeek = info.FirstDayOfWeek;
			this.Calendar.MultiSelect = false;
			this.Calendar.Location = new System.Drawing.Point(0, 0);
			this.Calendar.Size = new System.Drawing.Size(200, 200);
			this.Calendar.SingleLineHeader = FarPoint.PluginCalendar.WinForms.SingleLineHeader.Year;
			// Only the short day names reach the calendar grid; the full day names are used for
			// the title text alone.
			this.Calendar.DayNames = (shortDayNames != null && shortDayNames.Length > 6) ? shortDayNames : null;
			this.Calendar.MonthNames = this.monthNames;
			// The "1225" recurring element paints 25 December red in every year shown.
			FarPoint.PluginCalendar.WinForms.RecurringDateElement redElement = new FarPoint.PluginCalendar.WinForms.RecurringDateElement("1225");
			redElement.BackColor = System.Drawing.Color.Red;
			this.Calendar.AddRecurringDateElement(redElement);

			//
			// BtnOk
			//
			this.BtnOk.Location = new System.Drawing.Point(5, 205);
			this.BtnOk.Size = new System.Drawing.Size(60, 22);
			this.BtnOk.VisualStyles = visualStyles;
			this.BtnOk.Click += new System.EventHandler(this.OK_Clicked);

			//
			// BtnCancel
			//
			this.BtnCancel.Location = new System.Drawing.Point(135, 205);
			this.BtnCancel.Size = new System.Drawing.Size(60, 22);
			this.BtnCancel.VisualStyles = visualStyles;
			this.BtnCancel.Click += new System.EventHandler(this.Cancel_Clicked);

			//
			// BtnToday
			//
			this.BtnToday.Location = new System.Drawing.Point(70, 205);
			this.BtnToday.Size = new System.Drawing.Size(60, 22);
			this.BtnToday.VisualStyles = visualStyles;
			this.BtnToday.Click += new System.EventHandler(this.Today_Clicked);

			this.BtnCancel.Text = cancelText;
			this.BtnOk.Text = okText;
			this.BtnToday.Text = todayText;
			this.BtnToday.ForeColor = System.Drawing.Color.Red;

			//
			// mySpreadCalendar
			//
			this.Controls.Add(this.Calendar);
			this.Controls.Add(this.BtnOk);
			this.Controls.Add(this.BtnCancel);
			this.Controls.Add(this.BtnToday);
			this.Calendar.DaySelected += new FarPoint.PluginCalendar.WinForms.DaySelectedEventHandler(this.Calendar_DaySelected);
			this.Calendar.MonthChanged += new FarPoint.PluginCalendar.WinForms.MonthChangedEventHandler(this.Calendar_MonthChanged);
			this.Calendar.YearChanged += new FarPoint.PluginCalendar.WinForms.YearChangedEventHandler(this.Calendar_YearChanged);
			this.Calendar.DoubleClick += new EventHandler(this.Calendar_DoubleClicked);
			
			//Set minimum date as per Japanese culture.
            if(dtInfo.Calendar is JapaneseCalendar)
				this.Calendar.DateMin = new DateTime(1868, 9, 8);		

			// Writing names into dtInfo changes the caller's DateTimeFormatInfo, so it must not be
			// read-only.
			if(this.dayNames != null)	
				dtInfo.DayNames = this.dayNames;
			if(this.monthNames != null)
			{
				// DateTimeFormatInfo.MonthNames needs 13 entries, so the given 12 are copied and
				// the 13th is left empty.
				string[] newMonthNames = new string[13];
				for(int i = 0; i < 12; i++)
					newMonthNames[i] = this.monthNames[i];
				newMonthNames[12] = "";
				dtInfo.MonthNames = newMonthNames;
			}
			// The title always shows today's date in the long pattern, not the selected date.
			this.Text = DateTime.Now.ToString("dddd, MMMM dd yyyy", dtInfo);

		}
		
		
		/// <summary>
		/// OK and a day double-click raise ValueChanged and then CloseUp; Cancel raises only
		/// CloseUp.
		/// </summary>
		public event EventHandler ValueChanged;
		public event EventHandler CloseUp;
		

		#endregion Constructor

		#region Events

		/// <summary>
		/// Set current date into calendar.
		/// </summary>
		/// <param name="sender">The sender object.</param>
		/// <param name="e">Event Arguments.</param>
		private void Today_Clicked(object sender, System.EventArgs e)
		{
			// This only moves the selection to today; nothing is committed until OK or a
			// double-click.
			Calendar.CurrentDate = System.DateTime.Today;			
		}

		/// <summary>
		/// Generates a ValueChanged and CloseUP events for the editor control.
		/// </summary>
		/// <param name="sender">The object sending the event.</param>
		/// <param name="e">Event arguments.</param>
		private void OK_Clicked(object sender, System.EventArgs e)
		{
			// Select the value the ValueChanged event.
			if(ValueChanged != null)
				this.ValueChanged(this, System.EventArgs.Empty);
			
			// Generate the CloseUp event.
			if(CloseUp != null)
				this.CloseUp(this, System.EventArgs.Empty);			
		}

		/// <summary>
		/// Select the value on Double Click of the date.
		/// </summary>
		/// <param name="sender">Object in which event is raised.</param>
		/// <param name="e">The Event Argument.</param>
		private void Calendar_DoubleClicked(object sender, EventArgs e)
		{
			// Only a double-click on a day element in Normal state commits; double-clicks on
			// headers or other day states are ignored.
			FarPoint.Win.IElement element = Calendar.GetElementUnderMouse();
			if(element is DayElement)
				if(element.State == FarPoint.Win.ElementState.Normal)
				{
					// Select the value the ValueChanged event.
					if(ValueChanged != null)
						this.ValueChanged(this, System.EventArgs.Empty);
					
					// Generate the CloseUp event.
					if(CloseUp != null)
						this.CloseUp(this, System.EventArgs.Empty);	
				}
		}
		/// <summary>
		/// Generates a CloseUp event for the editor control.
		/// </summary>
		/// <param name="sender">The sender object.</param>
		/// <param name="e">Event Arguments.</param>
		private void Cancel_Clicked(object sender, System.EventArgs e)
		{
			// Generate the Close event.
			if(CloseUp != null)
				this.CloseUp(this, System.EventArgs.Empty);			
		}

		/// <summary>
		/// Sets the date as per the day selected in Calendar.
		/// </summary>
		/// <param name="sender">The sender object.</param>
		/// <param name="e">The event argument.</param>
		private void Calendar_DaySelected(object sender, DaySelectedEventArgs e)
		{
			DateTime dt = e.SelectedDate;
			// DateMin and DateMax are inclusive bounds; a day outside them is rejected by
			// cancelling the event.
			if(DateTime.Compare(dt, Calendar.DateMin) < 0 ||
				DateTime.Compare(dt, Calendar.DateMax) > 0)
				e.Cancel = true;
			else
			{
				if(dayNames != null)				
					dtInfo.DayNames = dayNames;
				if(monthNames != null)
				{
					string[] newMonths = new string[13];
					for(int i = 0; i < monthNames.Length; i++)
						newMonths[i] = monthNames[i];
					newMonths[12] = "";
					dtInfo.MonthNames = newMonths;
				}					
				// The title is refreshed from the current time, so it does not follow the picked
				// day.
				this.Text = DateTime.Now.ToString("dddd, MMMM dd yyyy", dtInfo);
			}
		}
		
		/// <summary>
		/// Sets the year value of the date selected.
		/// </summary>
		/// <param name="sender">The sender object.</param>
		/// <param name="e">The event argument.</param>
		private void Calendar_YearChanged(object sender, YearChangedEventArgs e)
		{
			DateTime selected = Calendar.CurrentDate;
			
			// The day is clamped to the new month length, so day 29 of February moving to a
			// non-leap year becomes day 28.
			int day = selected.Day;
			int daysInNewMonth;
			daysInNewMonth = DateTime.DaysInMonth(e.NewYear, Calendar.CurrentDate.Month);
			
			if(day > daysInNewMonth)
				day = daysInNewMonth;
			DateTime dtNew = new DateTime(e.NewYear, Calendar.Month, day);
			Calendar.CurrentDate = dtNew;
			
			if(dayNames != null)				
				dtInfo.DayNames = dayNames;
			if(monthNames != null)
			{
				string[] newMonths = new string[13];
				for(int i = 0; i < monthNames.Length; i++)
					newMonths[i] = monthNames[i];
				newMonths[12] = "";
				dtInfo.MonthNames = newMonths;
			}
			this.Text = DateTime.Now.ToString("dddd, MMMM dd yyyy", dtInfo);
		} 

		/// <summary>
		/// Sets the month value of the date selected.
		/// </summary>
		/// <param name="sender">The sender object.</param>
		/// <param name="e">The event argument.</param>
		private void Calendar_MonthChanged(object sender, MonthChangedEventArgs e)
		{
			DateTime selected = Calendar.CurrentDate;
			// Clamping keeps the date valid, so day 31 moving to a 30-day month becomes day 30.
			int day = selected.Day;
			int daysInNewMonth;
			daysInNewMonth = DateTime.DaysInMonth(Calendar.Year, e.NewMonth);
			if(day > daysInNewMonth)
				day = daysInNewMonth;
			DateTime dtNew = new DateTime(Calendar.Year, e.NewMonth, day);
			Calendar.CurrentDate = dtNew;

			if(dayNames != null)				
				dtInfo.DayNames = dayNames;
			if(monthNames != null)
			{
				string[] newMonths = new string[13];
				for(int i = 0; i < monthNames.Length; i++)
					newMonths[i] = monthNames[i];
				newMonths[12] = "";
				dtInfo.MonthNames = newMonths;
			}
			this.Text = DateTime.Now.ToString("dddd, MMMM dd yyyy", dtInfo);
		}

		#endregion Events

		#region Method
		/// <summary>
		/// Gets the editor's display location.
		/// </summary>
		/// <param name="rect">Editing cell's bounds.</param>
		/// <returns>Top left point of the editor, centered on the primary screen.</returns>
		public System.Drawing.Point GetLocation(Rectangle rect)
		{
			// The cell bounds are ignored and the editor is centred on the primary screen's
			// working area. With a 1920x1040 area and the 206x260 preferred size, X = 960 - 103 =
			// 857 and Y = 520 - 130 = 390.
			System.Drawing.Point location = new System.Drawing.Point();
			System.Drawing.Size size = this.GetPreferredSize();
			Rectangle workingArea = System.Windows.Forms.Screen.PrimaryScreen.WorkingArea;
			location.Y = workingArea.Height/2 - size.Height/2;
			location.X = (System.Windows.Forms.Screen.PrimaryScreen.WorkingArea.Width/2 - size.Width/2);
			return location;
		}		
		#endregion Methods

		#region Public Properties
		/// <summary>
		/// Get/set the days names for calendar.
		/// </summary>
		internal string[] DayNames
		{
			get
			{
				return Calendar.DayNames;
			}
			set
			{
				Calendar.DayNames = value;
			}			
		}		
		/// <summary>
		/// Get/set the month names for calendar.
		/// </summary>
		internal string[] MonthNames
		{
			get
			{
				return Calendar.MonthNames;
			}
			set
			{
				Calendar.MonthNames = value;
			}
		}
		/// <summary>
		/// Set minimum date selectable.
		/// </summary>
		/// <param name="dt">The date.</param>
		internal void SetMinDate(System.DateTime dt)
		{
			Calendar.DateMin = dt;				
		}
		/// <summary>
		/// Set maximum date selectable.
		/// </summary>
		/// <param name="dt">The date.</param>
		internal void SetMaxDate(System.DateTime dt)
		{
			Calendar.DateMax = dt;		
		}

		#endregion Public Properties

		#region ICell Interface Implementation
		#region ISubEditor Interface Implementation
		/// <summary>
		/// Returns the control used to edit the cell.
		/// </summary>
		/// <returns>Control used to edit the cell.</returns>
		public Control GetSubEditorControl()
		{
			// The form itself is the pop-up editor control.
			return this;
		}
		
		/// <summary>
		/// Gets the current value of the editing control.
		/// </summary>
		/// <returns>Value of the editing control.</returns>
		public object GetValue()
		{
			// This returns whatever date is current, even if the user never picked one.
			return Calendar.CurrentDate;
		}
		
		/// <summary>
		/// Sets the edit control with the default or the appropriate value.
		/// </summary>
		/// <param name="value">Value to render in the editing cell.</param>
		public void SetValue(object value)
		{	
            DateTime dt;
			// A DateTime is used as-is. Any other non-empty value is parsed with the current
			// culture. Null, empty or unparsable input falls back to the current date and time,
			// including the time of day.
			if(value is DateTime)
				dt = (DateTime) value;
			else if(value != null && value.ToString().Length > 0)
			{
				try
				{
                    dt = DateTime.Parse(value.ToString(), System.Globalization.CultureInfo.CurrentCulture);
				}
				catch
				{
					dt = DateTime.Now;
				}
			}
			else
				dt = DateTime.Now;		
			// Values later than DateMax become one day before DateMax. Values earlier than DateMin
			// become DateMin itself.
			if(DateTime.Compare(dt, Calendar.DateMax) > 0)
				dt = Calendar.DateMax.AddDays(-1);
			else if(DateTime.Compare(Calendar.DateMin, dt) > 0)
                dt = Calendar.DateMin;
            Calendar.CurrentDate = dt;
			if(dayNames != null)				
				dtInfo.DayNames = dayNames;
			if(monthNames != null)
			{
				string[] newMonths = new string[13];
				for(int i = 0; i < monthNames.Length; i++)
					newMonths[i] = monthNames[i];
				newMonths[12] = "";
				dtInfo.MonthNames = newMonths;
			}
			this.Text = DateTime.Now.ToString("dddd, MMMM dd yyyy", dtInfo);
		}
		
		/// <summary>
		/// Gets the preferred size of the editor.
		/// </summary>
		/// <returns>Required size.</returns>
		public System.Drawing.Size GetPreferredSize()
		{
			// This covers the 200x200 calendar and the button row ending at y = 227, plus room for
			// the form border and caption.
			return new Size(206, 260);
		}
		#endregion ISubEditor Interface Implementation
		#endregion ICell Interface Implementation

		#region Private Declarations
		private string[] dayNames;
		private string[] monthNames;
		private string[] shortDayNames;
		private string[] shortMonthNames;
		DateTimeFormatInfo dtInfo;
		string okText, cancelText, todayText;		
		/// <summary>
		/// Calendar object.
		/// </summary>
		private FarPoint.PluginCalendar.WinForms.FpCalendar Calendar;
		/// <summary>
		/// OK Button.
		/// </summary>
		private FarPoint.Win.FpButton BtnOk;
		/// <summary>
		/// Cancel button.
		/// </summary>
		private FarPoint.Win.FpButton BtnCancel;
		/// <summary>
		/// Today button.
		/// </summary>
		private FarPoint.Win.FpButton BtnToday;
		#endregion Private Declarations
	}
}
