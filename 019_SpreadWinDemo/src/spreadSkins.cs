/*
 * Lets the user restyle the spreadsheet with skins. On load each built-in skin is added to the
 * list box. Picking a list row applies the skin with that same index to FpSpread1. The button
 * opens the library's skin dialog for the same spread, showing its third tab. The list index is
 * the only link between a row and a skin, so the two match only while list order follows skin
 * index order.
 */
using System;
using System.Windows.Forms;

using FarPoint.Win.Spread;

namespace SpreadWinDemo
{
    public partial class spreadSkins : Form
    {
        public spreadSkins()
        {
            InitializeComponent();
        }

        private void spreadSkins_Load(System.Object sender, System.EventArgs e)
        {
            // Items are added as SpreadSkin objects rather than strings, so the list box shows the
            // text that each item's ToString returns.
            foreach (SpreadSkin item in DefaultSpreadSkins.Skins)
            {
                ListBox1.Items.Add(item);
            }
        }

        private void Button1_Click(object sender, EventArgs e)
        {
            FarPoint.Win.Spread.SpreadSkinsForm dialog = new FarPoint.Win.Spread.SpreadSkinsForm(this.FpSpread1);
            // The dialog's inner tab control is found by control name, first panel2 and then
            // tabControl1 inside it. If either name is absent, the lookup yields null and the next
            // member access throws.
            TabControl tabControl = (TabControl)dialog.Controls["panel2"].Controls["tabControl1"];
            // Index 2 opens the dialog on its third tab.
            tabControl.SelectedIndex = 2;
            // Modal, with this form as owner; the call returns only after the dialog closes.
            dialog.ShowDialog(this);
        }

        private void ListBox1_SelectedIndexChanged(System.Object sender, System.EventArgs e)
        {
            // Each case passes the selected index straight to GetAt. Picking the third row gives
            // SelectedIndex 2 and applies GetAt(2). No selection (-1) or an index above 12 falls
            // to default and leaves the spread unchanged.
            switch (ListBox1.SelectedIndex)
            {
                case 0:
                    DefaultSpreadSkins.GetAt(0).Apply(FpSpread1);
                    break;
                case 1:
                    DefaultSpreadSkins.GetAt(1).Apply(FpSpread1);
                    break;
                case 2:
                    DefaultSpreadSkins.GetAt(2).Apply(FpSpread1);
                    break;
                case 3:
                    DefaultSpreadSkins.GetAt(3).Apply(FpSpread1);
                    break;
                case 4:
                    DefaultSpreadSkins.GetAt(4).Apply(FpSpread1);
                    break;
                case 5:
                    DefaultSpreadSkins.GetAt(5).Apply(FpSpread1);
                    break;
                case 6:
                    DefaultSpreadSkins.GetAt(6).Apply(FpSpread1);
                    break;
                case 7:
                    DefaultSpreadSkins.GetAt(7).Apply(FpSpread1);
                    break;
                case 8:
                    DefaultSpreadSkins.GetAt(8).Apply(FpSpread1);
                    break;
                case 9:
                    DefaultSpreadSkins.GetAt(9).Apply(FpSpread1);
                    break;
                case 10:
                    DefaultSpreadSkins.GetAt(10).Apply(FpSpread1);
                    break;
                case 11:
                    DefaultSpreadSkins.GetAt(11).Apply(FpSpread1);
                    break;
                case 12:
                    DefaultSpreadSkins.GetAt(12).Apply(FpSpread1);
                    break;
                default:
                    break;
            }
        }
    }

}
