/*
 * These xUnit tests open the hierarchy form, reach its private grid, track bar, check box and
 * picture box by reflection, and drive them as a user would. Expanding an artist row must show its
 * CDs, and expanding a CD its songs, styled like the master sheet. The track bar's alpha must
 * reach the master and an opened child, and the check box must toggle the grid's background image.
 * Each test shows its own form and disposes it through using.
 */
using System.Drawing;
using System.Linq;
using System.Reflection;
using System.Windows.Forms;
using FarPoint.Win.Spread;
using Xunit;

[assembly: CollectionBehavior(DisableTestParallelization = true)]

namespace HierarchyCS.Tests
{
    /// <summary>The three jobs of frmHierarchy, driven as a user would drive them.</summary>
    public class FrmHierarchyTests
    {
        private static T Field<T>(object form, string name) =>
            (T)form.GetType().GetField(name, BindingFlags.NonPublic | BindingFlags.Instance).GetValue(form);

        private static frmHierarchy Open()
        {
            var form = new frmHierarchy();
            form.Show();
            // Pumping messages after Show gives the grid a layout, so cell rectangles are
            // meaningful.
            Application.DoEvents();
            return form;
        }

        /// <summary>A left click on the expand mark in the row header of a row of the master sheet.</summary>
        private static void ClickExpandMark(FpSpread spread, int row)
        {
            var cell = spread.GetCellRectangle(0, 0, row, 0);
            // The point lies 33 pixels left of the row's first cell, inside the row header,
            // halfway down the row.
            var click = new MouseEventArgs(MouseButtons.Left, 1, cell.X - 33, cell.Y + cell.Height / 2, 0);
            typeof(Control).GetMethod("OnMouseDown", BindingFlags.NonPublic | BindingFlags.Instance).Invoke(spread, new object[] { click });
        }

        [Fact]
        public void ExpandingAnArtistShowsItsStyledCdsAndACdItsSongs()
        {
            using (var form = Open())
            {
                var spread = Field<FpSpread>(form, "fpSpread1");
                var master = spread.ActiveSheet;
                Assert.Equal(5, master.RowCount);
                Assert.Equal("Aerosmith", master.Cells[0, 0].Value);
                // The next artist's top is recorded so the test can check that expanding pushes it
                // down and collapsing brings it back.
                int nextArtistY = spread.GetCellRectangle(0, 0, 1, 0).Y;

                ClickExpandMark(spread, 0);

                Assert.True(master.IsRowExpanded(0));
                var cds = master.GetChildView(0, 0);
                Assert.Equal(new[] { "Aerosmith", "Get Your Wings", "Toys In The Attic" },
                    Enumerable.Range(0, cds.RowCount).Select(r => (string)cds.Cells[r, 0].Value));
                // At least 4 * 20 = 80 pixels of room must open below the expanded artist.
                Assert.True(spread.GetCellRectangle(0, 0, 1, 0).Y >= nextArtistY + 4 * 20, "the next artist moves below the CDs");
                Assert.Equal(HeaderAutoText.Blank, cds.RowHeader.AutoText);
                // The child sheet gets its own styling: blank row header text, gray text in cell
                // [2, 3], and the master's alternating and header colours.
                Assert.Equal(Color.Gray.ToArgb(), cds.Cells[2, 3].ForeColor.ToArgb());
                Assert.Equal(master.AlternatingRows[1].BackColor, cds.AlternatingRows[1].BackColor);
                Assert.Equal(master.ColumnHeader.Cells[0, 0].BackColor, cds.ColumnHeader.Cells[0, 3].BackColor);

                // The child view is expanded directly instead of by a click; its row 1 holds eight
                // songs.
                cds.ExpandRow(1, true);
                var songs = cds.GetChildView(1, 0);
                Assert.Equal(8, songs.RowCount);
                Assert.Equal("Same Old Song And Dance", songs.Cells[0, 0].Value);
                // Row 7 is the last of the eight song rows.
                Assert.Equal(master.RowHeader.Cells[0, 0].BackColor, songs.RowHeader.Cells[7, 0].BackColor);

                // A second click on the same mark collapses the row, and the next artist returns
                // to its first place.
                ClickExpandMark(spread, 0);
                Assert.False(master.IsRowExpanded(0));
                Assert.Equal(nextArtistY, spread.GetCellRectangle(0, 0, 1, 0).Y);
            }
        }

        [Fact]
        public void TheTrackBarSetsItsAlphaOnTheMasterAndEveryOpenedChild()
        {
            using (var form = Open())
            {
                var spread = Field<FpSpread>(form, "fpSpread1");
                var master = spread.ActiveSheet;
                // Row 3 is expanded before the alpha changes, so the child already exists when the
                // track bar moves.
                master.ExpandRow(3, true);
                var cds = master.GetChildView(3, 0);

                // Setting Value raises the track bar's ValueChanged event as dragging it would.
                Field<TrackBar>(form, "tbrOpacity").Value = 128;

                foreach (var sheet in new[] { master, cds })
                {
                    Assert.Equal(Color.FromArgb(128, Color.GhostWhite), sheet.AlternatingRows[0].BackColor);
                    Assert.Equal(Color.FromArgb(128, Color.Gainsboro), sheet.AlternatingRows[1].BackColor);
                    // The last column header cell and the last row header cell are checked, so the
                    // colour covers the whole header.
                    Assert.Equal(Color.FromArgb(128, Color.DarkGray), sheet.ColumnHeader.Cells[0, sheet.ColumnCount - 1].BackColor);
                    Assert.Equal(Color.FromArgb(128, Color.DarkGray), sheet.RowHeader.Cells[sheet.RowCount - 1, 0].BackColor);
                    Assert.Equal(Color.FromArgb(128, Color.DarkGray), sheet.SheetCornerStyle.BackColor);
                    Assert.Equal(128, sheet.DefaultStyle.BackColor.A);
                }
            }
        }

        [Fact]
        public void TheImageCheckBoxShowsAndHidesTheBackgroundPicture()
        {
            using (var form = Open())
            {
                var spread = Field<FpSpread>(form, "fpSpread1");
                var check = Field<CheckBox>(form, "chkImage");
                // At first the grid shows the very Image object that pictureBox1 holds.
                Assert.Same(Field<PictureBox>(form, "pictureBox1").Image, spread.BackgroundImage);

                // Unchecking removes the background, and checking again restores one.
                check.Checked = false;
                Assert.Null(spread.BackgroundImage);

                check.Checked = true;
                Assert.NotNull(spread.BackgroundImage);
            }
        }
    }
}
