using System;
using System.Drawing;
using System.Windows.Forms;

namespace FarPoint.Win.ResourcePortal
{
	/// <summary>
	/// The portal's main window: a title band over a navigation tree and the page it opens. The
	/// seven pages are built here, each as a child control of the page area; a cell-type entry of
	/// the tree opens the cell types page at that tab.
	/// </summary>
	public class MainForm : Form
	{
		/// <summary>
		/// The tabs of the cell types page, in its Sheets.AddRange order, so an entry's index is
		/// the index ShowSheet takes.
		/// </summary>
		private static readonly string[] cellTypeNames = {
			"BarCode", "Button", "CheckBox", "ColorPicker", "ComboBox", "Currency", "DateTime",
			"General", "HyperLink", "ListBox", "Mask", "MultiColumnComboBox", "MultiOption", "Number",
			"Percent", "Progress", "RegularExpression", "RichText", "Slider", "Text"};

		private MyTableLayoutPanel layout;
		private Label title;
		private TreeView navigation;
		private Panel pageArea;
		private celltypes cellTypesPage;

		public MainForm()
		{
			this.Text = "Resource Portal";
			this.ClientSize = new Size(1100, 760);
			this.StartPosition = FormStartPosition.CenterScreen;

			title = new Label();
			title.Text = "Resource Portal";
			title.Font = new Font("Microsoft Sans Serif", 16F, FontStyle.Bold);
			title.ForeColor = Color.White;
			title.BackColor = Color.Transparent;
			title.Dock = DockStyle.Fill;
			title.TextAlign = ContentAlignment.MiddleLeft;

			navigation = new TreeView();
			navigation.Dock = DockStyle.Fill;
			navigation.HideSelection = false;

			pageArea = new Panel();
			pageArea.Dock = DockStyle.Fill;
			pageArea.AutoScroll = true;
			pageArea.BackColor = Color.White;

			layout = new MyTableLayoutPanel();
			layout.Dock = DockStyle.Fill;
			layout.ColumnCount = 2;
			layout.RowCount = 2;
			layout.ColumnStyles.Add(new ColumnStyle(SizeType.Absolute, 200F));
			layout.ColumnStyles.Add(new ColumnStyle(SizeType.Percent, 100F));
			layout.RowStyles.Add(new RowStyle(SizeType.Absolute, 48F));
			layout.RowStyles.Add(new RowStyle(SizeType.Percent, 100F));
			layout.GradientDimensions = new Rectangle(0, 0, 1, 24);
			layout.Controls.Add(title, 0, 0);
			layout.SetColumnSpan(title, 2);
			layout.Controls.Add(navigation, 0, 1);
			layout.Controls.Add(pageArea, 1, 1);
			this.Controls.Add(layout);

			cellTypesPage = new celltypes();
			AddPage("Borders", new Borders());
			TreeNode cellTypes = AddPage("Cell Types", cellTypesPage);
			for (int i = 0; i < cellTypeNames.Length; i++)
				cellTypes.Nodes.Add(new TreeNode(cellTypeNames[i]) { Tag = i });
			AddPage("Cell Padding", new cellPadding());
			AddPage("Formulas", new formulas());
			AddPage("Hierarchy", new hierarchy());
			AddPage("Preview Row", new previewRow());
			AddPage("Scrolling Grid", new scrollingGrid());
			navigation.ExpandAll();
			navigation.AfterSelect += new TreeViewEventHandler(navigation_AfterSelect);
			navigation.SelectedNode = navigation.Nodes[0];
		}

		/// <summary>
		/// Makes a page a borderless child of the page area, hidden until its entry is chosen.
		/// </summary>
		private TreeNode AddPage(string name, Form page)
		{
			page.TopLevel = false;
			page.FormBorderStyle = FormBorderStyle.None;
			page.Location = Point.Empty;
			page.Visible = false;
			pageArea.Controls.Add(page);
			TreeNode node = new TreeNode(name);
			node.Tag = page;
			navigation.Nodes.Add(node);
			return node;
		}

		/// <summary>
		/// Shows the chosen page alone; a cell-type entry shows the cell types page at its tab.
		/// </summary>
		private void navigation_AfterSelect(object sender, TreeViewEventArgs e)
		{
			Form page = e.Node.Tag as Form ?? cellTypesPage;
			foreach (Control other in pageArea.Controls)
			{
				if (other != page)
					other.Visible = false;
			}
			page.Show();
			page.BringToFront();
			if (e.Node.Tag is int)
				cellTypesPage.ShowSheet((int)e.Node.Tag);
		}
	}
}
