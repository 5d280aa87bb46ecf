using System;
using System.Drawing.Printing;
using System.Drawing;
using FarPoint.Win.Spread;

namespace examplesCSharp
{
    public class OwnerPrintDocument : PrintDocument
    {
        private FpSpread op_Spread;
        private FpSpread op1_Spread;
        // The report page that the printed page being drawn shows, from 0.
        private int pageIndex;
        public Font PrinterFont;

        public string PatientTitle;
        public string DoctorTitle;

        //Assigned references to spreadsheets
        public OwnerPrintDocument(FpSpread aSpread, FpSpread bSpread)
        {
            op_Spread = aSpread;
            op1_Spread = bSpread;
        }

        //Begin printing of spreadsheet, sets font
        protected override void OnBeginPrint(PrintEventArgs ev)
        {
            base.OnBeginPrint(ev);
            pageIndex = 0;
            // A font set by the caller before printing is kept; otherwise Arial 9 is used.
            if (PrinterFont == null)
                PrinterFont = new Font("Arial", 9);
        }
        //Called for each page to be printed. This method uses FpSpread..GetOwnerPrintPageCount(Graphics, Rectangle, Int32) to calculates the number of pages of a cell assigns the OwnerPrintDraw(Graphics,Rectangle,Int32, Int32) method an area for printing.
        protected override void OnPrintPage(PrintPageEventArgs e)
        {
            base.OnPrintPage(e);
            int pageCount;

            //Prints first report
            Rectangle fpSpreadBounds;
            // The 17-unit offset leaves room for the patient title drawn at the page top, and the
            // report gets the top-left quarter of the page.
            fpSpreadBounds = new Rectangle(e.PageBounds.X, e.PageBounds.Y + 17, e.PageBounds.Width / 2, e.PageBounds.Height / 2);
            pageCount = op_Spread.GetOwnerPrintPageCount(e.Graphics, fpSpreadBounds, 0);

            if (pageCount > pageIndex)
            {
                // Each printed page draws the report's next page, so a sheet longer than one
                // page goes on over the following printed pages.
                op_Spread.OwnerPrintDraw(e.Graphics, fpSpreadBounds, 0, pageIndex);
            }

            //Prints second report
            Rectangle fpSpreadBound2;
            // This starts 15 units below the doctor title at +235, using the same half-width,
            // half-height size as the first report.
            fpSpreadBound2 = new Rectangle(e.PageBounds.X, e.PageBounds.Y + 250, e.PageBounds.Width / 2, e.PageBounds.Height / 2);
            int page = op1_Spread.GetOwnerPrintPageCount(e.Graphics, fpSpreadBound2, 0);

            if (page > pageIndex)
            {
                op1_Spread.OwnerPrintDraw(e.Graphics, fpSpreadBound2, 0, pageIndex);
            }
            // Another page follows while either report has pages left.
            pageIndex++;
            e.HasMorePages = pageIndex < Math.Max(pageCount, page);

            //Prints header/titles
            e.Graphics.DrawString(PatientTitle, PrinterFont, new SolidBrush(Color.Black), new Rectangle(e.PageBounds.X, e.PageBounds.Y, e.PageBounds.Width / 2, e.PageBounds.Height / 2));
            e.Graphics.DrawString(DoctorTitle, PrinterFont, new SolidBrush(Color.Black), new Rectangle(e.PageBounds.X, e.PageBounds.Y + 235, e.PageBounds.Width / 2, e.PageBounds.Height / 2));
            // The end line sits at a fixed offset, not below the measured report height.
            e.Graphics.DrawString("End of Reports", PrinterFont, new SolidBrush(Color.Black), new Rectangle(e.PageBounds.X, e.PageBounds.Y + 400, e.PageBounds.Width / 2, e.PageBounds.Height / 2));
        }
    }
}
