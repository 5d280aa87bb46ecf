/*
 * Opens each page of the portal by selecting its entry in the main window's navigation tree, then
 * works that page's grid as a user would: it invokes protected mouse, key and scroll handlers by
 * reflection and reads back cell values, cell types, editor state and drawn pixels. A static
 * constructor sets the working directory once, before any test, so the pages find their data; each
 * test then gets a new, shown MainForm, disposed afterwards. Modal dialogs are answered by a
 * WinForms Timer, whose ticks run inside the dialog's message loop. Tests run one at a time, since
 * they share the process's working directory and open real windows.
 */
using System;
using System.Collections.Generic;
using System.Drawing;
using System.IO;
using System.Linq;
using System.Reflection;
using System.Windows.Forms;
using FarPoint.Win.Spread;
using FarPoint.Win.Spread.CellType;
using FarPoint.Win.Spread.Model;
using Xunit;

[assembly: CollectionBehavior(DisableTestParallelization = true)]

namespace FarPoint.Win.ResourcePortal.Tests
{
    /// <summary>
    /// The portal's pages, each opened from the main window's navigation as a user opens it, over
    /// Common/Nwind (found as the program finds it, from its part folder).
    /// </summary>
    public class PortalTests : IDisposable
    {
        /// <summary>
        /// A new main window for each test, as xUnit builds one instance per test.
        /// </summary>
        private readonly MainForm main;

        /// <summary>
        /// Runs once, before the first test instance is built.
        /// </summary>
        static PortalTests()
        {
            // The start runs the program from its part folder, whose ..\Common is the data folder.
            var folder = new DirectoryInfo(AppDomain.CurrentDomain.BaseDirectory);
            while (!Directory.Exists(Path.Combine(folder.FullName, "Common"))) folder = folder.Parent;
            // The working directory is process-wide, so every later test and every relative path a
            // page opens resolves from this folder.
            Environment.CurrentDirectory = Path.Combine(folder.FullName, "011_FarPointWinResourcePortal");
        }

        public PortalTests()
        {
            main = new MainForm();
            main.Show();
            // Lets the window finish its first layout and the initial selection of the first
            // navigation entry.
            Application.DoEvents();
        }

        public void Dispose() => main.Dispose();

        /// <summary>
        /// Unlike a narrower lookup, Public is included too, so designer fields of either
        /// visibility are found; a wrong name makes GetField return null and the call throw.
        /// </summary>
        private static T Field<T>(object owner, string name) =>
            (T)owner.GetType().GetField(name, BindingFlags.NonPublic | BindingFlags.Public | BindingFlags.Instance).GetValue(owner);

        /// <summary>
        /// The overload is chosen from the runtime types of the arguments, so a MouseEventArgs
        /// reaches OnMouseDown(MouseEventArgs) and EventArgs.Empty reaches handlers that take a
        /// plain EventArgs.
        /// </summary>
        private static void Raise(object target, string method, params object[] args) =>
            target.GetType().GetMethod(method, BindingFlags.NonPublic | BindingFlags.Instance, null, args.Select(a => a.GetType()).ToArray(), null).Invoke(target, args);

        private static MouseEventArgs At(FpSpread spread, int row, int column, int dx = 0)
        {
            var cell = spread.GetCellRectangle(0, 0, row, column);
            // With dx above zero the point is dx pixels right of the cell's left edge, otherwise
            // its centre; for a cell at X 50 and 100 wide, dx 0 gives x 100 and dx 20 gives x 70.
            return new MouseEventArgs(MouseButtons.Left, 1, (dx > 0 ? cell.X + dx : cell.X + cell.Width / 2), cell.Y + cell.Height / 2, 0);
        }

        private static void Click(FpSpread spread, int row, int column, int dx = 0)
        {
            Raise(spread, "OnMouseDown", At(spread, row, column, dx));
            Raise(spread, "OnMouseUp", At(spread, row, column, dx));
            // Handles whatever the click posted, such as an editor being shown, before the caller
            // asserts.
            Application.DoEvents();
        }

        /// <summary>
        /// Command keys go through ProcessCmdKey, the path the grid takes for keys like Enter and
        /// the arrows.
        /// </summary>
        private static void Press(FpSpread spread, Keys key) =>
            spread.GetType().GetMethod("ProcessCmdKey", BindingFlags.NonPublic | BindingFlags.Instance).Invoke(spread, new object[] { new Message(), key });

        private static void Enter(FpSpread spread) => Press(spread, Keys.Enter);

        /// <summary>Types text into a cell's editor and presses Enter.</summary>
        private static void Type(FpSpread spread, int row, int column, string text)
        {
            Click(spread, row, column);
            // Turning on EditMode opens the editor without a key press, so the whole text can be
            // set next.
            spread.EditMode = true;
            spread.EditingControl.Text = text;
            Enter(spread);
        }

        /// <summary>Opens a navigation entry and returns the page it shows.</summary>
        private T Open<T>(string entry) where T : Form
        {
            var navigation = Field<TreeView>(main, "navigation");
            // Flattens the top-level entries and their direct children, one level deep, which is
            // where the cell-type entries sit under Cell Types.
            var all = navigation.Nodes.Cast<TreeNode>().SelectMany(n => new[] { n }.Concat(n.Nodes.Cast<TreeNode>()));
            navigation.SelectedNode = all.First(n => n.Text == entry);
            Application.DoEvents();
            // Single throws unless exactly one page of type T is visible after the selection.
            return Field<Panel>(main, "pageArea").Controls.OfType<T>().Single(p => p.Visible);
        }

        private static Color Pixel(FpSpread spread, int x, int y)
        {
            // The whole control is drawn into a bitmap of its own size, so x and y are relative to
            // the grid's top-left corner.
            using (var picture = new Bitmap(spread.Width, spread.Height))
            {
                spread.DrawToBitmap(picture, new Rectangle(0, 0, spread.Width, spread.Height));
                return picture.GetPixel(x, y);
            }
        }

        /// <summary>
        /// Compares ARGB values, since Color equality also weighs whether a colour is a named one,
        /// and Color.Red differs from an equal unnamed red.
        /// </summary>
        private static void SameColor(Color expected, Color actual) => Assert.Equal(expected.ToArgb(), actual.ToArgb());

        [Fact]
        public void SplashStaysForItsMinimumDurationThenFadesAway()
        {
            var splash = new SplashScreen { MinimumDuration = TimeSpan.FromSeconds(1) };
            splash.Show();
            var shown = DateTime.Now;
            // Close blocks in OnClosing until MinimumDuration has passed since the splash was
            // loaded.
            splash.Close();
            // At least 0.9 seconds must pass for the one-second minimum.
            Assert.True(DateTime.Now - shown >= TimeSpan.FromSeconds(0.9));
            Assert.False(splash.Visible);
        }

        [Fact]
        public void NavigationShowsEachPageInsideTheMainWindowAndCellTypeEntriesOpenTheirTab()
        {
            var padding = Open<cellPadding>("Cell Padding");
            // The page is a child control, not a window of its own.
            Assert.False(padding.TopLevel);
            Assert.Same(Field<Panel>(main, "pageArea"), padding.Parent);
            Assert.Equal(SystemColors.ControlText, padding.ForeColor);
            Open<scrollingGrid>("Scrolling Grid");
            // Opening another page hides the one shown before.
            Assert.False(padding.Visible);
            var types = Open<celltypes>("Slider");
            // Slider is entry 18 of the cell-type list, counting BarCode as 0, and that entry's
            // index becomes the active sheet.
            Assert.Equal(18, Field<FpSpread>(types, "fpSpread1").ActiveSheetIndex);
            // The page's label shows its fixed prefix followed by the chosen tab's name.
            Assert.Equal("单元格类型 - Slider", Field<Label>(types, "Label1").Text);
        }

        [Fact]
        public void BordersPricesTheFrameStyleAndMatAndDrawsTheChosenFrame()
        {
            var spread = Field<FpSpread>(Open<Borders>("Borders"), "fpSpread1");
            var sheet = spread.ActiveSheet;
            // Clicking the style cell opens its drop-down, which the grid hosts as an FpCombo
            // child control.
            Click(spread, 0, 1);
            var style = spread.Controls.OfType<FpCombo>().Single();
            style.SelectedIndex = 1;
            Raise(style, "OnSelectionChangeCommitted", EventArgs.Empty);
            // Choosing an item is committed by the selection-change event followed by closing the
            // list.
            Raise(style, "OnDropDownClosed", EventArgs.Empty);
            Assert.IsType<AntiqueBorder>(sheet.Cells[3, 2].Border);
            Assert.Equal(29.98m, sheet.Cells[4, 1].Value);
            // The cell below is the price times 1.15: 29.98 × 1.15 = 34.477, compared to six
            // decimal places.
            Assert.Equal(29.98 * 1.15, (double)sheet.Cells[6, 1].Value, 6);
            Click(spread, 2, 0);
            // Clicking cell (2,0) changes the price to 19.99.
            Assert.Equal(19.99m, sheet.Cells[4, 1].Value);
            // Glossy only highlighted, the list closed without a pick: the price stays Antique's.
            Click(spread, 0, 1);
            style = spread.Controls.OfType<FpCombo>().Single();
            style.SelectedIndex = 2;
            // The list closes without a committed selection, so nothing is chosen.
            Raise(style, "OnDropDownClosed", EventArgs.Empty);
            Assert.Equal(19.99m, sheet.Cells[4, 1].Value);
            Click(spread, 1, 1);
            ((FpColorPicker)spread.EditingControl).Color = Color.Red;
            // Setting the picker's colour ends the edit at once.
            Assert.Null(spread.EditingControl);
            SameColor(Color.Red, (Color)sheet.Cells[1, 1].Value);
            var frame = (AntiqueBorder)sheet.Cells[3, 2].Border;
            Assert.Equal(Color.Red, frame.Color);
            var picture = spread.GetCellRectangle(0, 0, 3, 2);
            // One pixel inside the picture cell's left edge, at half height, is drawn in the
            // frame's colour.
            SameColor(Color.Red, Pixel(spread, picture.X + 1, picture.Y + picture.Height / 2));
            var tax = spread.GetCellRectangle(0, 0, 5, 1);
            // The bottom pixel row of the cell at (5,1) is drawn red as well.
            SameColor(Color.Red, Pixel(spread, tax.X + tax.Width / 2, tax.Bottom - 1));
        }

        [Fact]
        public void BordersLoadsThePictureChosenInTheFileDialog()
        {
            var spread = Field<FpSpread>(Open<Borders>("Borders"), "fpSpread1");
            var file = Path.Combine(Path.GetTempPath(), "portal-frame.bmp");
            // A 40 × 30 bitmap is written to the temporary folder for the dialog to open.
            using (var image = new Bitmap(40, 30)) image.Save(file);
            using (var timer = new Timer { Interval = 100 })
            {
                // Runs while the click below is still blocked in the dialog's modal loop; ticks
                // before the dialog appears do nothing.
                timer.Tick += (s, e) =>
                {
                    var dialog = Application.OpenForms.Cast<Form>().FirstOrDefault(f => f.Modal);
                    if (dialog == null) return;
                    // Stopped first, so the dialog is filled in only once.
                    timer.Stop();
                    var controls = new List<Control>();
                    var pending = new Stack<Control>(new[] { dialog });
                    // Walks the dialog's whole control tree with a stack, collecting every nested
                    // control.
                    while (pending.Count > 0) { var c = pending.Pop(); controls.Add(c); foreach (Control k in c.Controls) pending.Push(k); }
                    // The editable combo box takes the file path as typed text.
                    controls.OfType<ComboBox>().First(c => c.DropDownStyle == ComboBoxStyle.DropDown).Text = file;
                    // The ampersand that marks a mnemonic is removed before comparing the button's
                    // text.
                    controls.OfType<Button>().First(b => b.Text.Replace("&", "") == "Open").PerformClick();
                };
                timer.Start();
                // Returns only after the dialog has closed and the page has handled the chosen
                // file.
                Click(spread, 1, 4);
            }
            // The picture cell now holds an image of the saved bitmap's size.
            Assert.Equal(new Size(40, 30), ((Image)spread.ActiveSheet.Cells[3, 2].Value).Size);
        }

        [Fact]
        public void ComboTabCopiesTheTextTheItemDataOrTheIndexChosen()
        {
            var page = Open<celltypes>("ComboBox");
            var spread = Field<FpSpread>(page, "fpSpread1");
            // Each tuple is a row, the index picked in its combo and the value expected in the
            // next column; the cast to object lets a string and an int share the array's element
            // type.
            foreach (var (row, pick, expected) in new[] { (1, 2, (object)"Grapes"), (3, 2, "GA"), (5, 3, 3) })
            {
                Click(spread, row, 1);
                var combo = spread.Controls.OfType<FpCombo>().Single();
                combo.SelectedIndex = pick;
                Raise(combo, "OnSelectionChangeCommitted", EventArgs.Empty);
                Raise(combo, "OnDropDownClosed", EventArgs.Empty);
                Assert.Equal(expected, spread.ActiveSheet.Cells[row, 2].Value);
            }
        }

        [Fact]
        public void ProgressTabAnimatesItsBarInFiveStepsAndRecoloursIt()
        {
            var sheet = Field<FpSpread>(Open<celltypes>("Progress"), "fpSpread1").ActiveSheet;
            var start = DateTime.Now;
            while (Convert.ToInt32(sheet.Cells[1, 3].Value) == 33 && DateTime.Now - start < TimeSpan.FromSeconds(3)) Application.DoEvents();
            // The first step takes the bar from 33 to 38.
            Assert.Equal(38, sheet.Cells[1, 3].Value);
            Assert.Equal(Color.Yellow, ((ProgressCellType)sheet.Cells[1, 3].CellType).FillColor);
            Open<celltypes>("Text");
            // Once another tab is shown, the progress timer is stopped.
            Assert.False(Field<Timer>(Open<celltypes>("Text"), "progTimer").Enabled);
        }

        [Fact]
        public void SliderTabCopiesTheSliderValueIntoTheCellOnItsLeft()
        {
            var spread = Field<FpSpread>(Open<celltypes>("Slider"), "fpSpread1");
            var track = spread.GetCellRectangle(0, 0, 1, 1);
            // Clicking halfway along the track sets the slider to 50.
            Click(spread, 1, 1, track.Width / 2);
            var slider = (FpSlider)spread.EditingControl;
            Assert.Equal(50, spread.ActiveSheet.Cells[1, 0].Value);
            slider.Value = 70;
            // The left-hand cell follows the slider while it is still being edited, before any
            // commit.
            Assert.Equal(70, spread.ActiveSheet.Cells[1, 0].Value);
            Enter(spread);
            // Enter then stores the slider's value in its own cell.
            Assert.Equal(70, spread.ActiveSheet.Cells[1, 1].Value);
        }

        [Fact]
        public void HyperLinkTabJumpsToB6AndBackToTheFirstTab()
        {
            var page = Open<celltypes>("HyperLink");
            var spread = Field<FpSpread>(page, "fpSpread1");
            Click(spread, 1, 3);
            // The link moves the active cell to row 5, column 1, which is B6.
            Assert.Equal(5, spread.ActiveSheet.ActiveRowIndex);
            Assert.Equal(1, spread.ActiveSheet.ActiveColumnIndex);
            Click(spread, 5, 1);
            Assert.Equal(0, spread.ActiveSheetIndex);
            // The return link in B6 selects the first tab and updates the label to its name.
            Assert.Equal("单元格类型 - BarCode", Field<Label>(page, "Label1").Text);
        }

        [Fact]
        public void MultiOptionTabSwitchesItsOwnLook()
        {
            var spread = Field<FpSpread>(Open<celltypes>("MultiOption"), "fpSpread1");
            var cell = spread.ActiveSheet.Cells[1, 3];
            var options = spread.GetCellRectangle(0, 0, 1, 3);
            // Clicking just above the bottom edge of the options cell picks option 2 and gives the
            // options a Down picture.
            Raise(spread, "OnMouseDown", new MouseEventArgs(MouseButtons.Left, 1, options.X + 10, options.Bottom - 5, 0));
            Assert.Equal(2, cell.Value);
            Assert.NotNull(((MultiOptionCellType)cell.CellType).Picture[RadioPictureType.Down]);
            // A click at mid-height switches the cell to visual styles and clears that picture.
            Raise(spread, "OnMouseDown", new MouseEventArgs(MouseButtons.Left, 1, options.X + 10, options.Y + options.Height / 2, 0));
            Assert.Equal(VisualStyles.On, cell.VisualStyles);
            Assert.Null(((MultiOptionCellType)cell.CellType).Picture[RadioPictureType.Down]);
        }

        [Fact]
        public void CellTypesGridWithoutScrollBarsFollowsTheKeys()
        {
            var spread = Field<FpSpread>(Open<celltypes>("Number"), "fpSpread1");
            Click(spread, 1, 1);
            for (int i = 0; i < 30; i++) Press(spread, Keys.Down);
            // Thirty presses from row 1 reach row 31.
            Assert.Equal(31, spread.ActiveSheet.ActiveRowIndex);
            // A positive height shows that row 31 has been scrolled into view.
            Assert.True(spread.GetCellRectangle(0, 0, 31, 1).Height > 0);
        }

        [Fact]
        public void MultiColumnComboListsCustomersGroupedWhenTheBoxIsTicked()
        {
            var spread = Field<FpSpread>(Open<celltypes>("MultiColumnComboBox"), "fpSpread1");
            // Clicking (0,1) ticks the box the grouping depends on; clicking (1,1) then opens the
            // combo.
            Click(spread, 0, 1);
            Click(spread, 1, 1);
            // The combo's list is itself an FpSpread, held as the SubEditor of the GeneralEditor
            // the grid hosts.
            var list = (FpSpread)spread.Controls.OfType<GeneralEditor>().Single().SubEditor;
            var groups = Assert.IsType<GroupDataModel>(list.Sheets[0].Models.Data);
            Assert.Equal(1, list.ActiveSheet.FrozenColumnCount);
            // Row 0 of the grouped list is a group heading, whose text ends in a closing bracket.
            Assert.EndsWith(")", (string)groups.GetValue(0, 0));
            var customer = groups.GetValue(1, 0);
            // A mouse-down on row 1 of the list picks that customer into the cell.
            Raise(list, "OnMouseDown", At(list, 1, 1));
            Assert.Equal(customer, spread.ActiveSheet.Cells[1, 1].Value);
            Click(spread, 5, 5);
            // Clicking elsewhere first closes the list, so this click on (0,1) clears the box
            // before the combo is reopened.
            Click(spread, 0, 1);
            Click(spread, 1, 1);
            Assert.IsNotType<GroupDataModel>(list.Sheets[0].Models.Data);
        }

        [Fact]
        public void RegularExpressionTabRefusesTextThatDoesNotMatchTheDesignOfB2()
        {
            var spread = Field<FpSpread>(Open<celltypes>("RegularExpression"), "fpSpread1");
            var sheet = spread.ActiveSheet;
            Type(spread, 2, 1, "not an address");
            // Text that does not match B2's pattern leaves B3 empty.
            Assert.Null(sheet.Cells[2, 1].Value);
            Type(spread, 2, 1, "someone@mail.example.com");
            Assert.Equal("someone@mail.example.com", sheet.Cells[2, 1].Value);
            // Changing the pattern in B2 changes what B3 accepts.
            Type(spread, 1, 1, @"^\d+$");
            Type(spread, 2, 1, "12345");
            Assert.Equal("12345", sheet.Cells[2, 1].Value);
        }

        [Fact]
        public void RichTextTabShowsAndKeepsRichText()
        {
            var spread = Field<FpSpread>(Open<celltypes>("RichText"), "fpSpread1");
            var cell = spread.ActiveSheet.Cells[1, 1];
            Assert.StartsWith("Right click in edit mode", cell.Text);
            Type(spread, 1, 1, "Plain words");
            // Plain typed text is stored as RTF markup, while the cell's Text shows the words
            // alone.
            Assert.StartsWith(@"{\rtf", (string)cell.Value);
            Assert.Equal("Plain words", cell.Text.Trim());
        }

        [Fact]
        public void MaskTabTakesTypingIntoTheMasksPlacesFromTheFirst()
        {
            var spread = Field<FpSpread>(Open<celltypes>("Mask"), "fpSpread1");
            Click(spread, 1, 1);
            Raise(spread, "OnKeyPress", new KeyPressEventArgs('5'));
            var box = (MaskedTextBox)spread.EditingControl;
            // The typed digit fills the mask's first place, just after its opening literal, and
            // the caret moves to position 2.
            Assert.StartsWith("(5 ", box.Text);
            Assert.Equal(2, box.SelectionStart);
        }

        [Fact]
        public void TextTabHidesPasswordsUpperCasesAndCompletesNames()
        {
            var spread = Field<FpSpread>(Open<celltypes>("Text"), "fpSpread1");
            var sheet = spread.ActiveSheet;
            Type(spread, 5, 4, "secret");
            Assert.Equal("secret", sheet.Cells[5, 4].Value);
            // The cell shows one asterisk per stored character: six for six.
            Assert.Equal("******", sheet.Cells[5, 4].Text);
            Type(spread, 3, 3, "shout");
            // This cell stores typed text in upper case.
            Assert.Equal("SHOUT", sheet.Cells[3, 3].Value);
            Click(spread, 5, 1);
            spread.EditMode = true;
            var names = (TextBox)spread.EditingControl;
            Assert.Equal(AutoCompleteSource.CustomSource, names.AutoCompleteSource);
            // The name column's editor completes from a custom list of names.
            Assert.Contains("Jack", names.AutoCompleteCustomSource.Cast<string>());
        }

        [Fact]
        public void CellPaddingShowsAndSetsTheActiveCellsPadding()
        {
            var page = Open<cellPadding>("Cell Padding");
            // On this page the grid's field is named FpSpread1, with a capital F.
            var spread = Field<FpSpread>(page, "FpSpread1");
            var top = Field<NumericUpDown>(page, "nrTop");
            Click(spread, 2, 1);
            // Changing the top box writes the active cell's top padding at once.
            top.Value = 6;
            Assert.Equal(6, spread.ActiveSheet.Cells[2, 1].CellPadding.Top);
            Click(spread, 3, 1);
            // Moving to a cell without padding shows 0, and returning shows its 6 again.
            Assert.Equal(0, top.Value);
            Click(spread, 2, 1);
            Assert.Equal(6, top.Value);
            // The summary row closes the sheet, totalling the quantities above it.
            var sheet = spread.ActiveSheet;
            Assert.Equal("Inventory Summary:", sheet.Cells[sheet.RowCount - 1, 1].Text);
            // The last row holds the sum of column 3 over rows 0 to 15.
            Assert.Equal(Enumerable.Range(0, 16).Sum(r => Convert.ToDouble(sheet.GetValue(r, 3))), Convert.ToDouble(sheet.GetValue(sheet.RowCount - 1, 3)));
        }

        [Fact]
        public void FormulasTotalTheThreeCustomersAndTakeTaxOffTheTotal()
        {
            var spread = Field<FpSpread>(Open<formulas>("Formulas"), "fpSpread1");
            var totals = spread.Sheets[3];
            // B1 of the totals sheet adds the three customers: 503.20 + 801.30 + 432.90 = 1737.40.
            Assert.Equal(503.20 + 801.30 + 432.90, (double)totals.Cells[0, 1].Value, 6);
            double all = (double)totals.Cells[4, 1].Value;
            // A5 is B5 less tax, with A2 holding the rate; the initial result matches 85 % of the
            // total.
            Assert.Equal(all * 0.85, (double)totals.Cells[4, 0].Value, 6);
            Assert.Equal("TAXVALUE(B5, A2)", totals.Cells[4, 0].Note);
            // Typing a formula into the first customer's figure takes it from 503.20 to 600, so
            // the total becomes 1833.20.
            Type(spread, 0, 2, "=500+100");
            Assert.Equal(600 + 801.30 + 432.90, (double)totals.Cells[0, 1].Value, 6);
            totals.Cells[1, 0].Value = 0.2;
            // With a rate of 0.2 in A2, A5 becomes 80 % of B5.
            Assert.Equal((double)totals.Cells[4, 1].Value * 0.8, (double)totals.Cells[4, 0].Value, 6);
        }

        [Fact]
        public void HierarchyOpensClassesWithSubjectPicturesAndThenGrades()
        {
            var spread = Field<FpSpread>(Open<hierarchy>("Hierarchy"), "fpSpread1");
            var row = spread.GetCellRectangle(0, 0, 0, 0);
            // A mouse-down ten pixels left of the first cell lands in the row header and expands
            // row 0.
            Raise(spread, "OnMouseDown", new MouseEventArgs(MouseButtons.Left, 1, row.X - 10, row.Y + row.Height / 2, 0));
            var classes = spread.ActiveSheet.GetChildView(0, 0);
            Assert.Equal("Class", classes.ParentRelationName);
            Assert.Equal(4, classes.ColumnCount);
            Assert.Equal("Math", classes.Cells[0, 1].Value);
            Assert.NotNull(((GeneralCellType)classes.Cells[0, 0].CellType).BackgroundImage);
            Assert.False(classes.Columns[2].Visible);
            classes.ExpandRow(0, true);
            var grades = classes.GetChildView(0, 0);
            // The grades view stores its values as text, so the first grade is the string "76".
            Assert.Equal("76", grades.Cells[0, 0].Value);
            Assert.False(grades.Columns[7].Visible);
        }

        [Fact]
        public void PreviewRowFollowsItsVisibleColumnColourAndAlignmentSettings()
        {
            var page = Open<previewRow>("Preview Row");
            var spread = Field<FpSpread>(page, "FpSpread1");
            var preview = spread.ActiveSheet.PreviewRowInfo;
            // Row 1 starts below row 0 and its preview band, so its Y shrinks once the preview is
            // hidden.
            int tall = spread.GetCellRectangle(0, 0, 1, 0).Y;
            Field<CheckBox>(page, "ckVisible").Checked = false;
            Assert.True(spread.GetCellRectangle(0, 0, 1, 0).Y < tall);
            Field<CheckBox>(page, "ckVisible").Checked = true;
            Field<NumericUpDown>(page, "numericUpDownColumnIndex").Value = 6;
            Assert.Equal(6, preview.ColumnIndex);
            var alignment = Field<ComboBox>(page, "cboAlignment");
            alignment.SelectedItem = "Right";
            Assert.Equal(HorizontalAlignment.Right, preview.HorizontalAlignment);
            var dialog = Field<ColorDialog>(page, "colorDialog1");
            using (var timer = new Timer { Interval = 100 })
            {
                // Answers the colour dialog from inside its modal loop: sets the colour and closes
                // it.
                timer.Tick += (s, e) =>
                {
                    var open = Application.OpenForms.Cast<Form>().FirstOrDefault(f => f.Modal);
                    if (open == null) return;
                    dialog.Color = Color.Pink;
                    open.Close();
                };
                timer.Start();
                Field<Button>(page, "btnBackColor").PerformClick();
            }
            Assert.Equal(Color.Pink, preview.BackColor);
            var band = spread.GetCellRectangle(0, 0, 0, 1);
            // Two pixels below row 0's cell at column 1 lies the preview band, drawn in the new
            // colour.
            SameColor(Color.Pink, Pixel(spread, band.X + 2, band.Bottom + 2));
        }

        [Fact]
        public void ScrollingGridTipsTheTopRowWhileTheBarIsDragged()
        {
            var page = Open<scrollingGrid>("Scrolling Grid");
            var spread = Field<FpSpread>(page, "FpSpread1");
            var bar = spread.Controls.OfType<VScrollBar>().Single();
            // One row's height; ten of them give the thumb position used below.
            int row = spread.GetCellRectangle(0, 0, 1, 0).Height;
            Raise(bar, "OnScroll", new ScrollEventArgs(ScrollEventType.ThumbTrack, row * 10));
            var tip = spread.Controls.OfType<Label>().Single();
            Assert.True(tip.Visible);
            // While the thumb is dragged, a label over the grid shows the row that would come to
            // the top.
            Assert.Contains("Queso Cabrales", tip.Text);
            // By default the tip's first line is not the row number 11.
            Assert.DoesNotContain("11", tip.Text.Split('\n').First());
            Field<RadioButton>(page, "radioButtonFirst").Checked = true;
            Raise(bar, "OnScroll", new ScrollEventArgs(ScrollEventType.ThumbTrack, row * 10));
            // With radioButtonFirst checked, the tip's first line is the row number.
            Assert.Equal("11", tip.Text.Split('\n').First());
            Raise(bar, "OnScroll", new ScrollEventArgs(ScrollEventType.EndScroll, row * 10));
            // Ending the scroll hides the tip.
            Assert.False(tip.Visible);
        }
    }
}
