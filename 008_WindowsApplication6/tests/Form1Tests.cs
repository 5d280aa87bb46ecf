/*
 * Drives the form's date cells the way a user would, by invoking the grid's protected mouse and
 * key handlers through reflection, and checks the value the pop-up calendar leaves in each cell.
 * The constructor shows a fresh Form1 and takes the calendar from the cell type of the sheet's
 * default style, so cells without their own type share that one editor. Tests open it with the
 * drop-down button or F4, choose a date by double click, arrow, CurrentDate or the Today button,
 * and finish with Ok, Cancel or Enter. Tests run one at a time, as each shows a real window and
 * pumps its messages.
 */
using System;
using System.Drawing;
using System.Globalization;
using System.Reflection;
using System.Windows.Forms;
using FarPoint.PluginCalendar.WinForms;
using FarPoint.Win.Spread;
using FarPoint.Win.Spread.CellType;
using Xunit;

[assembly: CollectionBehavior(DisableTestParallelization = true)]

namespace WindowsApplication6.Tests
{
    /// <summary>Date cells whose pop-up editor is the form's own mySpreadCalendar.</summary>
    public class Form1Tests : IDisposable
    {
        /// <summary>
        /// xUnit builds a new instance for each test, so every test starts from its own form and
        /// sheet.
        /// </summary>
        private readonly Form1 form = new Form1();
        private readonly FpSpread spread;
        private readonly mySpreadCalendar editor;

        public Form1Tests()
        {
            form.Show();
            // Show creates the window and DoEvents handles its pending messages, so the grid has a
            // layout before any test reads cell rectangles from it.
            Application.DoEvents();
            spread = Field<FpSpread>(form, "fpSpread1");
            // The cast throws unless the default style's cell type is a DateTimeCellType whose
            // SubEditor is a mySpreadCalendar.
            editor = (mySpreadCalendar)((DateTimeCellType)spread.ActiveSheet.DefaultStyle.CellType).SubEditor;
        }

        public void Dispose()
        {
            // The editor is released on its own, before the form that hosts the grid.
            editor.Dispose();
            form.Dispose();
        }

        /// <summary>
        /// Reads a non-public instance field by name; a misspelt name makes GetField return null,
        /// and the call then throws NullReferenceException.
        /// </summary>
        private static T Field<T>(object owner, string name) =>
            (T)owner.GetType().GetField(name, BindingFlags.NonPublic | BindingFlags.Instance).GetValue(owner);

        /// <summary>
        /// The method is looked up on Control, but Invoke on a virtual method runs the most derived
        /// override, so the grid's own handler receives the event.
        /// </summary>
        private static void Raise(Control control, string method, EventArgs e) =>
            typeof(Control).GetMethod(method, BindingFlags.NonPublic | BindingFlags.Instance).Invoke(control, new object[] { e });

        /// <summary>A click on the cell's drop-down button.</summary>
        private void OpenWithButton(int row, int column)
        {
            var cell = spread.GetCellRectangle(0, 0, row, column);
            // The click lands four pixels in from the cell's right edge, at half its height; for a
            // cell at X 100 and 80 pixels wide that is x 176.
            Raise(spread, "OnMouseDown", new MouseEventArgs(MouseButtons.Left, 1, cell.Right - 4, cell.Y + cell.Height / 2, 0));
        }

        /// <summary>
        /// Fetched again on every use, from the editor's non-public field.
        /// </summary>
        private FpCalendar Calendar => Field<FpCalendar>(editor, "Calendar");

        /// <summary>Types text into a cell as a user does: a click on it, the keys, then Enter.</summary>
        private void Type(int row, int column, string text)
        {
            var cell = spread.GetCellRectangle(0, 0, row, column);
            // Three pixels inside the top-left corner makes the cell active and stays clear of the
            // drop-down button at its right.
            Raise(spread, "OnMouseDown", new MouseEventArgs(MouseButtons.Left, 1, cell.X + 3, cell.Y + 3, 0));
            // A key press of the first character starts editing; the next line then replaces the
            // editor's whole text, so that character is not doubled.
            typeof(Control).GetMethod("OnKeyPress", BindingFlags.NonPublic | BindingFlags.Instance).Invoke(spread, new object[] { new KeyPressEventArgs(text[0]) });
            spread.EditingControl.Text = text;
            // Enter sent through ProcessCmdKey ends the edit and commits the text; the Message
            // argument is an empty default.
            typeof(FpSpread).GetMethod("ProcessCmdKey", BindingFlags.NonPublic | BindingFlags.Instance).Invoke(spread, new object[] { new Message(), Keys.Enter });
        }

        [Fact]
        public void TypedTextGoesThroughTheCalendarsSetValue()
        {
            Type(2, 1, "1/5/2027");
            // Text that is not a date; the test expects today's date to be stored in its place.
            Type(3, 1, "hello");

            Assert.Equal(new DateTime(2027, 1, 5), spread.ActiveSheet.Cells[2, 1].Value);
            Assert.Equal(DateTime.Today, spread.ActiveSheet.Cells[3, 1].Value);
            // No editing control remains once Enter has committed the second cell.
            Assert.Null(spread.EditingControl);
        }

        [Fact]
        public void ADoubleClickOnADayCommitsIt()
        {
            // The starting value decides which month the calendar opens on.
            spread.ActiveSheet.Cells[4, 1].Value = new DateTime(2007, 3, 14);
            OpenWithButton(4, 1);
            // The fourth week of March 2007, Wednesday: the 21st.
            var day = new MouseEventArgs(MouseButtons.Left, 1, 100, 38 + 27 * 3 + 10, 0);
            Raise(Calendar, "OnMouseDown", day);
            // Two mouse-downs at the same point in quick succession make the double click.
            Raise(Calendar, "OnMouseDown", day);

            Assert.Equal(new DateTime(2007, 3, 21), spread.ActiveSheet.Cells[4, 1].Value);
            Assert.False(editor.Visible);
        }

        [Fact]
        public void OkAfterTheNextMonthArrowStoresThatMonthsDate()
        {
            // A December date, so the next-month arrow crosses the year: 14 December 2007 becomes
            // 14 January 2008, keeping the day.
            spread.ActiveSheet.Cells[5, 1].Value = new DateTime(2007, 12, 14);
            OpenWithButton(5, 1);
            // A point ten pixels in from the calendar's top-right corner.
            Raise(Calendar, "OnMouseDown", new MouseEventArgs(MouseButtons.Left, 1, Calendar.Width - 10, 10, 0));
            Field<Button>(editor, "BtnOk").PerformClick();

            Assert.Equal(new DateTime(2008, 1, 14), spread.ActiveSheet.Cells[5, 1].Value);
        }

        [Fact]
        public void PickingADateAndOkSetsItInTheCellInItsFormat()
        {
            OpenWithButton(3, 2);
            Assert.True(editor.Visible);

            // Sets the calendar's date directly instead of clicking a day.
            Calendar.CurrentDate = new DateTime(2007, 3, 14);
            Field<Button>(editor, "BtnOk").PerformClick();

            Assert.Equal(new DateTime(2007, 3, 14), spread.ActiveSheet.Cells[3, 2].Value);
            // The cell's text follows the current culture's short date pattern, such as 3/14/2007
            // under en-US.
            Assert.Equal(new DateTime(2007, 3, 14).ToString("d", CultureInfo.CurrentCulture), spread.ActiveSheet.Cells[3, 2].Text);
            Assert.False(editor.Visible);
        }

        [Fact]
        public void TodaySetsTodaysDate()
        {
            spread.ActiveSheet.Cells[1, 1].Value = new DateTime(2001, 1, 2);
            // A click inside the cell's top-left corner makes it the active cell without opening
            // the editor.
            Raise(spread, "OnMouseDown", new MouseEventArgs(MouseButtons.Left, 1, spread.GetCellRectangle(0, 0, 1, 1).X + 3, spread.GetCellRectangle(0, 0, 1, 1).Y + 3, 0));
            // F4 opens the editor from the keyboard, and the calendar starts on the cell's stored
            // date.
            Raise(spread, "OnKeyDown", new KeyEventArgs(Keys.F4));
            Assert.Equal(new DateTime(2001, 1, 2), Calendar.CurrentDate);

            Field<Button>(editor, "BtnToday").PerformClick();
            // Ok after Today commits the date that Today put on the calendar.
            Field<Button>(editor, "BtnOk").PerformClick();

            Assert.Equal(DateTime.Today, spread.ActiveSheet.Cells[1, 1].Value);
        }

        [Fact]
        public void CancelLeavesTheCellAsItWas()
        {
            spread.ActiveSheet.Cells[0, 0].Value = new DateTime(2005, 6, 7);
            OpenWithButton(0, 0);
            Calendar.CurrentDate = new DateTime(2010, 1, 1);
            // Cancel comes after the calendar was moved to a different date.
            Field<Button>(editor, "BtnCancel").PerformClick();

            Assert.Equal(new DateTime(2005, 6, 7), spread.ActiveSheet.Cells[0, 0].Value);
            Assert.False(editor.Visible);
        }
    }
}
