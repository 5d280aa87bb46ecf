// Part of the stand-in for the grid control library (shared/STANDIN.md): the designer window is not
// rebuilt. This plain window shows the sheets of the grid it was given.
using System.Windows.Forms;

namespace FarPoint.Win.Spread.Design
{
    public class DesignerMain : Form
    {
        public DesignerMain(FpSpread spread)
        {
            Text = "Spread Designer";
            Size = new System.Drawing.Size(800, 600);
            var view = new FpSpread { Dock = DockStyle.Fill };
            foreach (SheetView sheet in spread.Sheets) view.Sheets.Show(sheet);
            view.ActiveSheetIndex = spread.ActiveSheetIndex;
            Controls.Add(view);
        }
    }
}
