/*
 * Drives a Windows Forms SheetView demo form through its own menu and checks what the grid, list
 * box and label show afterwards. Each test gets a freshly shown form from the constructor, which
 * Dispose closes. Pick clicks a menu leaf by its text while a timer answers every modal form that
 * opens. Type, Key and Raise feed mouse and key input straight to the FpSpread's non-public
 * handlers. Parallel runs are disabled for the assembly, so only one test's form, dialogs and
 * current directory are in play at once.
 */
using System;
using System.Collections.Generic;
using System.Drawing;
using System.IO;
using System.Linq;
using System.Reflection;
using System.Windows.Forms;
using FarPoint.Win.Spread;
using FarPoint.Win.Spread.Model;
using Xunit;

[assembly: CollectionBehavior(DisableTestParallelization = true)]

namespace examplesCSharp.Tests
{
    /// <summary>
    /// The SheetView tour as 002's launcher opens it: its own menu items, the answers to the boxes
    /// and file dialogs they open, and what the grid, list and label show after. It reads
    /// ..\..\bin\ from 001's src folder, as from 002's where the start runs it.
    /// </summary>
    public class SViewFormTests : IDisposable
    {
        /// <summary>
        /// xUnit builds a new class instance for each test, so every test starts from an untouched
        /// form.
        /// </summary>
        private readonly SViewForm form = new SViewForm();
        /// <summary>
        /// Read once in the constructor; Sheet below follows whichever sheet of it is active.
        /// </summary>
        private readonly FpSpread spread;

        /// <summary>
        /// Runs once before the first test. Relative paths given to Pick are resolved through
        /// GetFullPath against this directory, for example a base directory ending in
        /// tests/bin/Debug/ climbs to the folder that holds tests and enters its src.
        /// </summary>
        static SViewFormTests() =>
            Directory.SetCurrentDirectory(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "../../../src"));

        public SViewFormTests()
        {
            // DoEvents drains the messages Show queued, so the form is laid out before any cell
            // rectangle is measured.
            form.Show();
            Application.DoEvents();
            spread = Field<FpSpread>("fpSpread1");
        }

        public void Dispose() => form.Dispose();

        /// <summary>
        /// Read on every use, so after a menu item adds or switches sheets the assertions see the
        /// new active sheet.
        /// </summary>
        private SheetView Sheet => spread.ActiveSheet;
        private string Label => Field<Label>("label1").Text;
        /// <summary>
        /// A snapshot of the list box items as strings at the moment of reading.
        /// </summary>
        private string[] List => Field<ListBox>("listBox1").Items.Cast<object>().Select(item => item.ToString()).ToArray();

        /// <summary>
        /// GetField returns null for an unknown name, and the call then throws a
        /// NullReferenceException, so a renamed field fails loudly.
        /// </summary>
        private T Field<T>(string name) =>
            (T)typeof(SViewForm).GetField(name, BindingFlags.NonPublic | BindingFlags.Instance).GetValue(form);

        /// <summary>
        /// Flattens the menu tree depth first and keeps only items with no children, so Pick can
        /// reach entries at any depth but never a submenu header.
        /// </summary>
        private static IEnumerable<MenuItem> Leaves(Menu menu) =>
            menu.MenuItems.Cast<MenuItem>().SelectMany(item => item.MenuItems.Count == 0 ? new[] { item } : Leaves(item));

        /// <summary>Picks a menu item by its text, answering each box it opens with Yes and each file dialog with the file given.</summary>
        private void Pick(string text, string file = null)
        {
            // A Forms timer ticks on the UI thread's message loop, which keeps pumping while a
            // modal box is up. The tick can therefore answer boxes opened while PerformClick is
            // still blocked.
            using (var timer = new Timer { Interval = 50 })
            {
                timer.Tick += (s, e) =>
                {
                    // ToList copies the list first, because clicking a button closes its form and
                    // changes OpenForms during the loop.
                    foreach (var dialog in Application.OpenForms.Cast<Form>().Where(f => f.Modal).ToList())
                    {
                        var controls = new List<Control>();
                        // Depth-first walk that gathers every control nested in the dialog, at any
                        // level.
                        var pending = new Stack<Control>(new[] { (Control)dialog });
                        while (pending.Count > 0) { var c = pending.Pop(); controls.Add(c); foreach (Control k in c.Controls) pending.Push(k); }
                        // The first editable combo box takes the full path of file. If such a box
                        // exists while file is null, GetFullPath throws.
                        var name = controls.OfType<ComboBox>().FirstOrDefault(c => c.DropDownStyle == ComboBoxStyle.DropDown);
                        if (name != null) name.Text = Path.GetFullPath(file);
                        // Prefers a button reading Yes, Open or Save once its access-key ampersand
                        // is removed; otherwise it clicks the first button the walk found.
                        var buttons = controls.OfType<Button>().ToList();
                        (buttons.FirstOrDefault(b => new[] { "Yes", "Open", "Save" }.Contains(b.Text.Replace("&", ""))) ?? buttons.First()).PerformClick();
                    }
                };
                // Started before the click because the item's handler may not return until its
                // dialog is answered.
                timer.Start();
                Leaves(form.Menu).First(item => item.Text == text).PerformClick();
                Application.DoEvents();
            }
        }

        /// <summary>
        /// Calls a protected On* handler directly with the given arguments, as if the input had
        /// arrived from the window.
        /// </summary>
        private void Raise(string method, EventArgs e) =>
            typeof(FpSpread).GetMethod(method, BindingFlags.NonPublic | BindingFlags.Instance).Invoke(spread, new object[] { e });

        /// <summary>
        /// Passes the key to ProcessCmdKey with an empty Message, the path the spread takes for
        /// command keys such as Enter and the arrows.
        /// </summary>
        private void Key(Keys key) =>
            typeof(FpSpread).GetMethod("ProcessCmdKey", BindingFlags.NonPublic | BindingFlags.Instance).Invoke(spread, new object[] { new Message(), key });

        /// <summary>Clicks a cell of the active sheet, types a text into it and ends with Enter.</summary>
        private void Type(int row, int column, string text)
        {
            // The click lands at the cell's centre. A cell at X 40 and Width 60 is hit at x 70.
            var cell = spread.GetCellRectangle(0, 0, row, column);
            var at = new MouseEventArgs(MouseButtons.Left, 1, cell.X + cell.Width / 2, cell.Y + cell.Height / 2, 0);
            Raise("OnMouseDown", at);
            Raise("OnMouseUp", at);
            // The first character starts editing; the editor then gets the whole text and Enter
            // commits it. Empty text throws at text[0].
            Raise("OnKeyPress", new KeyPressEventArgs(text[0]));
            spread.EditingControl.Text = text;
            Key(Keys.Enter);
        }

        [Fact]
        public void NewSheetByNameIsAddedAndMadeActive()
        {
            // Checks that one sheet is added, named TestView with four rows, and that it becomes
            // the active one.
            Pick("SheetView(String)");
            Assert.Equal(2, spread.Sheets.Count);
            Assert.Equal("TestView", Sheet.SheetName);
            Assert.Equal(4, Sheet.RowCount);
        }

        [Fact]
        public void RangesAreCopiedMovedAndSwapped()
        {
            // The three picks act in turn on the sheet the previous one left, so their order
            // matters.
            Pick("CopyRange");
            Assert.Equal("Copy", Sheet.Cells[4, 0].Text);
            Pick("MoveRange");
            Assert.Equal("Test Move", Sheet.Cells[4, 1].Text);
            Assert.Equal("", Sheet.Cells[0, 0].Text);
            Pick("SwapRange");
            Assert.Equal(4, Convert.ToInt32(Sheet.GetValue(0, 0)));
            Assert.Equal(1, Convert.ToInt32(Sheet.GetValue(3, 2)));
        }

        [Fact]
        public void BoundRelationsExpandIntoChildViewsThatKnowTheirParent()
        {
            Pick("ExpandRow");
            Assert.Equal(new[] { "True" }, List);
            Pick("ParentRelationName/ParentRowIndex");
            Assert.Contains("City/State", Label);
            Assert.EndsWith("1", Label);
        }

        [Fact]
        public void ChildViewsAreFoundOnTheActiveSheetTwoAndThreeLevelsDown()
        {
            // FindChildView is run after a second sheet is made active, to show it searches the
            // active sheet.
            Pick("SheetView(String)");
            Pick("FindChildView");
            Assert.Equal("76 - 80 - 85", Label);
            // Cleared so the second assertion cannot pass on the first pick's text.
            Field<Label>("label1").Text = "";
            Pick("FindChildView (三层)");
            Assert.Equal("76 - 80 - 85", Label);
        }

        [Fact]
        public void ValuesTheBoundDataRefusesAreNotStoredAndANumberIs()
        {
            Pick("ExpandRow");
            // Both "GA" and "2" leave the stored value at 0; only "2003" is kept.
            Type(0, 2, "GA");
            Assert.Equal(0, Convert.ToInt32(Sheet.GetValue(0, 2)));
            Type(0, 2, "2");
            Assert.Equal(0, Convert.ToInt32(Sheet.GetValue(0, 2)));
            Type(0, 2, "2003");
            Assert.Equal(2003, Convert.ToInt32(Sheet.GetValue(0, 2)));
            // Boston's Owner, in the child sheet under Williams, takes no ID that no customer has.
            var child = Sheet.GetChildView(1, 0);
            var parent = spread.GetCellRectangle(0, 0, 1, 0);
            // Aims past the child's row header and first column, and below the parent row and the
            // child's column header. With a 40 header and a 60 column, x is parent.X plus 105, in
            // the child's first data row, second column.
            var at = new MouseEventArgs(MouseButtons.Left, 1, parent.X + (int)(child.RowHeader.Columns[0].Width + child.Columns[0].Width) + 5,
                parent.Bottom + (int)child.ColumnHeader.Rows[0].Height + 5, 0);
            Raise("OnMouseDown", at);
            Raise("OnMouseUp", at);
            Raise("OnKeyPress", new KeyPressEventArgs('3'));
            Key(Keys.Enter);
            // The refused entry leaves the child's old value, and the parent row keeps its name.
            Assert.Equal(1, Convert.ToInt32(child.GetValue(0, 1)));
            Assert.Equal("Williams", Sheet.GetValue(1, 0));
        }

        [Fact]
        public void KeysPassOverTheHiddenFirstRow()
        {
            Pick("GetRowVisible");
            // Row 1 is edited so the active cell sits just below the hidden row before Up is
            // pressed.
            Type(1, 0, "seen");
            Key(Keys.Up);
            Assert.Equal(1, Sheet.ActiveRowIndex);
        }

        [Fact]
        public void ClipReadsBackAndTheClipboardPastesWhatWasCopied()
        {
            Pick("GetClip");
            // The clip text separates cells with tabs and rows with CRLF, here two rows of four.
            Assert.Equal("one\ttwo\tthree\tfour\r\nfive\tsix\tseven\teight", List.Last());
            Pick("ClipboardCopy/ClipboardPaste");
            // The pasted 3 by 3 block is filled, while cell (3, 3) just outside it stays empty.
            for (int row = 0; row < 3; row++)
                for (int column = 0; column < 3; column++) Assert.NotEqual("", Sheet.Cells[row, column].Text);
            Assert.Equal("", Sheet.Cells[3, 3].Text);
        }

        [Fact]
        public void SetSizesReadBack()
        {
            Pick("GetColumnWidth");
            Pick("GetRowHeight");
            // Widths come before heights because the list keeps the order of the picks.
            Assert.Equal(new[] { "120", "80" }, List);
        }

        [Fact]
        public void CustomFunctionsAndNamesWorkInFormulas()
        {
            Pick("GetCustomFunction");
            Assert.EndsWith("CUBE", Label);
            Assert.Equal(64.0, Convert.ToDouble(Sheet.GetValue(1, 1)));
            Pick("GetCustomName (String, Int32, Int32)");
            Assert.Equal("Sum(A1,A2)", Label);
            Assert.Equal(20.0, Convert.ToDouble(Sheet.GetValue(1, 1)));
        }

        [Fact]
        public void R1C1FormulasIterateUpToTheMaximum()
        {
            Pick("ReferenceStyle");
            // The formula reads back in R1C1 style once the reference style is switched.
            Assert.Equal("R1C2+R1C3", Sheet.GetFormula(0, 0));
            Assert.Equal(2420.0, Convert.ToDouble(Sheet.GetValue(0, 0)));
        }

        [Fact]
        public void TextFilesLoadAndSaveThroughTheFileDialogs()
        {
            Pick("LoadTextFile (String)", "../../bin/string.txt");
            Assert.Equal("Smith,34,Boston", Sheet.Cells[1, 0].Text);
            var saved = Path.Combine(Path.GetTempPath(), "sview-saved.txt");
            // Deleted first, so the content check can only see what this save wrote.
            File.Delete(saved);
            Pick("SaveTextFile (String)", saved);
            Assert.Contains("Jones", File.ReadAllText(saved));
        }

        [Fact]
        public void OpenExcelLoadsTheFirstSheetOfTheWorkbookChosen()
        {
            var book = Path.Combine(Path.GetTempPath(), "sview-book.xls");
            // The workbook is written by a separate control and disposed before the pick opens the
            // file.
            using (var source = new FpSpread())
            {
                source.Sheets.Add(new SheetView());
                source.ActiveSheet.SetValue(0, 0, "from Excel");
                source.SaveExcel(book);
            }
            Pick("OpenExcel (Int32)", book);
            Assert.Equal("from Excel", Sheet.Cells[0, 0].Text);
        }

        [Fact]
        public void OpenSpreadFileRefusesTheBinaryFormatAndKeepsTheSheet()
        {
            var file = Path.Combine(Path.GetTempPath(), "sview.ss6");
            // Three arbitrary bytes, so the open cannot succeed and the earlier cell value must
            // survive.
            File.WriteAllBytes(file, new byte[] { 1, 2, 3 });
            Sheet.SetValue(0, 0, "kept");
            Pick("OpenSpreadFile", file);
            Assert.Equal("kept", Sheet.Cells[0, 0].Text);
        }

        [Fact]
        public void DataSourceBindsThePatients()
        {
            Pick("DataSource");
            Assert.Equal("Patients", Sheet.DataMember);
            Assert.Equal("Abbott", Sheet.Cells[0, 0].Text);
        }

        [Fact]
        public void SortRowsOrdersByTheSecondColumnDescending()
        {
            Pick("SortRows");
            // The first column after sorting, read top to bottom.
            Assert.Equal(new[] { "O", "W", "S" }, Enumerable.Range(0, 3).Select(row => Sheet.Cells[row, 0].Text));
            Pick("ColumnAutoSorted");
            Assert.EndsWith("0", Label);
            // Resetting auto sort leaves no sort indicator on the first column.
            Assert.Equal(SortIndicator.None, Sheet.Columns[0].SortIndicator);
        }

        [Fact]
        public void HeadersTakeMoreRowsAndTheirAutoText()
        {
            Pick("ColumnHeaderRowCount/RowHeaderColumnCount");
            Assert.Equal(3, Sheet.ColumnHeader.RowCount);
            // With the added header rows, the column's automatic label is the number 1.
            Assert.Equal("1", Sheet.GetColumnLabel(0, 0));
            Pick("GetColumnLabel");
            Assert.Equal("Two", Label);
        }

        [Fact]
        public void SkinAppliedIsTheActiveOne()
        {
            Pick("ActiveSkin");
            Assert.EndsWith("TestSkin", Label);
            Assert.Equal(Color.LightBlue, Sheet.GrayAreaBackColor);
        }

        [Fact]
        public void SecondSelectionIsReadBack()
        {
            Pick("GetSelection");
            // The label holds the second selection's row, column, row count and column count, and
            // (1, 4) lies inside it.
            Assert.EndsWith("0, 3, 2, 2", Label);
            Assert.True(Sheet.IsSelected(1, 4));
        }

        [Fact]
        public void ColumnHiddenAndPageBreakReadBack()
        {
            Pick("GetColumnVisible");
            Assert.EndsWith("False", Label);
            Assert.False(Sheet.Columns[0].Visible);
            Pick("SetColumnPageBreak");
            // The page break set on the column reads back as True.
            Assert.EndsWith("True", Label);
        }

        [Fact]
        public void RaisedEventsReachTheirHandlers()
        {
            Pick("RaiseCellChanged");
            // The list holds a single line, so the handler ran exactly once.
            Assert.Equal(new[] { "CellChanged 事件!!" }, List);
            Pick("RaisePropertyChanged");
            Assert.Equal("PropertyChanged 事件!!", Label);
        }

        [Fact]
        public void ResetGivesTheSheetBackItsDefaults()
        {
            Pick("Reset");
            // Reset fills the list with two 3s and two 500s, and the item after it empties the
            // list again.
            Assert.Equal(new[] { "3", "3", "500", "500" }, List);
            Pick("恢复");
            Assert.Empty(List);
        }
    }
}
