using System;
using System.Collections;
using System.Collections.Generic;
using System.Drawing;
using System.Windows.Forms;

using FarPoint.Win.Spread;

namespace SpreadWinDemo
{
    public partial class Sort : Form
    {
        /// <summary>
        /// Holds the direction the next column sort will use. Each click applies it and then flips
        /// it, so the first click sorts ascending.
        /// </summary>
        private bool sortAscendingCol = true;
        private bool sortAscendingMultiple = true;

        public Sort()
        {
            InitializeComponent();
        }

        /// <summary>
        /// This function sorts all of the columns so that the data is based on rows.
        /// This means that each row is sorted.
        /// </summary>
        /// <param name="sender">The object that called this function (Generic event handler parameter).</param>
        /// <param name="e">Any arguments associated with the calling this function (Generic event handler parameter).</param>
        /// <remarks>
        /// Sorting can be performed by calling SortRow with the row data and ascending or descending sorting
        /// or through a complex columnation of different keys.
        /// </remarks>
        private void btnSortColumn_Click(System.Object sender, System.EventArgs e)
        {
            if (sortAscendingCol == true)
            {
                // Reorders the columns, not the rows, by comparing the values in the active row.
                FpSpread1.Sheets[0].SortColumns(FpSpread1.Sheets[0].ActiveRowIndex, true);
                sortAscendingCol = false;
            }
            else {
                FpSpread1.Sheets[0].SortColumns(FpSpread1.Sheets[0].ActiveRowIndex, false);
                sortAscendingCol = true;
            }
        }

        /// <summary>
        /// This function sorts all of the columns using multi-key sorting.  In the example all of the contact title
        /// information will be grouped by the company's country, and within each country alphabetically ordered by
        /// the contact title.
        /// </summary>
        private void btnMultiple_Click(System.Object sender, System.EventArgs e)
        {
            // Key 0 orders the rows first. Key 1 only breaks ties between rows that are equal in
            // column 0.
            FarPoint.Win.Spread.SortInfo[] sortInfo = new FarPoint.Win.Spread.SortInfo[2];

            if (sortAscendingMultiple == true)
            {
                sortInfo[0] = new SortInfo(0, true, Comparer.Default);
                sortInfo[1] = new SortInfo(1, true, Comparer.Default);
                // Covers every row from 0 to RowCount. An empty sheet has nothing to reorder.
                FpSpread1.Sheets[0].SortRows(0, FpSpread1.Sheets[0].RowCount, sortInfo);
                sortAscendingMultiple = false;
            }
            else {
                // Only the first key changes direction. Column 1 stays ascending inside each
                // group, whichever way the groups run.
                sortInfo[0] = new SortInfo(0, false, Comparer.Default);
                sortInfo[1] = new SortInfo(1, true, Comparer.Default);
                FpSpread1.Sheets[0].SortRows(0, FpSpread1.Sheets[0].RowCount, sortInfo);
                sortAscendingMultiple = true;
            }

            // Set after the sort, so the note lands on the top-left cell of the sorted sheet.
            FpSpread1.Sheets[0].Cells[0, 0].Note =
                "The sheet has now been sorted based on the Country and then the Contact Title column.  " +
                "In this way it is possible to organize complex data into a helpful order with or without requiring action from the user.";
        }

        /// <summary>
        /// This function initializes the Spread sheet with Northwind data and initializes the Spread sheet for all sorting options.
        /// </summary>
        /// <param name="sender">The object that called this function (Generic event handler parameter).</param>
        /// <param name="e">Any arguments associated with the calling this function (Generic event handler parameter).</param>
        /// <remarks>
        /// Sorting can be performed by calling SortRow with the row data and ascending or descending sorting
        /// or through a complex columnation of different keys.
        /// </remarks>
        private void Sort_Load(System.Object sender, System.EventArgs e)
        {
            // Binding has to come first, because the moves, loops and widths below act on the
            // columns it creates.
            FpSpread1.DataSource = databinding.GetNWINDData("Customers");
            FpSpread1.ScrollBarTrackPolicy = FarPoint.Win.Spread.ScrollBarTrackPolicy.Both;
            FpSpread1.AllowUndo = true;
            // Each index refers to the layout left by the call before it. After the first move,
            // the original column 3 sits at index 4 and is the one moved to 1. Column 2 is hidden
            // by its position after both moves.
            FpSpread1.Sheets[0].MoveColumn(8, 0, true);
            FpSpread1.Sheets[0].MoveColumn(4, 1, true);
            FpSpread1.Sheets[0].Columns[2].Visible = false;

            for (int i = 0; i <= FpSpread1.Sheets[0].ColumnCount - 1; i++)
            {
                // Lets a click on any column header sort by that column.
                FpSpread1.Sheets[0].Columns[i].AllowAutoSort = true;
            }

            for (int i = 0; i <= FpSpread1.Sheets[0].ColumnCount - 1; i++)
            {
                // Runs after binding and the moves, so each width fits the data now in column i.
                FpSpread1.Sheets[0].Columns[i].Width = FpSpread1.Sheets[0].GetPreferredColumnWidth(i);
            }
            FpSpread1.Sheets[0].DefaultStyle.BackColor = Color.AliceBlue;
        }
    }
}
