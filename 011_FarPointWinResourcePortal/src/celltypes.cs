/*
 * Builds a form that puts twenty sheets into one spreadsheet control, each showing one family of
 * cell types, and reacts to what the user does on them. The order of the sheets in Sheets.AddRange
 * inside InitializeComponent fixes the indices 0 to 19. The event handlers test those indices as
 * literal numbers, so reordering that list breaks the header text, the tab grouping, the progress
 * timer and the slider and regex hooks. celltypes_Load then runs one Init method per sheet, which
 * places cell types and sample values at fixed coordinates. Several handlers read or write those
 * same coordinates. The progress timer runs only while sheet 15 is active.
 */
using System;
using System.Drawing;
using System.Globalization;
using FarPoint.Win.Spread.CellType;
using FarPoint.Win.Spread.Model;

namespace FarPoint.Win.ResourcePortal
{
   /// <summary>
   /// Summary description for celltypes.
   /// </summary>
   public partial class celltypes : System.Windows.Forms.Form
   {
      /// <summary>
      /// The one spreadsheet control that holds all twenty demo sheets. Handlers reach a sheet
      /// either through the SheetView fields below or by a numeric index into this control's Sheets
      /// collection, so the fields and the indices must stay in step.
      /// </summary>
      private FarPoint.Win.Spread.FpSpread fpSpread1;
      /// <summary>
      /// Each sheet's position in fpSpread1.Sheets comes from the AddRange order in
      /// InitializeComponent, not from the order of these declarations. For example, BarCodeSheet
      /// is index 0 and ButtonSheet is index 1, even though ButtonSheet is declared first.
      /// </summary>
      private FarPoint.Win.Spread.SheetView ButtonSheet;
      /// <summary>
      /// Header strip docked to the top, holding the two labels. The constructor passes it,
      /// together with both labels, to LayoutHelper.RelayoutPanel.
      /// </summary>
      private System.Windows.Forms.Panel Panel1;
      private FarPoint.Win.Spread.SheetView BarCodeSheet;
      private FarPoint.Win.Spread.SheetView ComboBoxSheet;
      private FarPoint.Win.Spread.SheetView CurrencySheet;
      private FarPoint.Win.Spread.SheetView NumberSheet;
      private FarPoint.Win.Spread.SheetView PercentSheet;
      /// <summary>
      /// Sheet index 15. Its cell D2, at [1,3], is the one that progTimer_Tick animates while this
      /// sheet is active.
      /// </summary>
      private FarPoint.Win.Spread.SheetView ProgressSheet;
      private FarPoint.Win.Spread.SheetView MultiOptionSheet;
      private FarPoint.Win.Spread.SheetView DateTimeSheet;
      private FarPoint.Win.Spread.SheetView ListBoxSheet;
      /// <summary>
      /// Sheet index 11. Its check box at B1, [0,1], is read as a bool every time the drop-down
      /// grid of the multi-column combo opens.
      /// </summary>
      private FarPoint.Win.Spread.SheetView MultiColumnComboSheet;
      /// <summary>
      /// Sheet index 16. fpSpread1_EditModeOn copies the pattern typed into B2 onto the cell type
      /// of B3 on this sheet.
      /// </summary>
      private FarPoint.Win.Spread.SheetView RegularExpressionSheet;
      private FarPoint.Win.Spread.SheetView MaskSheet;
      /// <summary>
      /// Sheet index 17, filled by InitRichText with two cells whose values are RTF documents.
      /// </summary>
      private FarPoint.Win.Spread.SheetView RichText;
      private FarPoint.Win.Spread.SheetView GeneralSheet;
      private FarPoint.Win.Spread.SheetView CheckBoxSheet;
      private FarPoint.Win.Spread.SheetView ColorPickerSheet;
      private FarPoint.Win.Spread.SheetView TextSheet;
      /// <summary>
      /// Sheet index 18. fpSpread1_EditChange writes slider values into this sheet through
      /// fpSpread1.Sheets[18], not through this field.
      /// </summary>
      private FarPoint.Win.Spread.SheetView SliderSheet;
      private FarPoint.Win.Spread.SheetView HyperLinkSheet;
      /// <summary>
      /// Created with the components container, so Dispose releases it along with the form. Its
      /// Tick handler is attached and detached only by doTimer, never in InitializeComponent.
      /// </summary>
      private System.Windows.Forms.Timer progTimer;
      /// <summary>
      /// Description line under the title. fpSpread1_ActiveSheetChanged replaces its text for each
      /// sheet index from 0 to 19.
      /// </summary>
      private System.Windows.Forms.Label Label2;
      /// <summary>
      /// Title line of the header. fpSpread1_ActiveSheetChanged rewrites it for each sheet.
      /// </summary>
      private System.Windows.Forms.Label Label1;
      /// <summary>
      /// Required designer variable.
      /// </summary>
      private System.ComponentModel.IContainer components;

      /// <summary>
      /// Creates the controls and sheets first, then passes the header panel and labels to
      /// LayoutHelper. That call needs Panel1, Label1 and Label2 to exist already, so it must stay
      /// after InitializeComponent. Cell contents are not placed here; celltypes_Load fills them
      /// when the form loads.
      /// </summary>
      public celltypes()
      {
         //
         // Required for Windows Form Designer support
         //
         InitializeComponent();
         LayoutHelper.RelayoutPanel(Panel1, Label1, Label2);
      }

      /// <summary>
      /// Clean up any resources being used.
      /// </summary>
      protected override void Dispose(bool disposing)
      {
         // Managed children are released only on an explicit dispose. The components container
         // owns progTimer, so disposing it also frees the timer. When disposing is false, only the
         // base class cleanup runs.
         if (disposing)
         {
            if (components != null)
            {
               components.Dispose();
            }
         }
         base.Dispose(disposing);
      }

      #region Designer generated code

      /// <summary>
      /// Required method for Designer support - do not modify
      /// the contents of this method with the code editor.
      /// </summary>
      private void InitializeComponent()
      {
         this.components = new System.ComponentModel.Container();
         this.fpSpread1 = new FarPoint.Win.Spread.FpSpread();
         this.BarCodeSheet = new FarPoint.Win.Spread.SheetView();
         this.ButtonSheet = new FarPoint.Win.Spread.SheetView();
         this.CheckBoxSheet = new FarPoint.Win.Spread.SheetView();
         this.ColorPickerSheet = new FarPoint.Win.Spread.SheetView();
         this.ComboBoxSheet = new FarPoint.Win.Spread.SheetView();
         this.CurrencySheet = new FarPoint.Win.Spread.SheetView();
         this.DateTimeSheet = new FarPoint.Win.Spread.SheetView();
         this.GeneralSheet = new FarPoint.Win.Spread.SheetView();
         this.HyperLinkSheet = new FarPoint.Win.Spread.SheetView();
         this.ListBoxSheet = new FarPoint.Win.Spread.SheetView();
         this.MaskSheet = new FarPoint.Win.Spread.SheetView();
         this.MultiColumnComboSheet = new FarPoint.Win.Spread.SheetView();
         this.MultiOptionSheet = new FarPoint.Win.Spread.SheetView();
         this.NumberSheet = new FarPoint.Win.Spread.SheetView();
         this.PercentSheet = new FarPoint.Win.Spread.SheetView();
         this.ProgressSheet = new FarPoint.Win.Spread.SheetView();
         this.RegularExpressionSheet = new FarPoint.Win.Spread.SheetView();
         this.RichText = new FarPoint.Win.Spread.SheetView();
         this.SliderSheet = new FarPoint.Win.Spread.SheetView();
         this.TextSheet = new FarPoint.Win.Spread.SheetView();
         this.Panel1 = new System.Windows.Forms.Panel();
         this.Label2 = new System.Windows.Forms.Label();
         this.Label1 = new System.Windows.Forms.Label();
         this.progTimer = new System.Windows.Forms.Timer(this.components);
         ((System.ComponentModel.ISupportInitialize)(this.fpSpread1)).BeginInit();
         ((System.ComponentModel.ISupportInitialize)(this.BarCodeSheet)).BeginInit();
         ((System.ComponentModel.ISupportInitialize)(this.ButtonSheet)).BeginInit();
         ((System.ComponentModel.ISupportInitialize)(this.CheckBoxSheet)).BeginInit();
         ((System.ComponentModel.ISupportInitialize)(this.ColorPickerSheet)).BeginInit();
         ((System.ComponentModel.ISupportInitialize)(this.ComboBoxSheet)).BeginInit();
         ((System.ComponentModel.ISupportInitialize)(this.CurrencySheet)).BeginInit();
         ((System.ComponentModel.ISupportInitialize)(this.DateTimeSheet)).BeginInit();
         ((System.ComponentModel.ISupportInitialize)(this.GeneralSheet)).BeginInit();
         ((System.ComponentModel.ISupportInitialize)(this.HyperLinkSheet)).BeginInit();
         ((System.ComponentModel.ISupportInitialize)(this.ListBoxSheet)).BeginInit();
         ((System.ComponentModel.ISupportInitialize)(this.MaskSheet)).BeginInit();
         ((System.ComponentModel.ISupportInitialize)(this.MultiColumnComboSheet)).BeginInit();
         ((System.ComponentModel.ISupportInitialize)(this.MultiOptionSheet)).BeginInit();
         ((System.ComponentModel.ISupportInitialize)(this.NumberSheet)).BeginInit();
         ((System.ComponentModel.ISupportInitialize)(this.PercentSheet)).BeginInit();
         ((System.ComponentModel.ISupportInitialize)(this.ProgressSheet)).BeginInit();
         ((System.ComponentModel.ISupportInitialize)(this.RegularExpressionSheet)).BeginInit();
         ((System.ComponentModel.ISupportInitialize)(this.RichText)).BeginInit();
         ((System.ComponentModel.ISupportInitialize)(this.SliderSheet)).BeginInit();
         ((System.ComponentModel.ISupportInitialize)(this.TextSheet)).BeginInit();
         this.Panel1.SuspendLayout();
         this.SuspendLayout();
         // 
         // fpSpread1
         // 
         this.fpSpread1.AccessibleDescription = "fpSpread1, HyperLink, Row 0, Column 0, ";
         this.fpSpread1.Anchor = ((System.Windows.Forms.AnchorStyles)(((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Bottom) 
            | System.Windows.Forms.AnchorStyles.Left) 
            | System.Windows.Forms.AnchorStyles.Right));
         this.fpSpread1.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F);
         this.fpSpread1.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.Never;
         this.fpSpread1.Location = new System.Drawing.Point(12, 128);
         this.fpSpread1.Name = "fpSpread1";
         this.fpSpread1.Sheets.AddRange(new FarPoint.Win.Spread.SheetView[] {
            this.BarCodeSheet,
            this.ButtonSheet,
            this.CheckBoxSheet,
            this.ColorPickerSheet,
            this.ComboBoxSheet,
            this.CurrencySheet,
            this.DateTimeSheet,
            this.GeneralSheet,
            this.HyperLinkSheet,
            this.ListBoxSheet,
            this.MaskSheet,
            this.MultiColumnComboSheet,
            this.MultiOptionSheet,
            this.NumberSheet,
            this.PercentSheet,
            this.ProgressSheet,
            this.RegularExpressionSheet,
            this.RichText,
            this.SliderSheet,
            this.TextSheet});
         this.fpSpread1.Size = new System.Drawing.Size(825, 517);
         this.fpSpread1.TabIndex = 0;
         this.fpSpread1.TabStripRatio = 0.8;
         this.fpSpread1.VerticalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.Never;
         this.fpSpread1.Error += new FarPoint.Win.Spread.ErrorEventHandler(this.fpSpread1_Error);
         this.fpSpread1.ActiveSheetChanged += new System.EventHandler(this.fpSpread1_ActiveSheetChanged);
         this.fpSpread1.EditChange += new FarPoint.Win.Spread.EditorNotifyEventHandler(this.fpSpread1_EditChange);
         this.fpSpread1.SubEditorOpening += new FarPoint.Win.Spread.SubEditorOpeningEventHandler(fpSpread1_SubEditorOpening);
         this.fpSpread1.ComboSelChange += new FarPoint.Win.Spread.EditorNotifyEventHandler(this.fpSpread1_ComboSelChange);
         this.fpSpread1.ActiveSheetChanging += new FarPoint.Win.Spread.ActiveSheetChangingEventHandler(this.fpSpread1_ActiveSheetChanging);
         this.fpSpread1.EditModeOn += new System.EventHandler(this.fpSpread1_EditModeOn);
         this.fpSpread1.ButtonClicked += new FarPoint.Win.Spread.EditorNotifyEventHandler(this.fpSpread1_ButtonClicked);
         this.fpSpread1.ActiveSheetIndex = 7;
         // 
         // BarCodeSheet
         // 
         this.BarCodeSheet.Reset();
         this.BarCodeSheet.SheetName = "BarCode*";
         this.BarCodeSheet.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1;
         this.BarCodeSheet.PrintInfo.ZoomFactor = 1F;
         this.BarCodeSheet.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1;
         // 
         // ButtonSheet
         // 
         this.ButtonSheet.Reset();
         this.ButtonSheet.SheetName = "Button";
         this.ButtonSheet.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1;
         this.ButtonSheet.PrintInfo.ZoomFactor = 1F;
         this.ButtonSheet.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1;
         // 
         // CheckBoxSheet
         // 
         this.CheckBoxSheet.Reset();
         this.CheckBoxSheet.SheetName = "CheckBox";
         this.CheckBoxSheet.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1;
         this.CheckBoxSheet.PrintInfo.ZoomFactor = 1F;
         this.CheckBoxSheet.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1;
         // 
         // ColorPickerSheet
         // 
         this.ColorPickerSheet.Reset();
         this.ColorPickerSheet.SheetName = "ColorPicker*";
         this.ColorPickerSheet.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1;
         this.ColorPickerSheet.PrintInfo.ZoomFactor = 1F;
         this.ColorPickerSheet.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1;
         // 
         // ComboBoxSheet
         // 
         this.ComboBoxSheet.Reset();
         this.ComboBoxSheet.SheetName = "ComboBox";
         this.ComboBoxSheet.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1;
         this.ComboBoxSheet.PrintInfo.ZoomFactor = 1F;
         this.ComboBoxSheet.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1;
         // 
         // CurrencySheet
         // 
         this.CurrencySheet.Reset();
         this.CurrencySheet.SheetName = "Currency";
         this.CurrencySheet.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1;
         this.CurrencySheet.PrintInfo.ZoomFactor = 1F;
         this.CurrencySheet.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1;
         // 
         // DateTimeSheet
         // 
         this.DateTimeSheet.Reset();
         this.DateTimeSheet.SheetName = "DateTime";
         this.DateTimeSheet.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1;
         this.DateTimeSheet.PrintInfo.ZoomFactor = 1F;
         this.DateTimeSheet.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1;
         // 
         // GeneralSheet
         // 
         this.GeneralSheet.Reset();
         this.GeneralSheet.SheetName = "General";
         this.GeneralSheet.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1;
         this.GeneralSheet.PrintInfo.ZoomFactor = 1F;
         this.GeneralSheet.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1;
         // 
         // HyperLinkSheet
         // 
         this.HyperLinkSheet.Reset();
         this.HyperLinkSheet.SheetName = "HyperLink";
         this.HyperLinkSheet.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1;
         this.HyperLinkSheet.Columns.Get(3).Width = 101F;
         this.HyperLinkSheet.PrintInfo.ZoomFactor = 1F;
         this.HyperLinkSheet.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1;
         // 
         // ListBoxSheet
         // 
         this.ListBoxSheet.Reset();
         this.ListBoxSheet.SheetName = "ListBox";
         this.ListBoxSheet.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1;
         this.ListBoxSheet.PrintInfo.ZoomFactor = 1F;
         this.ListBoxSheet.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1;
         // 
         // MaskSheet
         // 
         this.MaskSheet.Reset();
         this.MaskSheet.SheetName = "Mask";
         this.MaskSheet.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1;
         this.MaskSheet.PrintInfo.ZoomFactor = 1F;
         this.MaskSheet.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1;
         // 
         // MultiColumnComboSheet
         // 
         this.MultiColumnComboSheet.Reset();
         this.MultiColumnComboSheet.SheetName = "MultiColumnComboBox";
         this.MultiColumnComboSheet.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1;
         this.MultiColumnComboSheet.PrintInfo.ZoomFactor = 1F;
         this.MultiColumnComboSheet.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1;
         // 
         // MultiOptionSheet
         // 
         this.MultiOptionSheet.Reset();
         this.MultiOptionSheet.SheetName = "MultiOption";
         this.MultiOptionSheet.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1;
         this.MultiOptionSheet.PrintInfo.ZoomFactor = 1F;
         this.MultiOptionSheet.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1;
         // 
         // NumberSheet
         // 
         this.NumberSheet.Reset();
         this.NumberSheet.SheetName = "Number";
         this.NumberSheet.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1;
         this.NumberSheet.PrintInfo.ZoomFactor = 1F;
         this.NumberSheet.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1;
         // 
         // PercentSheet
         // 
         this.PercentSheet.Reset();
         this.PercentSheet.SheetName = "Percent";
         this.PercentSheet.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1;
         this.PercentSheet.PrintInfo.ZoomFactor = 1F;
         this.PercentSheet.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1;
         // 
         // ProgressSheet
         // 
         this.ProgressSheet.Reset();
         this.ProgressSheet.SheetName = "Progress";
         this.ProgressSheet.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1;
         this.ProgressSheet.PrintInfo.ZoomFactor = 1F;
         this.ProgressSheet.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1;
         // 
         // RegularExpressionSheet
         // 
         this.RegularExpressionSheet.Reset();
         this.RegularExpressionSheet.SheetName = "RegularExpression";
         this.RegularExpressionSheet.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1;
         this.RegularExpressionSheet.PrintInfo.ZoomFactor = 1F;
         this.RegularExpressionSheet.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1;
         // 
         // RichText
         // 
         this.RichText.Reset();
         this.RichText.SheetName = "RichText";
         this.RichText.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1;
         this.RichText.PrintInfo.ZoomFactor = 1F;
         this.RichText.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1;
         // 
         // SliderSheet
         // 
         this.SliderSheet.Reset();
         this.SliderSheet.SheetName = "Slider";
         this.SliderSheet.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1;
         this.SliderSheet.PrintInfo.ZoomFactor = 1F;
         this.SliderSheet.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1;
         // 
         // TextSheet
         // 
         this.TextSheet.Reset();
         this.TextSheet.SheetName = "Text";
         this.TextSheet.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1;
         this.TextSheet.PrintInfo.ZoomFactor = 1F;
         this.TextSheet.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1;
         // 
        // Panel1
         // 
         this.Panel1.BackColor = System.Drawing.Color.Lavender;
         this.Panel1.Controls.Add(this.Label2);
         this.Panel1.Controls.Add(this.Label1);
         this.Panel1.Dock = System.Windows.Forms.DockStyle.Top;
         this.Panel1.Location = new System.Drawing.Point(0, 0);
         this.Panel1.Name = "Panel1";
         this.Panel1.Size = new System.Drawing.Size(846, 115);
         this.Panel1.TabIndex = 5;
         // 
         // Label2
         // 
         this.Label2.Dock = System.Windows.Forms.DockStyle.Top;
         this.Label2.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
         this.Label2.ForeColor = System.Drawing.Color.Black;
         this.Label2.Location = new System.Drawing.Point(0, 30);
         this.Label2.Name = "Label2";
         this.Label2.Padding = new System.Windows.Forms.Padding(0, 5, 0, 0);
         this.Label2.Size = new System.Drawing.Size(846, 57);
         this.Label2.TabIndex = 3;
         this.Label2.Text = "这里展示了所有的单元格类型。";
         // 
         // Label1
         // 
         this.Label1.AutoSize = true;
         this.Label1.Dock = System.Windows.Forms.DockStyle.Top;
         this.Label1.Font = new System.Drawing.Font("Microsoft Sans Serif", 14.25F, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
         this.Label1.ForeColor = System.Drawing.Color.Black;
         this.Label1.Location = new System.Drawing.Point(0, 0);
         this.Label1.Name = "Label1";
         this.Label1.Size = new System.Drawing.Size(128, 30);
         this.Label1.TabIndex = 2;
         this.Label1.Text = "单元格类型";
         // 
         // celltypes
         // 
         this.AutoScaleBaseSize = new System.Drawing.Size(6, 15);
         this.BackColor = System.Drawing.Color.White;
         this.ClientSize = new System.Drawing.Size(846, 658);
         this.Controls.Add(this.fpSpread1);
         this.Controls.Add(this.Panel1);
         this.Name = "celltypes";
         this.Text = "celltypes";
         this.Load += new System.EventHandler(this.celltypes_Load);
         ((System.ComponentModel.ISupportInitialize)(this.fpSpread1)).EndInit();
         ((System.ComponentModel.ISupportInitialize)(this.BarCodeSheet)).EndInit();
         ((System.ComponentModel.ISupportInitialize)(this.ButtonSheet)).EndInit();
         ((System.ComponentModel.ISupportInitialize)(this.CheckBoxSheet)).EndInit();
         ((System.ComponentModel.ISupportInitialize)(this.ColorPickerSheet)).EndInit();
         ((System.ComponentModel.ISupportInitialize)(this.ComboBoxSheet)).EndInit();
         ((System.ComponentModel.ISupportInitialize)(this.CurrencySheet)).EndInit();
         ((System.ComponentModel.ISupportInitialize)(this.DateTimeSheet)).EndInit();
         ((System.ComponentModel.ISupportInitialize)(this.GeneralSheet)).EndInit();
         ((System.ComponentModel.ISupportInitialize)(this.HyperLinkSheet)).EndInit();
         ((System.ComponentModel.ISupportInitialize)(this.ListBoxSheet)).EndInit();
         ((System.ComponentModel.ISupportInitialize)(this.MaskSheet)).EndInit();
         ((System.ComponentModel.ISupportInitialize)(this.MultiColumnComboSheet)).EndInit();
         ((System.ComponentModel.ISupportInitialize)(this.MultiOptionSheet)).EndInit();
         ((System.ComponentModel.ISupportInitialize)(this.NumberSheet)).EndInit();
         ((System.ComponentModel.ISupportInitialize)(this.PercentSheet)).EndInit();
         ((System.ComponentModel.ISupportInitialize)(this.ProgressSheet)).EndInit();
         ((System.ComponentModel.ISupportInitialize)(this.RegularExpressionSheet)).EndInit();
         ((System.ComponentModel.ISupportInitialize)(this.RichText)).EndInit();
         ((System.ComponentModel.ISupportInitialize)(this.SliderSheet)).EndInit();
         ((System.ComponentModel.ISupportInitialize)(this.TextSheet)).EndInit();
         this.Panel1.ResumeLayout(false);
         this.Panel1.PerformLayout();
         this.ResumeLayout(false);

      }
      #endregion

      /// <summary>
      /// Runs whenever a cell is about to open a drop-down sub-editor. The check box at B1 of the
      /// multi-column combo sheet decides, at each opening, whether the drop-down grid gets a
      /// frozen first column and rows grouped by the grid's column index 3. Because the box is read
      /// on every opening, toggling it takes effect the next time the list drops down.
      /// </summary>
      private void fpSpread1_SubEditorOpening(object sender, FarPoint.Win.Spread.SubEditorOpeningEventArgs e)
      {
         // if it's an fpSpread subeditor the we know it's for the MultiColumnComboBoxCell
         if (e.SubEditor is FarPoint.Win.Spread.FpSpread)
         {
            // The cast requires the check box cell to hold a bool. InitMulitColumnCombo seeds it
            // with false, so the value is not empty when the list first opens.
            bool enableLockGrid = (bool)this.MultiColumnComboSheet.Cells[0,1].Value;
            FarPoint.Win.Spread.FpSpread spread = (FarPoint.Win.Spread.FpSpread)e.SubEditor;
            // Set on every opening, whichever state the check box is in. The frozen-column and
            // grouping settings below are the only ones that depend on the box.
            spread.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.AsNeeded;
            // Checked: column 0 stays fixed and grouping is allowed. Unchecked: the frozen count
            // drops to 0 and grouping is disallowed, so an opening after unchecking undoes what an
            // earlier opening set.
            spread.ActiveSheet.FrozenColumnCount = enableLockGrid ? 1 : 0;
            spread.ActiveSheet.AllowGroup = enableLockGrid;
            // The group bar stays hidden in both states, so the grouping applied below from code
            // is the only grouping set up for this grid.
            spread.ActiveSheet.GroupBarVisible = false;
            // The grid is wrapped only when its data model is not already a GroupDataModel.
            // Repeated openings with the box checked therefore do not stack one grouped model
            // inside another.
            if (!(spread.Sheets[0].Models.Data is GroupDataModel))
            {
               if (enableLockGrid)
               {
                  // The grouped model is built around the sheet's existing data model, which stays
                  // reachable through TargetModel. The else branch below relies on that to return
                  // to the ungrouped model.
                  GroupDataModel gdm = new GroupDataModel(spread.Sheets[0].Models.Data);
                  FarPoint.Win.Spread.SortInfo[] sortInfo;
                  // A single sort key on column index 3 of the drop-down grid, with the flag set
                  // to true. Rows sharing a value in that column fall into the same group.
                  sortInfo = new FarPoint.Win.Spread.SortInfo[1] { new FarPoint.Win.Spread.SortInfo(3, true) };
                  gdm.Group(sortInfo);
                  // Replacing the sheet's data model is what makes the grouping appear in the
                  // drop-down that is opening.
                  spread.Sheets[0].Models.Data = gdm;
               }
            }
            else if (!enableLockGrid && spread.Sheets[0].Models.Data is GroupDataModel)
            {
               // Box unchecked while a grouped model is in place: the wrapped model is restored,
               // so the grid shows flat rows again. If the box is unchecked and the grid is not
               // grouped, nothing changes.
               spread.Sheets[0].Models.Data = ((GroupDataModel)spread.Sheets[0].Models.Data).TargetModel;
            }
         }
      }

      /// <summary>
      /// Fires while an editor's content changes, and acts only for slider editors. The slider's
      /// current value goes into the cell one column to its left on sheet index 18, which is where
      /// the locked value labels sit. Dragging the slider at B2, [1,1], writes into A2, [1,0]. The
      /// slider at D4, [3,3], writes into C4, [3,2]. The target sheet is fixed by index, not taken
      /// from the sheet that raised the event; the only slider cell types set up here are on
      /// SliderSheet.
      /// </summary>
      private void fpSpread1_EditChange(object sender, FarPoint.Win.Spread.EditorNotifyEventArgs e)
      {
         // update the value of the label when the slider cell is changed
         if (e.EditingControl is FpSlider)
            this.fpSpread1.Sheets[18].Cells[e.Row, e.Column - 1].Value = ((FpSlider)e.EditingControl).Value;
      }

      /// <summary>
      /// Starts or stops the progress animation. Starting sets the interval, attaches
      /// progTimer_Tick and starts the timer; stopping detaches the handler and stops. Each start
      /// adds one handler, so every start must be matched by a stop before the next start.
      /// fpSpread1_ActiveSheetChanged always stops before it may start, which keeps them paired.
      /// Removing a handler that is not attached has no effect.
      /// </summary>
      private void doTimer(bool start)
      {
         if (start)
         {
            // 100 ms per tick with a step of 5 means a sweep from 0 through 100 takes 21 ticks,
            // about 2.1 seconds, before the value wraps to 0.
            this.progTimer.Interval = 100;
            this.progTimer.Tick += new System.EventHandler(this.progTimer_Tick);
            this.progTimer.Start();
         }
         else
         {
            // The removal builds a new delegate instance, yet it still detaches the one added
            // earlier, because delegates compare equal when their target and method match.
            this.progTimer.Tick -= new System.EventHandler(this.progTimer_Tick);
            this.progTimer.Stop();
         }
      }
      /// <summary>
      /// Advances the animated bar in D2, [1,3], of the progress sheet (index 15) by one step and
      /// recolors it according to the range its value falls in.
      /// </summary>
      private void progTimer_Tick(object sender, System.EventArgs e)
      {
         FarPoint.Win.Spread.SheetView sheet = this.fpSpread1.Sheets[15];

         System.Drawing.Color color = Color.Empty;
         // Convert.ToInt32 accepts the int the cell was seeded with, other numeric types, and
         // numeric strings. A null value converts to 0, so an empty cell restarts the bar from the
         // bottom.
         int val = System.Convert.ToInt32(sheet.Cells[1,3].Value);
         // Steps by 5 while below 100, otherwise resets to 0. On multiples of 5 this runs 0, 5, …,
         // 95, 100, then 0 again.
         sheet.Cells[1,3].Value = val < 100 ? val + 5 : 0;

         // The color is picked from the value read before the step, not the value just written. A
         // tick that reads 20 writes 25 and picks blue. A tick that reads 100 writes 0 and picks
         // red. Starting from the seed 33, the first tick writes 38 and turns the fill yellow.
         if (val < 25)
            color = Color.Blue;
         else if (val < 50)
            color = Color.Yellow;
         else if (val < 75)
            color = Color.Orange;
         else
            color = Color.Red;

         // FillColor is assigned only when it differs, so ticks that stay inside one color range
         // leave the cell type untouched. Both casts assume D2 still carries the ProgressCellType
         // that InitProgress gave it.
         if (((FarPoint.Win.Spread.CellType.ProgressCellType)sheet.Cells[1,3].CellType).FillColor != color)
            ((FarPoint.Win.Spread.CellType.ProgressCellType)sheet.Cells[1,3].CellType).FillColor = color;

      }

      /// <summary>
      /// Scrolls the tab strip so its leftmost tab starts the block of eight that holds the sheet
      /// being activated. Index 3 gives LeftTab 0, index 11 gives 8, and any index from 16 up gives
      /// 16. With twenty sheets, the last block covers 16 to 19.
      /// </summary>
      private void fpSpread1_ActiveSheetChanging(object sender, FarPoint.Win.Spread.ActiveSheetChangingEventArgs e)
      {
         // Optimization: If the active sheet changes, switching the active tab to the first tab of the tab set that we are on.
         int index = e.ActivatedSheetIndex;
         if (index < 8)
            this.fpSpread1.LeftTab = 0;
         else if (index < 16)
            this.fpSpread1.LeftTab = 8;
         else
            this.fpSpread1.LeftTab = 16;
      }

      /// <summary>
      /// Rewrites the header for the sheet now active and manages the timer. The timer is stopped
      /// on every switch, and only case 15 restarts it, so the bar animates only while the progress
      /// sheet is showing. Each case number is a position in fpSpread1.Sheets matching the AddRange
      /// order. An index with no case leaves both labels as they were.
      /// </summary>
      private void fpSpread1_ActiveSheetChanged(object sender, System.EventArgs e)
      {
         this.doTimer(false);
         switch (this.fpSpread1.ActiveSheetIndex)
         {
            // Index 0 is BarCodeSheet. Every case follows the same pattern: the sheet's title goes
            // into Label1 and a description into Label2.
            case 0:
               Label1.Text = "单元格类型 - BarCode";
               Label2.Text = "下面这个例子展示了BarCode在Spread Win Form下各种不同的样式。";
               break;
            case 1:
               Label1.Text = "单元格类型 - Button";
               Label2.Text = "图片，渐变背景，旋转文本以及2种状态变化是Button的部分关键功能。";
               break;
            case 2:
               Label1.Text = "单元格类型 - CheckBox";
               Label2.Text = "可设置CheckBox的图片，多状态以及各种文本的对齐方式和方向来改变CheckBox的外观。";
               break;
            case 3:
               Label1.Text = "单元格类型 - ColorPicker";
               Label2.Text = "ColorPicker单元格类型可以用来展示弹出式的颜色选择框或者下拉颜色选择框。下面选择了4种样式并自定义了一些文本。";
               break;
            case 4:
               Label1.Text = "单元格类型 - ComboBox";
               Label2.Text = "ComboBox可以返回选择项的索引号，字符串或者是用户自定义的ItemData的值。也可以把下拉框替换成自定义的ListBox的控件。";
               break;
            // The column D named in this description is index 3. There InitCurrency places the
            // overflow-character cell in a column only 39 wide.
            case 5:
               Label1.Text = "单元格类型 - Currency";
               Label2.Text = "Currency类型用来表示浮点数数值。可以自定义正数和负数的格式，小数位数，货币符号以及其他很多属性。展开D列可看到真实的值。";
               break;
            case 6:
               Label1.Text = "单元格类型 - DateTime";
               Label2.Text = "DateTime类型可用来显示任何一个合法的DateTime格式，从一些内置LongDateTime,ShortDateTime到一个完全自定义的DateTime格式。弹出式的或者下拉式的日历可以让选择日期更加方便。";
               break;
            case 7:
               Label1.Text = "单元格类型 - General";
               Label2.Text = "General类型一种类似于Excel默认单元格的类型。可根据用户输入的自动应用一些格式或者应用用户指定一些格式。";
               break;
            // The cells named in this description map to code coordinates as follows: B2 is [1,1],
            // D2 is [1,3], B4 is [3,1], B6 is [5,1] and D6 is [5,3]. The in-form jumps from D2 and
            // B6 are handled in fpSpread1_ButtonClicked.
            case 8:
               Label1.Text = "单元格类型 - HyperLink";
               Label2.Text = "HyperLink类型的单元格可以导航到web(单元格B2,B4和D6)或者为一些优先项写代码。单元格B4中含有多种链接而单元格D2和B6则导航到表单中的其他位置。";
               break;
            case 9:
               Label1.Text = "单元格类型 - ListBox";
               Label2.Text = "用ListBox类型可以显示多条项目并可选择其中项目。选择项目的值，索引号或者ItemData会被存储到单元格的Value属性值里。";
               break;
            case 10:
               Label1.Text = "单元格类型 - Mask";
               Label2.Text = "Mask类型的单元格可用来按照用户定义好的格式来规范一些数据。下面添加了大概10种自定义格式的Mask类型。";
               break;
            // Index 11 is the sheet whose check box fpSpread1_SubEditorOpening reads when the
            // drop-down grid opens.
            case 11:
               Label1.Text = "单元格类型 - MultiColumnComboBox";
               Label2.Text = " MultiColumnComboBox类型显示一个在下拉式中可做编辑并且有数据绑定和多列显示的Spread. ";
               break;
            case 12:
               Label1.Text = "单元格类型 - MultiOption";
               Label2.Text = "MultiOption单元格类型内置一些标准的Radio按钮，并可自定制按钮的图片，方向或其他更多选项。";
               break;
            case 13:
               Label1.Text = "单元格类型 - Number";
               Label2.Text = "Number类型单元格可被用来显示有不同格式的数据。现在也支持了分数格式。";
               break;
            case 14:
               Label1.Text = "单元格类型 - Percent";
               Label2.Text = "Percent单元格类型是被用来把格式化的浮点数转成百分比。";
               break;
            case 15:
               Label1.Text = "单元格类型 - Progress";
               Label2.Text = "用Progress单元格类型可将数据有一个可视表现。可用图片，渐变色以及方向属性去自定义它的外观。";
               // Started only after the labels are set. The doTimer(false) call at the top of this
               // method has already removed any earlier handler, so this attaches exactly one.
               this.doTimer(true);
               break;
            // The description names B2 and B3, which are [1,1] and [2,1] in code: the pattern cell
            // and the checked cell linked by fpSpread1_EditModeOn.
            case 16:
               Label1.Text = "单元格类型 - RegularExpression";
               Label2.Text = "RegularExpression类型是用来在离开编辑状态时对表达式进行评估的。单元格 B3 只允许输入合法的电子邮件地址。要为单元格 B3 添加自己的表达式，需要通过修改单元格 B2 中的表达式。";
               break;
            case 17:
               Label1.Text = "单元格类型 - RichText";
               Label2.Text = "下面示例演示了在Spread WinForm下每一种不同的编码。";
               break;
            case 18:
               Label1.Text = "单元格类型 - Slider";
               Label2.Text = "Slider单元格类型是一个完全自定制的类型。从轨迹、刻度、滑块的颜色到Slider的方向，Value的值以及其他更多设置。";
               break;
            case 19:
               Label1.Text = "单元格类型 - Text";
               Label2.Text = "Text单元格类型用来显示和编辑在多种格式下的文本。用密码字符可设置一个带密码的单元格或者一个自动填充的单元格。";
               break;
         }
      }
      /// <summary>
      /// Handles clicks inside cell editors. Hyperlink and multi-option editors are told apart by
      /// control type, then by the row and column of the clicked cell on the active sheet. The
      /// sheet index itself is not checked, so only sheets that have such editors at these
      /// coordinates can reach a branch.
      /// </summary>
      private void fpSpread1_ButtonClicked(object sender, FarPoint.Win.Spread.EditorNotifyEventArgs e)
      {
         if (e.EditingControl is FpHyperlink)
         {
            // On the hyperlink sheet, a click in D2, [1,3], moves the active cell to B6, [5,1], on
            // the same sheet.
            if (e.Row == 1 && e.Column == 3)
            {
               this.fpSpread1.ActiveSheet.SetActiveCell(5, 1);
            }
            else if (e.Row == 5 && e.Column == 1)
            {
               // A click in B6 sets ActiveSheetIndex to 0, the same property
               // fpSpread1_ActiveSheetChanged reads to choose the header text.
               this.fpSpread1.ActiveSheetIndex = 0;
            }
         }
         else if (e.EditingControl is FpMultiOption)
         {
            // Only D2, [1,3], on the multi-option sheet drives these appearance changes. mo.Value
            // is the index of the selected option: 0 for Default, 1 for Visual Style, 2 for User
            // Images, in the order InitMultiOption gives them.
            if (e.Row == 1 && e.Column == 3)
            {
               FpMultiOption mo = (FpMultiOption)e.EditingControl;
               switch (mo.Value)
               {
                  // Each case changes both the live editing control mo and the cell's own style
                  // and cell type. That way the look chosen while editing remains after the editor
                  // closes, because the cell type keeps the same settings.
                  case 0:
                     {
                        // turn this cell's Visual Style off
                        this.fpSpread1.ActiveSheet.Cells[1, 3].VisualStyles = VisualStyles.Off;

                        // Remove the custom image...
                        mo.Picture = null;
                        mo.VisualStyles = VisualStyles.Off;

                        // and force a repaint
                        mo.Invalidate();

                        // remove the picture from the CellType's Picture Property...
                        ((MultiOptionCellType)this.fpSpread1.ActiveSheet.Cells[1, 3].CellType).Picture = null;
                        break;
                     }
                  // Option 1 turns visual styles on for both the cell and the editor and clears
                  // any custom pictures, so the themed radio buttons are what gets drawn.
                  case 1:
                     {
                        // Turn the Visual Style of this cell on...
                        this.fpSpread1.ActiveSheet.Cells[1, 3].VisualStyles = VisualStyles.On;

                        // Turn the Visual Style of the Editing control on...
                        mo.VisualStyles = VisualStyles.On;

                        // Remove the custom image...
                        mo.Picture = null;

                        // remove the picture from the CellType's Picture Property...
                        ((MultiOptionCellType)this.fpSpread1.ActiveSheet.Cells[1, 3].CellType).Picture = null;

                        // And force a repaint
                        mo.Invalidate();

                        break;
                     }
                  // Option 2 turns visual styles off and loads two embedded GIFs by their full
                  // manifest resource names. GetManifestResourceStream returns null when a name
                  // does not match an embedded resource, and Image.FromStream then fails.
                  case 2:
                     {
                        // Turn the Visual Style of this cell off...
                        this.fpSpread1.ActiveSheet.Cells[1, 3].VisualStyles =
                           VisualStyles.Off;

                        // and the editing control
                        System.IO.Stream strm1 = this.GetType().Assembly.GetManifestResourceStream("FarPoint.Win.ResourcePortal.face_sad.GIF");
                        // strm1 is the sad face and strm2 the happy face. The lines below assign
                        // Up and UpFocused from strm1 and Down and DownFocused from strm2, first
                        // on the editor and then again on the cell type.
                        System.IO.Stream strm2 = this.GetType().Assembly.GetManifestResourceStream("FarPoint.Win.ResourcePortal.face_happy.GIF");

                        // now set the picture property
                        mo.Picture[RadioPictureType.Up] = Image.FromStream(strm1);
                        mo.Picture[RadioPictureType.UpFocused] = Image.FromStream(strm1);
                        mo.Picture[RadioPictureType.Down] = Image.FromStream(strm2);
                        mo.Picture[RadioPictureType.DownFocused] = Image.FromStream(strm2);
                        mo.VisualStyles = VisualStyles.Off;

                        // Set the picture in the CellType as well.
                        ((MultiOptionCellType)this.fpSpread1.ActiveSheet.Cells[1, 3].CellType).Picture[RadioPictureType.Up] = Image.FromStream(strm1);
                        ((MultiOptionCellType)this.fpSpread1.ActiveSheet.Cells[1, 3].CellType).Picture[RadioPictureType.UpFocused] = Image.FromStream(strm1);
                        ((MultiOptionCellType)this.fpSpread1.ActiveSheet.Cells[1, 3].CellType).Picture[RadioPictureType.Down] = Image.FromStream(strm2);
                        ((MultiOptionCellType)this.fpSpread1.ActiveSheet.Cells[1, 3].CellType).Picture[RadioPictureType.DownFocused] = Image.FromStream(strm2);

                        break;
                     }
               }
            }
         }
      }

      /// <summary>
      /// Copies the combo's editor value into the cell on its right each time the selection
      /// changes. The value comes from the cell type's GetEditorValue, so its kind follows that
      /// cell type's EditorValue setting. On the combo sheet, B2 yields the item text, B4 the
      /// ItemData (choosing Georgia writes GA), and B6 the index (choosing the fourth name writes
      /// 3). Column e.Column + 1 is column C, index 2, headed Value.
      /// </summary>
      private void fpSpread1_ComboSelChange(object sender, FarPoint.Win.Spread.EditorNotifyEventArgs e)
      {
         // update the value in the next cell of the row
         this.fpSpread1.ActiveSheet.Cells[e.Row, e.Column + 1].Value = ((FarPoint.Win.Spread.CellType.IEditor)this.fpSpread1.ActiveSheet.Cells[e.Row, e.Column].CellType).GetEditorValue();
      }

      private void fpSpread1_Error(object sender, FarPoint.Win.Spread.ErrorEventArgs e)
      {
      }

      /// <summary>
      /// Editing B3 of the RegularExpression sheet (index 16) starts with the pattern typed into
      /// B2, so the check made when the edit ends follows B2, as the header text says.
      /// </summary>
      private void fpSpread1_EditModeOn(object sender, System.EventArgs e)
      {
         // Both the sheet index and the active cell are checked, so only entering edit mode on B3,
         // [2,1], of sheet 16 refreshes the pattern. Edit mode on any other cell leaves B3's
         // pattern alone.
         FarPoint.Win.Spread.SheetView sheet = this.fpSpread1.ActiveSheet;
         // B2's Text is copied, which is the string as the cell shows it. The cast expects B3 to
         // still carry the RegularExpressionCellType set by InitRegularExpression.
         if (this.fpSpread1.ActiveSheetIndex == 16 && sheet.ActiveRowIndex == 2 && sheet.ActiveColumnIndex == 1)
            ((RegularExpressionCellType)sheet.Cells[2, 1].CellType).RegularExpression = sheet.Cells[1, 1].Text;
      }

      /// <summary>
      /// Fills every sheet once when the form loads, calling one Init method per sheet in index
      /// order 0 to 19. Each Init method writes only to its own sheet, so their order does not
      /// matter to one another. They run after InitializeComponent has created and reset all the
      /// sheets.
      /// </summary>
      private void celltypes_Load(object sender, System.EventArgs e)
      {
         // Turn off tabstrip editing
         this.fpSpread1.TabStripInsertTab = false;

         this.InitBarCode();
         this.InitButton();
         this.InitCheckBox();
         this.InitColorPicker();
         this.InitCombo();
         this.InitCurrency();
         this.InitDateTime();
         this.InitGeneral();
         this.InitHyperLink();
         this.InitListBox();
         this.InitMask();
         this.InitMulitColumnCombo();
         this.InitMultiOption();
         this.InitNumber();
         this.InitPercent();
         this.InitProgress();
         this.InitRegularExpression();
         this.InitRichText();
         this.InitSlider();
         this.InitText();
      }
      /// <summary>
      /// Lays out label and bar code pairs on rows 1, 3, 5, 7 and 9. Even columns (0, 2, 4) hold
      /// captions, mostly on an aqua background. The odd column to the right of each caption holds
      /// a bar code, usually for the value 12345. Every symbology gets its own BarCodeCellType
      /// instance, sized in millimetres through BarSize and padded through BarCodePadding.
      /// </summary>
      public void InitBarCode()
      {
         // A fixed en-US culture with user overrides disabled. The parse settings cloned from it
         // below therefore do not depend on the machine's regional settings.
         CultureInfo ci = new CultureInfo("en-US", false);

         // setup Code 39 cell type
         FarPoint.Win.Spread.CellType.BarCodeCellType cellType1 = new BarCodeCellType();

         // setup Code 128 cell type
         FarPoint.Win.Spread.CellType.BarCodeCellType cellType2 = new BarCodeCellType();

         // setup Code 49 cell type
         FarPoint.Win.Spread.CellType.BarCodeCellType cellType3 = new BarCodeCellType();

         // setup date cell type
         FarPoint.Win.Spread.CellType.TextCellType cellType4 = new TextCellType();

         // setup JAN8 cell types
         FarPoint.Win.Spread.CellType.BarCodeCellType cellType5 = new BarCodeCellType();

         // setup Code 93 cell type
         FarPoint.Win.Spread.CellType.BarCodeCellType cellType6 = new BarCodeCellType();

         // setup Date cell type
         FarPoint.Win.Spread.CellType.TextCellType cellType7 = new TextCellType();

         // setup JAN13 cell types
         FarPoint.Win.Spread.CellType.BarCodeCellType cellType8 = new BarCodeCellType();

         // EAN 128 cell type
         FarPoint.Win.Spread.CellType.BarCodeCellType cellType9 = new BarCodeCellType();

         // ITF cell type
         FarPoint.Win.Spread.CellType.BarCodeCellType cellType10 = new BarCodeCellType();

         // PostNet cell type
         FarPoint.Win.Spread.CellType.BarCodeCellType cellType11 = new BarCodeCellType();

         // UPC cell type
         FarPoint.Win.Spread.CellType.BarCodeCellType cellType12 = new BarCodeCellType();

         // NW7 cell type
         FarPoint.Win.Spread.CellType.BarCodeCellType cellType13 = new BarCodeCellType();

         // word-wrapped text cell type
         FarPoint.Win.Spread.CellType.TextCellType cellType14 = new TextCellType();

         // JapanesePostal
         FarPoint.Win.Spread.CellType.BarCodeCellType cellType15 = new BarCodeCellType();

         // PDF 417
         FarPoint.Win.Spread.CellType.BarCodeCellType cellType16 = new BarCodeCellType();

         // QRCode
         FarPoint.Win.Spread.CellType.BarCodeCellType cellType17 = new BarCodeCellType();

         // Code 39
         // format value
         this.BarCodeSheet.Cells[1, 0].ParseFormatString = "G";
         this.BarCodeSheet.Cells[1, 0].Value = "Code 39";
         this.BarCodeSheet.Cells[1, 0].BackColor = System.Drawing.Color.Aqua;
         // Both quiet-zone values are empty strings on every bar code here except Code 49, which
         // gets 5.027mm on each side.
         cellType1.BarCodePadding = new FarPoint.Win.Spread.CellType.BarCode.Quiet("", "");
         // BarSize takes a width and a height as millimetre strings. Across the sheet, widths
         // alternate between 30.691mm and 32.014mm, and heights range from 17.197mm down to 9.26mm
         // for PDF 417 and QR Code.
         cellType1.BarSize = new FarPoint.Win.Spread.CellType.BarCode.BarSize("30.691mm", "17.197mm");
         cellType1.Type = new FarPoint.Win.Spread.CellType.BarCode.Code39("");
         this.BarCodeSheet.Cells[1, 1].CellType = cellType1;
         this.BarCodeSheet.Cells[1, 1].Value = "12345";

         // Code 128
         // format value
         this.BarCodeSheet.Cells[1, 2].ParseFormatString = "G";
         this.BarCodeSheet.Cells[1, 2].Value = "Code 128";
         this.BarCodeSheet.Cells[1, 2].BackColor = System.Drawing.Color.Aqua;
         cellType2.BarCodePadding = new FarPoint.Win.Spread.CellType.BarCode.Quiet("", "");
         cellType2.BarSize = new FarPoint.Win.Spread.CellType.BarCode.BarSize("32.014mm", "17.197mm");
         cellType2.Type = new FarPoint.Win.Spread.CellType.BarCode.Code128();
         this.BarCodeSheet.Cells[1, 3].CellType = cellType2;
         // The parse info is a clone, so changing its digits and grouping leaves the culture
         // object untouched. With NumberDecimalDigits 0, NumberGroupSizes {0} and the "n" format,
         // 12345 formats as 12345 rather than 12,345.00. The same three settings repeat for the
         // other numeric bar code cells.
         this.BarCodeSheet.Cells[1, 3].ParseFormatInfo = (System.Globalization.NumberFormatInfo)ci.NumberFormat.Clone();
         ((System.Globalization.NumberFormatInfo)this.BarCodeSheet.Cells[1, 3].ParseFormatInfo).NumberDecimalDigits = 0;
         ((System.Globalization.NumberFormatInfo)this.BarCodeSheet.Cells[1, 3].ParseFormatInfo).NumberGroupSizes = new int[] { 0 };
         this.BarCodeSheet.Cells[1, 3].ParseFormatString = "n";
         // Stored as an int here, while the Code 39 and Code 49 cells receive the string "12345".
         // Both kinds of value are assigned to bar code cells on this sheet.
         this.BarCodeSheet.Cells[1, 3].Value = 12345;

         // Code 49
         // format value
         this.BarCodeSheet.Cells[1, 4].ParseFormatString = "G";
         this.BarCodeSheet.Cells[1, 4].Value = "Code 49";
         this.BarCodeSheet.Cells[1, 4].BackColor = System.Drawing.Color.Aqua;
         cellType3.BarCodePadding = new FarPoint.Win.Spread.CellType.BarCode.Quiet("5.027mm", "5.027mm");
         cellType3.BarSize = new FarPoint.Win.Spread.CellType.BarCode.BarSize("30.691mm", "14.816mm");
         cellType3.Type = new FarPoint.Win.Spread.CellType.BarCode.Code49("");
         this.BarCodeSheet.Cells[1, 5].CellType = cellType3;
         this.BarCodeSheet.Cells[1, 5].ParseFormatInfo = (System.Globalization.NumberFormatInfo)ci.NumberFormat.Clone();
         ((System.Globalization.NumberFormatInfo)this.BarCodeSheet.Cells[1, 5].ParseFormatInfo).NumberDecimalDigits = 0;
         ((System.Globalization.NumberFormatInfo)this.BarCodeSheet.Cells[1, 5].ParseFormatInfo).NumberGroupSizes = new int[] { 0 };
         this.BarCodeSheet.Cells[1, 5].ParseFormatString = "n";
         this.BarCodeSheet.Cells[1, 5].Value = "12345";

         // date
         // display string format
         this.BarCodeSheet.Cells[3, 0].CellType = cellType4;
         this.BarCodeSheet.Cells[3, 0].BackColor = System.Drawing.Color.Aqua;
         this.BarCodeSheet.Cells[3, 0].ParseFormatInfo = (System.Globalization.DateTimeFormatInfo)ci.DateTimeFormat.Clone();
         // This caption cell has its own TextCellType, a DateTimeFormatInfo clone as parse info,
         // and no parse format string. Most other captions only set ParseFormatString "G".
         this.BarCodeSheet.Cells[3, 0].ParseFormatString = null;
         this.BarCodeSheet.Cells[3, 0].Value = "Jan 8";

         // JAN8
         // format value
         cellType5.BarCodePadding = new FarPoint.Win.Spread.CellType.BarCode.Quiet("", "");
         cellType5.BarSize = new FarPoint.Win.Spread.CellType.BarCode.BarSize("32.014mm", "14.816mm");
         cellType5.Type = new FarPoint.Win.Spread.CellType.BarCode.JAN8();
         this.BarCodeSheet.Cells[3, 1].CellType = cellType5;
         this.BarCodeSheet.Cells[3, 1].ParseFormatInfo = (System.Globalization.NumberFormatInfo)ci.NumberFormat.Clone();
         ((System.Globalization.NumberFormatInfo)this.BarCodeSheet.Cells[3, 1].ParseFormatInfo).NumberDecimalDigits = 0;
         ((System.Globalization.NumberFormatInfo)this.BarCodeSheet.Cells[3, 1].ParseFormatInfo).NumberGroupSizes = new int[] { 0 };
         this.BarCodeSheet.Cells[3, 1].ParseFormatString = "n";
         this.BarCodeSheet.Cells[3, 1].Value = 12345;

         // Code 93
         // format value
         this.BarCodeSheet.Cells[3, 2].ParseFormatString = "G";
         this.BarCodeSheet.Cells[3, 2].Value = "Code 93";
         this.BarCodeSheet.Cells[3, 2].BackColor = System.Drawing.Color.Aqua;
         cellType6.BarCodePadding = new FarPoint.Win.Spread.CellType.BarCode.Quiet("", "");
         cellType6.BarSize = new FarPoint.Win.Spread.CellType.BarCode.BarSize("30.691mm", "16.933mm");
         cellType6.Type = new FarPoint.Win.Spread.CellType.BarCode.Code93();
         this.BarCodeSheet.Cells[3, 3].CellType = cellType6;
         this.BarCodeSheet.Cells[3, 3].ParseFormatInfo = (System.Globalization.NumberFormatInfo)ci.NumberFormat.Clone();
         ((System.Globalization.NumberFormatInfo)this.BarCodeSheet.Cells[3, 3].ParseFormatInfo).NumberDecimalDigits = 0;
         ((System.Globalization.NumberFormatInfo)this.BarCodeSheet.Cells[3, 3].ParseFormatInfo).NumberGroupSizes = new int[] { 0 };
         this.BarCodeSheet.Cells[3, 3].ParseFormatString = "n";
         this.BarCodeSheet.Cells[3, 3].Value = 12345;

         // Date
         // display string format
         this.BarCodeSheet.Cells[3, 4].CellType = cellType7;
         this.BarCodeSheet.Cells[3, 4].ParseFormatInfo = (System.Globalization.DateTimeFormatInfo)ci.DateTimeFormat.Clone();
         this.BarCodeSheet.Cells[3, 4].ParseFormatString = null;
         this.BarCodeSheet.Cells[3, 4].Value = "Jan 13";
         this.BarCodeSheet.Cells[3, 4].BackColor = System.Drawing.Color.Aqua;

         // JAN13
         // format value
         cellType8.BarCodePadding = new FarPoint.Win.Spread.CellType.BarCode.Quiet("", "");
         cellType8.BarSize = new FarPoint.Win.Spread.CellType.BarCode.BarSize("32.014mm", "16.933mm");
         cellType8.Type = new FarPoint.Win.Spread.CellType.BarCode.JAN13();
         this.BarCodeSheet.Cells[3, 5].CellType = cellType8;
         this.BarCodeSheet.Cells[3, 5].ParseFormatInfo = (System.Globalization.NumberFormatInfo)ci.NumberFormat.Clone();
         ((System.Globalization.NumberFormatInfo)this.BarCodeSheet.Cells[3, 5].ParseFormatInfo).NumberDecimalDigits = 0;
         ((System.Globalization.NumberFormatInfo)this.BarCodeSheet.Cells[3, 5].ParseFormatInfo).NumberGroupSizes = new int[] { 0 };
         this.BarCodeSheet.Cells[3, 5].ParseFormatString = "n";
         this.BarCodeSheet.Cells[3, 5].Value = 123345;

         // EAN128
         // format value
         this.BarCodeSheet.Cells[5, 0].ParseFormatString = "G";
         this.BarCodeSheet.Cells[5, 0].BackColor = System.Drawing.Color.Aqua;
         this.BarCodeSheet.Cells[5, 0].Value = "Ean 128";
         cellType9.BarCodePadding = new FarPoint.Win.Spread.CellType.BarCode.Quiet("", "");
         cellType9.BarSize = new FarPoint.Win.Spread.CellType.BarCode.BarSize("30.691mm", "14.287mm");
         cellType9.Type = new FarPoint.Win.Spread.CellType.BarCode.EAN128();
         this.BarCodeSheet.Cells[5, 1].CellType = cellType9;
         this.BarCodeSheet.Cells[5, 1].Value = "12345";

         // ITF
         // format value
         this.BarCodeSheet.Cells[5, 2].ParseFormatString = "G";
         this.BarCodeSheet.Cells[5, 2].BackColor = System.Drawing.Color.Aqua;
         this.BarCodeSheet.Cells[5, 2].Value = "ITF";
         cellType10.BarCodePadding = new FarPoint.Win.Spread.CellType.BarCode.Quiet("", "");
         cellType10.BarSize = new FarPoint.Win.Spread.CellType.BarCode.BarSize("32.014mm", "14.287mm");
         cellType10.Type = new FarPoint.Win.Spread.CellType.BarCode.ITF("");
         this.BarCodeSheet.Cells[5, 3].CellType = cellType10;
         this.BarCodeSheet.Cells[5, 3].Value = "12345";

         // PostNet
         // format value
         this.BarCodeSheet.Cells[5, 4].ParseFormatString = "G";
         this.BarCodeSheet.Cells[5, 4].BackColor = System.Drawing.Color.Aqua;
         this.BarCodeSheet.Cells[5, 4].Value = "PostNet";
         cellType11.BarCodePadding = new FarPoint.Win.Spread.CellType.BarCode.Quiet("", "");
         cellType11.BarSize = new FarPoint.Win.Spread.CellType.BarCode.BarSize("30.691mm", "12.7mm");
         // PostNet is the only bar code type on this sheet given a FixedLength, set to 12.
         cellType11.FixedLength = 12;
         cellType11.Type = new FarPoint.Win.Spread.CellType.BarCode.PostNet();
         this.BarCodeSheet.Cells[5, 5].CellType = cellType11;
         this.BarCodeSheet.Cells[5, 5].Value = "12345";

         // UPC
         // format value
         this.BarCodeSheet.Cells[7, 0].ParseFormatString = "G";
         this.BarCodeSheet.Cells[7, 0].BackColor = System.Drawing.Color.Aqua;
         this.BarCodeSheet.Cells[7, 0].Value = "UPC";
         cellType12.BarCodePadding = new FarPoint.Win.Spread.CellType.BarCode.Quiet("", "");
         cellType12.BarSize = new FarPoint.Win.Spread.CellType.BarCode.BarSize("32.014mm", "12.7mm");
         cellType12.Type = new FarPoint.Win.Spread.CellType.BarCode.UPC("");
         this.BarCodeSheet.Cells[7, 1].CellType = cellType12;
         this.BarCodeSheet.Cells[7, 1].Value = "12345";

         // NW7
         // format value
         this.BarCodeSheet.Cells[7, 2].ParseFormatString = "G";
         this.BarCodeSheet.Cells[7, 2].BackColor = System.Drawing.Color.Aqua;
         this.BarCodeSheet.Cells[7, 2].Value = "NW7";
         cellType13.BarCodePadding = new FarPoint.Win.Spread.CellType.BarCode.Quiet("", "");
         cellType13.BarSize = new FarPoint.Win.Spread.CellType.BarCode.BarSize("30.691mm", "11.641mm");
         cellType13.Type = new FarPoint.Win.Spread.CellType.BarCode.NW7();
         this.BarCodeSheet.Cells[7, 3].CellType = cellType13;
         this.BarCodeSheet.Cells[7, 3].Value = "12345";

         // word-wrapped text
         // parse string
         cellType14.WordWrap = true;
         // The Japanese Postal caption is the one caption given a word-wrapping text cell type, so
         // it can break onto a second line inside column 4.
         this.BarCodeSheet.Cells[7, 4].CellType = cellType14;
         this.BarCodeSheet.Cells[7, 4].BackColor = System.Drawing.Color.Aqua;
         this.BarCodeSheet.Cells[7, 4].ParseFormatString = "G";
         this.BarCodeSheet.Cells[7, 4].Value = "Japanese Postal";

         // JapanesePostal
         // format value
         cellType15.BarCodePadding = new FarPoint.Win.Spread.CellType.BarCode.Quiet("", "");
         cellType15.BarSize = new FarPoint.Win.Spread.CellType.BarCode.BarSize("32.014mm", "11.641mm");
         cellType15.Type = new FarPoint.Win.Spread.CellType.BarCode.JapanesePostal();
         this.BarCodeSheet.Cells[7, 5].CellType = cellType15;
         this.BarCodeSheet.Cells[7, 5].Value = "12345";

         // PDF 417
         // format value
         this.BarCodeSheet.Cells[9, 0].BackColor = System.Drawing.Color.Aqua;
         this.BarCodeSheet.Cells[9, 0].ParseFormatString = "G";
         this.BarCodeSheet.Cells[9, 0].Value = "PDF 417";
         cellType16.BarCodePadding = new FarPoint.Win.Spread.CellType.BarCode.Quiet("", "");
         cellType16.BarSize = new FarPoint.Win.Spread.CellType.BarCode.BarSize("30.691mm", "9.26mm");
         cellType16.Type = new FarPoint.Win.Spread.CellType.BarCode.PDF417("");
         this.BarCodeSheet.Cells[9, 1].CellType = cellType16;
         this.BarCodeSheet.Cells[9, 1].Value = "12345";

         // QR Code
         // format value
         this.BarCodeSheet.Cells[9, 2].ParseFormatString = "G";
         this.BarCodeSheet.Cells[9, 2].BackColor = System.Drawing.Color.Aqua;
         this.BarCodeSheet.Cells[9, 2].Value = "QRCode";
         cellType17.BarCodePadding = new FarPoint.Win.Spread.CellType.BarCode.Quiet("", "");
         cellType17.BarSize = new FarPoint.Win.Spread.CellType.BarCode.BarSize("32.014mm", "9.26mm");
         cellType17.Type = new FarPoint.Win.Spread.CellType.BarCode.QRCode("");
         this.BarCodeSheet.Cells[9, 3].CellType = cellType17;
         this.BarCodeSheet.Cells[9, 3].Value = "12345";

         // resize
         this.BarCodeSheet.Columns[1].Width = 117F;
         this.BarCodeSheet.Columns[2].Width = 72F;
         this.BarCodeSheet.Columns[3].Width = 122F;
         this.BarCodeSheet.Columns[5].Width = 122F;
         // Only the bar code rows get taller, from 49 to 66. The empty rows 0, 2, 4, 6 and 8
         // between them keep the default height and act as spacers.
         this.BarCodeSheet.Rows[1].Height = 66F;
         this.BarCodeSheet.Rows[3].Height = 57F;
         this.BarCodeSheet.Rows[5].Height = 65F;
         this.BarCodeSheet.Rows[7].Height = 55F;
         this.BarCodeSheet.Rows[9].Height = 49F;
         // Trims the sheet to ten columns, 0 to 9. Every cell set above lies within columns 0 to
         // 5.
         this.BarCodeSheet.Columns.Count = 10;
      }

      /// <summary>
      /// Places eleven button cell types, each a separate instance, on rows 1, 3, 5 and 7 in
      /// columns 1, 3 and 4. They show text orientation, gradients, a two-state button and
      /// pictures. Appearance that belongs to the cell (VisualStyles, font, fore color, spans) is
      /// set on the cell; everything else is set on the cell type.
      /// </summary>
      public void InitButton()
      {
         FarPoint.Win.Spread.CellType.ButtonCellType cellType1 = new FarPoint.Win.Spread.CellType.ButtonCellType();
         FarPoint.Win.Spread.CellType.ButtonCellType cellType2 = new FarPoint.Win.Spread.CellType.ButtonCellType();
         FarPoint.Win.Spread.CellType.ButtonCellType cellType3 = new FarPoint.Win.Spread.CellType.ButtonCellType();
         FarPoint.Win.Spread.CellType.ButtonCellType cellType4 = new FarPoint.Win.Spread.CellType.ButtonCellType();
         FarPoint.Win.Spread.CellType.ButtonCellType cellType5 = new FarPoint.Win.Spread.CellType.ButtonCellType();
         FarPoint.Win.Spread.CellType.ButtonCellType cellType6 = new FarPoint.Win.Spread.CellType.ButtonCellType();
         FarPoint.Win.Spread.CellType.ButtonCellType cellType7 = new FarPoint.Win.Spread.CellType.ButtonCellType();
         FarPoint.Win.Spread.CellType.ButtonCellType cellType8 = new FarPoint.Win.Spread.CellType.ButtonCellType();
         FarPoint.Win.Spread.CellType.ButtonCellType cellType9 = new FarPoint.Win.Spread.CellType.ButtonCellType();
         FarPoint.Win.Spread.CellType.ButtonCellType cellType10 = new FarPoint.Win.Spread.CellType.ButtonCellType();
         FarPoint.Win.Spread.CellType.ButtonCellType cellType11 = new FarPoint.Win.Spread.CellType.ButtonCellType();

         cellType1.ButtonColor2 = System.Drawing.SystemColors.ButtonFace;
         cellType1.Text = "点击一下";
         // TextDown replaces Text as the caption while the button is held down.
         cellType1.TextDown = "按下!";
         this.ButtonSheet.Cells[1, 1].CellType = cellType1;

         cellType2.ButtonColor2 = System.Drawing.SystemColors.ButtonFace;
         cellType2.Text = "文本";
         this.ButtonSheet.Cells[1, 3].CellType = cellType2;

         cellType3.ButtonColor2 = System.Drawing.SystemColors.ButtonFace;
         cellType3.Text = "文本";
         cellType3.TextOrientation = TextOrientation.TextHorizontalFlipped;
         this.ButtonSheet.Cells[1, 4].CellType = cellType3;

         cellType4.BackgroundStyle = BackStyle.Gradient;
         cellType4.ButtonColor = Color.CornflowerBlue;
         cellType4.ButtonColor2 = Color.LightBlue;
         cellType4.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical;
         cellType4.Text = "渐变";
         // Each button with custom colors turns theming off one way or another. Here and at D4 it
         // is UseVisualStyleBackColor false on the cell type; at E4 and D6 it is VisualStyles.Off
         // on the cell.
         cellType4.UseVisualStyleBackColor = false;
         this.ButtonSheet.Cells[3, 1].CellType = cellType4;

         cellType5.UseVisualStyleBackColor = false;
         cellType5.ButtonColor = Color.Goldenrod;
         cellType5.Text = "文本";
         cellType5.TextOrientation = TextOrientation.TextVertical;
         this.ButtonSheet.Cells[3, 3].CellType = cellType5;

         cellType6.ButtonColor = Color.Aqua;
         cellType6.ButtonColor2 = System.Drawing.SystemColors.ButtonFace;
         cellType6.Text = "文本";
         cellType6.TextOrientation = TextOrientation.TextVerticalFlipped;
         this.ButtonSheet.Cells[3, 4].CellType = cellType6;
         this.ButtonSheet.Cells[3, 4].VisualStyles = VisualStyles.Off;

         // TwoState makes the button keep its pressed state between clicks. The cell value 0
         // assigned below starts it in the up state, showing Text rather than TextDown.
         cellType7.TwoState = true;
         cellType7.ButtonColor2 = System.Drawing.SystemColors.ButtonFace;
         cellType7.Text = "弹起状态";
         cellType7.TextDown = "按下状态";
         this.ButtonSheet.Cells[5, 1].CellType = cellType7;
         this.ButtonSheet.Cells[5, 1].Value = 0;

         cellType8.BackgroundStyle = BackStyle.Gradient;
         cellType8.ButtonColor = Color.Crimson;
         cellType8.ButtonColor2 = Color.White;
         cellType8.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.BackwardDiagonal;
         cellType8.Text = "文字";
         cellType8.TextColor = Color.White;
         cellType8.TextOrientation = TextOrientation.TextTopDown;
         this.ButtonSheet.Cells[5, 3].CellType = cellType8;
         this.ButtonSheet.Cells[5, 3].ForeColor = Color.White;
         this.ButtonSheet.Cells[5, 3].VisualStyles = VisualStyles.Off;

         cellType9.ButtonColor2 = System.Drawing.SystemColors.ButtonFace;
         cellType9.Text = "文字";
         cellType9.TextOrientation = TextOrientation.TextTopDownRTL;
         this.ButtonSheet.Cells[5, 4].CellType = cellType9;
         this.ButtonSheet.Cells[5, 4].Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F);

         cellType10.ButtonColor2 = System.Drawing.SystemColors.ButtonFace;
         // Two embedded PNGs: strm1 for the normal face and strm2 for PictureDown. strm1 is read
         // again further down for the rotated button.
         System.IO.Stream strm1 = this.GetType().Assembly.GetManifestResourceStream("FarPoint.Win.ResourcePortal.website.png");
         System.IO.Stream strm2 = this.GetType().Assembly.GetManifestResourceStream("FarPoint.Win.ResourcePortal.forums.png");
         cellType10.PictureDown = Image.FromStream(strm2);
         cellType10.Picture = Image.FromStream(strm1);
         cellType10.Text = "图片";
         this.ButtonSheet.Cells[7, 1].CellType = cellType10;
         // RowSpan 2 merges B8 with B9, giving the picture button two rows of height.
         this.ButtonSheet.Cells[7, 1].RowSpan = 2;

         cellType11.ButtonColor2 = System.Drawing.SystemColors.ButtonFace;
         cellType11.Text = "旋转!";
         cellType11.TextColor = System.Drawing.SystemColors.ActiveCaption;
         cellType11.TextOrientation = TextOrientation.TextRotateCustom;
         // The angle of 33 takes effect because TextOrientation is TextRotateCustom.
         // TextRightPictLeft puts the picture to the left of the rotated text.
         cellType11.TextRotationAngle = 33;
         cellType11.Picture = Image.FromStream(strm1);
         cellType11.TextAlign = ButtonTextAlign.TextRightPictLeft;
         this.ButtonSheet.Cells[7, 3].CellType = cellType11;
         // This button spans two columns and two rows, D8 through E9.
         this.ButtonSheet.Cells[7, 3].ColumnSpan = 2;
         this.ButtonSheet.Cells[7, 3].Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Bold);
         this.ButtonSheet.Cells[7, 3].RowSpan = 2;

         this.ButtonSheet.Columns[1].Width = 73F;
         // Column 2 is narrowed to 26 and holds no button, leaving a gap between columns 1 and 3.
         // Rows 1, 3, 5 and 7 are made taller, while the even rows keep the default height as
         // separators.
         this.ButtonSheet.Columns[2].Width = 26F;
         this.ButtonSheet.Columns[3].Width = 80F;
         this.ButtonSheet.Columns[4].Width = 80F;
         this.ButtonSheet.Rows[1].Height = 34F;
         this.ButtonSheet.Rows[3].Height = 76F;
         this.ButtonSheet.Rows[5].Height = 55F;
         this.ButtonSheet.Rows[7].Height = 75F;
      }

      /// <summary>
      /// Puts six check box cell types on rows 1, 3 and 5 in columns 1 and 3. They show true and
      /// false captions, a three-state box, custom pictures per state and text placement around the
      /// box. Column 3 is then sized from its contents.
      /// </summary>
      public void InitCheckBox()
      {
         FarPoint.Win.Spread.CellType.CheckBoxCellType cellType1 = new FarPoint.Win.Spread.CellType.CheckBoxCellType();
         FarPoint.Win.Spread.CellType.CheckBoxCellType cellType2 = new FarPoint.Win.Spread.CellType.CheckBoxCellType();
         FarPoint.Win.Spread.CellType.CheckBoxCellType cellType3 = new FarPoint.Win.Spread.CellType.CheckBoxCellType();
         FarPoint.Win.Spread.CellType.CheckBoxCellType cellType4 = new FarPoint.Win.Spread.CellType.CheckBoxCellType();
         FarPoint.Win.Spread.CellType.CheckBoxCellType cellType5 = new FarPoint.Win.Spread.CellType.CheckBoxCellType();
         FarPoint.Win.Spread.CellType.CheckBoxCellType cellType6 = new FarPoint.Win.Spread.CellType.CheckBoxCellType();

         LineBorder lineBorder1 = new LineBorder(System.Drawing.SystemColors.WindowFrame);

         // TextFalse and TextTrue replace the caption according to the checked state, so the label
         // on B2 changes when it is clicked.
         cellType1.TextFalse = "点击选中!";
         cellType1.TextTrue = "选中!";
         this.CheckBoxSheet.Cells[1, 1].CellType = cellType1;

         cellType2.Caption = "VisualStyles关闭";
         cellType2.TextAlign = ButtonTextAlign.TextLeftPictRight;
         this.CheckBoxSheet.Cells[1, 3].CellType = cellType2;
         this.CheckBoxSheet.Cells[1, 3].VisualStyles = VisualStyles.Off;
         this.CheckBoxSheet.Cells[1, 3].Value = true;

         cellType3.Caption = "3种状态!";
         cellType3.ThreeState = true;
         this.CheckBoxSheet.Cells[3, 1].Font = new System.Drawing.Font("Palatino Linotype", 8.25F, System.Drawing.FontStyle.Bold);
         this.CheckBoxSheet.Cells[3, 1].BackColor = System.Drawing.Color.Cyan;
         this.CheckBoxSheet.Cells[3, 1].Border = lineBorder1;
         this.CheckBoxSheet.Cells[3, 1].CellType = cellType3;
         this.CheckBoxSheet.Cells[3, 1].HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center;
         this.CheckBoxSheet.Cells[3, 1].VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center;
         // This three-state box is seeded with the integer 1, while the two-state boxes on this
         // sheet are seeded with true or false.
         this.CheckBoxSheet.Cells[3, 1].Value = 1;

         cellType4.Caption = "文本在上!";
         cellType4.TextAlign = ButtonTextAlign.TextTopPictBottom;
         this.CheckBoxSheet.Cells[3, 3].CellType = cellType4;
         this.CheckBoxSheet.Cells[3, 3].ForeColor = System.Drawing.Color.Blue;
         this.CheckBoxSheet.Cells[3, 3].BackColor = System.Drawing.Color.Beige;
         this.CheckBoxSheet.Cells[3, 3].HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center;
         this.CheckBoxSheet.Cells[3, 3].Value = false;

         // Three embedded GIFs are mapped to picture slots below. The sad face fills the two
         // Unchecked slots, the happy face the two Checked slots, and the plain face AllGrayed and
         // AllIndeterminate.
         System.IO.Stream strm1 = this.GetType().Assembly.GetManifestResourceStream("FarPoint.Win.ResourcePortal.face.GIF");
         System.IO.Stream strm2 = this.GetType().Assembly.GetManifestResourceStream("FarPoint.Win.ResourcePortal.face_sad.GIF");
         System.IO.Stream strm3 = this.GetType().Assembly.GetManifestResourceStream("FarPoint.Win.ResourcePortal.face_happy.GIF");

         cellType5.Caption = "你的图片";
         cellType5.ThreeState = true;
         cellType5.Picture[CheckBoxPictureIndex.AllUnchecked] = Image.FromStream(strm2);
         cellType5.Picture[CheckBoxPictureIndex.UncheckedIndeterminate] = Image.FromStream(strm2);
         cellType5.Picture[CheckBoxPictureIndex.AllChecked] = Image.FromStream(strm3);
         cellType5.Picture[CheckBoxPictureIndex.CheckedIndeterminate] = Image.FromStream(strm3);
         cellType5.Picture[CheckBoxPictureIndex.AllGrayed] = Image.FromStream(strm1);
         cellType5.Picture[CheckBoxPictureIndex.AllIndeterminate] = Image.FromStream(strm1);
         cellType5.TextAlign = ButtonTextAlign.TextBottomPictTop;
         this.CheckBoxSheet.Cells[5, 1].CellType = cellType5;
         this.CheckBoxSheet.Cells[5, 1].HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center;
         this.CheckBoxSheet.Cells[5, 1].Value = true;
         this.CheckBoxSheet.Cells[5, 1].VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center;

         cellType6.Caption = "文本在下";
         cellType6.TextAlign = ButtonTextAlign.TextBottomPictTop;
         this.CheckBoxSheet.Cells[5, 3].CellType = cellType6;
         this.CheckBoxSheet.Cells[5, 3].Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Bold);
         this.CheckBoxSheet.Cells[5, 3].ForeColor = System.Drawing.Color.Red;
         this.CheckBoxSheet.Cells[5, 3].HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center;
         this.CheckBoxSheet.Cells[5, 3].VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center;

         this.CheckBoxSheet.Columns[1].Width = 102F;
         this.CheckBoxSheet.Columns[2].Width = 31F;
         // The width is measured from the cells already in column 3, so this call must come after
         // their captions, fonts and alignment are set. Moved earlier, it would size the column
         // before that content exists.
         this.CheckBoxSheet.Columns[3].Width = CheckBoxSheet.GetPreferredColumnWidth(3);
         this.CheckBoxSheet.Rows[1].Height = 29F;
         this.CheckBoxSheet.Rows[3].Height = 40F;
         this.CheckBoxSheet.Rows[5].Height = 55F;
      }

      /// <summary>
      /// Four color picker cells at B2, D2, B4 and D4 show the Popup, drop-down Popup, DisplayOnly
      /// and FullCustom styles. All four set the other options alike, so only Style, DropDown,
      /// Caption, CustomColors, the initial value and the cell formatting vary between them.
      /// </summary>
      public void InitColorPicker()
      {
         FarPoint.Win.Spread.CellType.ColorPickerCellType cellType1 = new FarPoint.Win.Spread.CellType.ColorPickerCellType();
         FarPoint.Win.Spread.CellType.ColorPickerCellType cellType2 = new FarPoint.Win.Spread.CellType.ColorPickerCellType();
         FarPoint.Win.Spread.CellType.ColorPickerCellType cellType3 = new FarPoint.Win.Spread.CellType.ColorPickerCellType();
         FarPoint.Win.Spread.CellType.ColorPickerCellType cellType4 = new FarPoint.Win.Spread.CellType.ColorPickerCellType();

         LineBorder lineBorder1 = new LineBorder(System.Drawing.Color.DimGray);

         cellType1.AllowFullOpen = true;
         cellType1.AnyColor = false;
         cellType1.Caption = "选择颜色...";
         cellType1.CustomColors = null;
         cellType1.DropDown = false;
         cellType1.FullOpen = false;
         cellType1.SolidColorOnly = false;
         cellType1.Style = FarPoint.Win.Spread.CellType.ColorPickerStyle.Popup;
         cellType1.UnknownText = "";
         cellType1.UnknownTextStyle = FarPoint.Win.Spread.CellType.UnknownTextStyle.String;
         this.ColorPickerSheet.Cells[1, 1].CellType = cellType1;
         this.ColorPickerSheet.Cells[1, 1].VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center;

         cellType2.AllowFullOpen = true;
         cellType2.AnyColor = false;
         cellType2.Caption = "下拉";
         cellType2.CustomColors = null;
         cellType2.DropDown = true;
         cellType2.FullOpen = false;
         cellType2.SolidColorOnly = false;
         cellType2.Style = FarPoint.Win.Spread.CellType.ColorPickerStyle.Popup;
         cellType2.UnknownText = "";
         cellType2.UnknownTextStyle = FarPoint.Win.Spread.CellType.UnknownTextStyle.String;
         this.ColorPickerSheet.Cells[1, 3].CellType = cellType2;
         this.ColorPickerSheet.Cells[1, 3].Value = System.Drawing.SystemColors.Window;
         this.ColorPickerSheet.Cells[1, 3].VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center;

         cellType3.AllowFullOpen = true;
         cellType3.AnyColor = false;
         cellType3.Caption = null;
         cellType3.CustomColors = new int[] {
                                                16777215, 16777215, 16777215, 16777215,
                                                16777215, 16777215, 16777215, 16777215,
                                                16777215, 16777215, 16777215, 16777215,
                                                16777215, 16777215, 16777215, 16777215};
         cellType3.DropDown = false;
         cellType3.FullOpen = false;
         cellType3.SolidColorOnly = false;
         // DisplayOnly shows the color without offering a picker. TabStop false on the cell below
         // makes keyboard tabbing skip B4.
         cellType3.Style = FarPoint.Win.Spread.CellType.ColorPickerStyle.DisplayOnly;
         cellType3.UnknownText = "";
         cellType3.UnknownTextStyle = FarPoint.Win.Spread.CellType.UnknownTextStyle.String;
         this.ColorPickerSheet.Cells[3, 1].CellType = cellType3;
         this.ColorPickerSheet.Cells[3, 1].HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center;
         this.ColorPickerSheet.Cells[3, 1].TabStop = false;
         this.ColorPickerSheet.Cells[3, 1].Value = System.Drawing.Color.Red;
         this.ColorPickerSheet.Cells[3, 1].VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center;
         this.ColorPickerSheet.Cells[3, 1].Border = lineBorder1;

         cellType4.AllowFullOpen = true;
         cellType4.AnyColor = false;
         cellType4.Caption = "Team Color";
         cellType4.CustomColors = new int[] {
                                                16777215, 16777215, 16777215, 16777215,
                                                16777215, 16777215, 16777215, 16777215,
                                                16777215, 16777215, 16777215, 16777215,
                                                16777215, 16777215, 16777215, 16777215};
         cellType4.DropDown = false;
         cellType4.FullOpen = false;
         cellType4.SolidColorOnly = false;
         cellType4.Style = FarPoint.Win.Spread.CellType.ColorPickerStyle.FullCustom;
         cellType4.UnknownText = "";
         cellType4.UnknownTextStyle = FarPoint.Win.Spread.CellType.UnknownTextStyle.String;
         this.ColorPickerSheet.Cells[3, 3].CellType = cellType4;
         this.ColorPickerSheet.Cells[3, 3].HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right;
         // FromArgb with three bytes builds an opaque color from red 0, green 64 and blue 128.
         this.ColorPickerSheet.Cells[3, 3].Value = System.Drawing.Color.FromArgb(((System.Byte)(0)), ((System.Byte)(64)), ((System.Byte)(128)));
         this.ColorPickerSheet.Cells[3, 3].Border = lineBorder1;

         // Column 0 is narrowed to 42 and column 2 to 31, so the pickers in columns 1 and 3 sit
         // close to the captions and to each other.
         this.ColorPickerSheet.Columns[0].Width = 42F;
         this.ColorPickerSheet.Columns[1].Width = 115F;
         this.ColorPickerSheet.Columns[2].Width = 31F;
         this.ColorPickerSheet.Columns[3].Width = 128F;
         this.ColorPickerSheet.Rows[1].Height = 45F;
         this.ColorPickerSheet.Rows[3].Height = 47F;
      }
      /// <summary>
      /// Column 0 holds aqua captions and column 1 the combo cells. Column 2, headed Value,
      /// receives whatever fpSpread1_ComboSelChange copies from the combo to its left. Rows 1, 3
      /// and 5 show the three ways a combo reports its value; rows 7 and 9 replace the drop-down
      /// list with a custom ListBox and show an image list.
      /// </summary>
      public void InitCombo()
      {
         FarPoint.Win.Spread.CellType.ComboBoxCellType cellType1 = new FarPoint.Win.Spread.CellType.ComboBoxCellType();
         FarPoint.Win.Spread.CellType.ComboBoxCellType cellType2 = new FarPoint.Win.Spread.CellType.ComboBoxCellType();
         FarPoint.Win.Spread.CellType.ComboBoxCellType cellType3 = new FarPoint.Win.Spread.CellType.ComboBoxCellType();
         FarPoint.Win.Spread.CellType.ComboBoxCellType cellType4 = new FarPoint.Win.Spread.CellType.ComboBoxCellType();
         FarPoint.Win.Spread.CellType.ComboBoxCellType cellType5 = new FarPoint.Win.Spread.CellType.ComboBoxCellType();
         // A plain Windows Forms ListBox, filled and styled below, then handed to cellType4 as its
         // drop-down list control.
         System.Windows.Forms.ListBox listBox1 = new System.Windows.Forms.ListBox();

         this.ComboBoxSheet.Cells[0, 2].HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center;
         this.ComboBoxSheet.Cells[0, 2].Locked = true;
         this.ComboBoxSheet.Cells[0, 2].ParseFormatString = "G";
         this.ComboBoxSheet.Cells[0, 2].Value = "Value";
         this.ComboBoxSheet.Cells[0, 2].BackColor = System.Drawing.Color.Aqua;

         cellType1.ButtonAlign = ButtonAlign.Left;
         cellType1.Items = new string[] { "Apples", "Oranges", "Grapes" };
         this.ComboBoxSheet.Cells[1, 1].CellType = cellType1;
         // Seeded with an empty string, so the first combo starts with no item shown. Its
         // EditorValue is left at the cell type's default, which the row caption calls the string
         // mode.
         this.ComboBoxSheet.Cells[1, 1].Value = "";

         cellType2.ButtonAlign = ButtonAlign.Left;
         // ItemData and Items are parallel arrays matched by position. Selecting "Georgia", index
         // 2, makes the editor value "GA", which is also at index 2.
         cellType2.EditorValue = EditorValue.ItemData;
         cellType2.ItemData = new string[] { "NC", "SC", "GA", "VA", "TN" };
         cellType2.Items = new string[] {
                                      "North Carolina",
                                      "South Carolina",
                                      "Georgia",
                                      "Virginia",
                                      "Tennessee"};
         this.ComboBoxSheet.Cells[3, 1].CellType = cellType2;

         // In Index mode the value is the position of the selected item. The cell is seeded with
         // -1, which is outside the range 0 to 7 of the eight names.
         cellType3.AutoSearch = AutoSearch.MultipleCharacter;
         cellType3.ButtonAlign = ButtonAlign.Left;
         cellType3.EditorValue = EditorValue.Index;
         cellType3.Items = new string[] {
                                      "Alex",
                                      "Andrew",
                                      "Arthur",
                                      "Blake",
                                      "Bobby",
                                      "Chris",
                                      "Charlie",
                                      "Chuck"};
         this.ComboBoxSheet.Cells[5, 1].CellType = cellType3;
         this.ComboBoxSheet.Cells[5, 1].Value = (int)-1;

         this.ComboBoxSheet.Columns[1].Width = 90F;
         this.ComboBoxSheet.Columns[2].Width = 110F;

         this.ComboBoxSheet.Cells[0, 0].ParseFormatString = "G";
         this.ComboBoxSheet.Cells[0, 0].BackColor = System.Drawing.Color.Aqua;
         this.ComboBoxSheet.Cells[0, 0].Value = "返回Value值的类型...";
         this.ComboBoxSheet.Cells[1, 0].ParseFormatString = "G";
         this.ComboBoxSheet.Cells[1, 0].BackColor = System.Drawing.Color.Aqua;
         this.ComboBoxSheet.Cells[1, 0].Value = "字符串";
         this.ComboBoxSheet.Cells[3, 0].ParseFormatString = "G";
         this.ComboBoxSheet.Cells[3, 0].BackColor = System.Drawing.Color.Aqua;
         this.ComboBoxSheet.Cells[3, 0].Value = "ItemData";
         this.ComboBoxSheet.Cells[5, 0].ParseFormatString = "G";
         this.ComboBoxSheet.Cells[5, 0].Value = "索引号";
         this.ComboBoxSheet.Cells[5, 0].BackColor = System.Drawing.Color.Aqua;
         this.ComboBoxSheet.Columns[0].Width = 104F;
         this.ComboBoxSheet.Cells[7, 0].BackColor = System.Drawing.Color.Aqua;
         this.ComboBoxSheet.Cells[7, 0].Text = "用户自定义的List控件";
         this.ComboBoxSheet.Cells[7, 0].Locked = true;
         listBox1.Items.Add("First");
         listBox1.Items.Add("Second");
         listBox1.Items.Add("Third");
         listBox1.Items.Add("Fourth");
         listBox1.Items.Add("Fifth");
         listBox1.BackColor = System.Drawing.Color.Beige;
         listBox1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D;
         listBox1.ForeColor = System.Drawing.Color.Red;
         // ItemHeight 30 makes each of the five entries 30 pixels tall in the drop-down.
         listBox1.ItemHeight = 30;
         cellType4.ListControl = listBox1;
         this.ComboBoxSheet.Cells[7, 1].CellType = cellType4;


         this.ComboBoxSheet.Cells[9, 0].BackColor = System.Drawing.Color.Aqua;
         this.ComboBoxSheet.Cells[9, 0].Text = "在列表中的图片";
         this.ComboBoxSheet.Cells[9, 0].Locked = true;

         cellType5.Items = new string[] { "English", "History", "Math", "Music", "Science" };
         System.Windows.Forms.ImageList imageList1 = new System.Windows.Forms.ImageList();
         // The five embedded GIFs are added to the image list in the same order as the five Items,
         // from "English" through "Science".
         System.IO.Stream strm1 = this.GetType().Assembly.GetManifestResourceStream("FarPoint.Win.ResourcePortal.english.gif");
         Image picture1 = Image.FromStream(strm1);
         System.IO.Stream strm2 = this.GetType().Assembly.GetManifestResourceStream("FarPoint.Win.ResourcePortal.history.gif");
         Image picture2 = Image.FromStream(strm2);
         System.IO.Stream strm3 = this.GetType().Assembly.GetManifestResourceStream("FarPoint.Win.ResourcePortal.math.gif");
         Image picture3 = Image.FromStream(strm3);
         System.IO.Stream strm4 = this.GetType().Assembly.GetManifestResourceStream("FarPoint.Win.ResourcePortal.music.gif");
         Image picture4 = Image.FromStream(strm4);
         System.IO.Stream strm5 = this.GetType().Assembly.GetManifestResourceStream("FarPoint.Win.ResourcePortal.science.gif");
         Image picture5 = Image.FromStream(strm5);
         imageList1.Images.Add(picture1);
         imageList1.Images.Add(picture2);
         imageList1.Images.Add(picture3);
         imageList1.Images.Add(picture4);
         imageList1.Images.Add(picture5);
         cellType5.ImageList = imageList1;
         this.ComboBoxSheet.Cells[9, 1].CellType = cellType5;
      }
      /// <summary>
      /// Fills column 0 with currency cells that all hold 1234.56 or -1234.56, grouped under aqua
      /// caption rows 0, 6 and 8, so every format shows the same amount. One extra cell at D3,
      /// [2,3], shows the overflow character inside a column set to width 39.
      /// </summary>
      public void InitCurrency()
      {
         CultureInfo ci = new CultureInfo("en-US", false);

         // setup default format
         FarPoint.Win.Spread.CellType.CurrencyCellType cellType1 = new FarPoint.Win.Spread.CellType.CurrencyCellType();

         // setup red negatives with spin button
         FarPoint.Win.Spread.CellType.CurrencyCellType cellType2 = new FarPoint.Win.Spread.CellType.CurrencyCellType();

         // setup overflow
         FarPoint.Win.Spread.CellType.CurrencyCellType cellType3 = new FarPoint.Win.Spread.CellType.CurrencyCellType();

         // setup default negative format
         FarPoint.Win.Spread.CellType.CurrencyCellType cellType4 = new FarPoint.Win.Spread.CellType.CurrencyCellType();

         // setup parse dynamic (-1,234.56)
         FarPoint.Win.Spread.CellType.CurrencyCellType cellType5 = new FarPoint.Win.Spread.CellType.CurrencyCellType();

         // setup parse dynamic (1,234.56)
         FarPoint.Win.Spread.CellType.CurrencyCellType cellType6 = new FarPoint.Win.Spread.CellType.CurrencyCellType();

         // setup custom format cell type
         FarPoint.Win.Spread.CellType.CurrencyCellType cellType7 = new FarPoint.Win.Spread.CellType.CurrencyCellType();

         // set up drop down button
         FarPoint.Win.Spread.CellType.CurrencyCellType cellType9 = new FarPoint.Win.Spread.CellType.CurrencyCellType();

         // set up spin button
         FarPoint.Win.Spread.CellType.CurrencyCellType cellType10 = new FarPoint.Win.Spread.CellType.CurrencyCellType();

         this.CurrencySheet.Cells[0, 0].Locked = true;
         this.CurrencySheet.Cells[0, 0].ParseFormatString = "G";
         this.CurrencySheet.Cells[0, 0].BackColor = System.Drawing.Color.Aqua;
         this.CurrencySheet.Cells[0, 0].Value = "自定义各种格式!";
         this.CurrencySheet.Cells[1, 0].CellType = cellType1;
         // The M suffix stores a decimal. Rows 4 and 5 store double literals instead, so the
         // values on this sheet are not all of one numeric type.
         this.CurrencySheet.Cells[1, 0].Value = 1234.56M;

         // other changes
         cellType2.NegativeRed = true;
         cellType2.PositiveFormat = CurrencyPositiveFormat.DollarBack;
         cellType2.ShowSeparator = true;
         // Negatives are shown in parentheses and in red. The value here is positive, so only the
         // positive format and the thousands separator show until a negative number is entered.
         cellType2.NegativeFormat = CurrencyNegativeFormat.ParenNegativeRedNegative;
         cellType2.SpinButton = true;
         this.CurrencySheet.Cells[2, 0].CellType = cellType2;
         this.CurrencySheet.Cells[2, 0].Value = 1234.56M;

         // overflow
         cellType3.OverflowCharacter = '$';
         // OverflowCharacter is shown when the formatted amount does not fit. Column 3 is set to
         // 39 at the end of this method, and the header text tells the user to widen column D to
         // see the real value.
         this.CurrencySheet.Cells[2, 3].CellType = cellType3;
         this.CurrencySheet.Cells[2, 3].Value = 1234.56M;

         // another format
         this.CurrencySheet.Cells[3, 0].CellType = cellType4;
         this.CurrencySheet.Cells[3, 0].Value = -1234.56M;

         // another format
         cellType5.NegativeFormat = CurrencyNegativeFormat.NetherlandsNegativeRedNegative;
         cellType5.NegativeRed = true;
         this.CurrencySheet.Cells[4, 0].CellType = cellType5;
         // Parse settings come from a cloned en-US NumberFormatInfo with grouping turned off.
         // Under the "N" format with en-US's two decimal digits, -1234.56 formats as -1234.56
         // rather than -1,234.56.
         this.CurrencySheet.Cells[4, 0].ParseFormatInfo = (System.Globalization.NumberFormatInfo)ci.NumberFormat.Clone();
         ((System.Globalization.NumberFormatInfo)this.CurrencySheet.Cells[4, 0].ParseFormatInfo).NumberGroupSizes = new int[] { 0 };
         this.CurrencySheet.Cells[4, 0].ParseFormatString = "N";
         this.CurrencySheet.Cells[4, 0].Value = -1234.56;

         // another format
         cellType6.NegativeFormat = CurrencyNegativeFormat.Netherlands;
         cellType6.PositiveFormat = CurrencyPositiveFormat.PortugalBack;
         this.CurrencySheet.Cells[5, 0].CellType = cellType6;
         this.CurrencySheet.Cells[5, 0].ParseFormatInfo = (System.Globalization.NumberFormatInfo)ci.NumberFormat.Clone();
         ((System.Globalization.NumberFormatInfo)this.CurrencySheet.Cells[5, 0].ParseFormatInfo).NumberGroupSizes = new int[] { 0 };
         this.CurrencySheet.Cells[5, 0].ParseFormatString = "N";
         this.CurrencySheet.Cells[5, 0].Value = 1234.56;
         this.CurrencySheet.Cells[6, 0].Locked = true;
         this.CurrencySheet.Cells[6, 0].ParseFormatString = "G";
         this.CurrencySheet.Cells[6, 0].Value = "创建自己的格式!";
         this.CurrencySheet.Cells[6, 0].BackColor = System.Drawing.Color.Aqua;

         // custom format
         cellType7.CurrencySymbol = "!";
         // A fully custom layout: the symbol is '!', there are four decimals, '*' is the decimal
         // separator and '^' the thousands separator. The digits of 1234.56 therefore read
         // 1^234*5600, with the symbol placed according to the positive format.
         cellType7.DecimalPlaces = 4;
         cellType7.DecimalSeparator = "*";
         cellType7.Separator = "^";
         cellType7.ShowSeparator = true;
         this.CurrencySheet.Cells[7, 0].CellType = cellType7;
         this.CurrencySheet.Cells[7, 0].Value = 1234.56M;

         // editor boxes
         this.CurrencySheet.Cells[8, 0].Locked = true;
         this.CurrencySheet.Cells[8, 0].ParseFormatString = "G";
         this.CurrencySheet.Cells[8, 0].Value = "点击按钮去修改数据";
         this.CurrencySheet.Cells[8, 0].BackColor = System.Drawing.Color.Aqua;

         // drop down button
         cellType9.DropDownButton = true;
         // Row 8's caption asks the user to click a button to change the data. This cell adds a
         // drop-down button; the next row adds a spin button instead.
         this.CurrencySheet.Cells[9, 0].CellType = cellType9;
         this.CurrencySheet.Cells[9, 0].Value = 1234.56M;

         // spin button
         cellType10.SpinButton = true;
         this.CurrencySheet.Cells[10, 0].CellType = cellType10;
         this.CurrencySheet.Cells[10, 0].Value = 1234.56M;

         // Column 0 is widened to 170 for the formats and column 1 is a 22-wide gap. Column 3
         // stays at 39 so the overflow cell in D3 cannot show its full amount.
         this.CurrencySheet.Columns[0].Width = 170F;
         this.CurrencySheet.Columns[1].Width = 22F;
         this.CurrencySheet.Columns[3].Width = 39F;
      }

      /// <summary>
      /// Pairs a caption in column 0 with a DateTime cell in column 1 for rows 1 to 6, one per
      /// format option. Row 8 gets a default-format cell with no value. Each cell type receives a
      /// fixed DateDefault and TimeDefault rather than the current time, and each value cell is
      /// seeded with a fixed date.
      /// </summary>
      public void InitDateTime()
      {
         // ShortDate
         FarPoint.Win.Spread.CellType.DateTimeCellType cellType1 = new FarPoint.Win.Spread.CellType.DateTimeCellType();

         // LongDate
         FarPoint.Win.Spread.CellType.DateTimeCellType cellType2 = new FarPoint.Win.Spread.CellType.DateTimeCellType();

         // ShortDateTime
         FarPoint.Win.Spread.CellType.DateTimeCellType cellType3 = new FarPoint.Win.Spread.CellType.DateTimeCellType();

         // LongDateTime
         FarPoint.Win.Spread.CellType.DateTimeCellType cellType4 = new FarPoint.Win.Spread.CellType.DateTimeCellType();

         // TimeOnly
         FarPoint.Win.Spread.CellType.DateTimeCellType cellType5 = new FarPoint.Win.Spread.CellType.DateTimeCellType();

         // UserDefined
         FarPoint.Win.Spread.CellType.DateTimeCellType cellType6 = new FarPoint.Win.Spread.CellType.DateTimeCellType();

         // Default format
         FarPoint.Win.Spread.CellType.DateTimeCellType cellType7 = new FarPoint.Win.Spread.CellType.DateTimeCellType();

         this.DateTimeSheet.Cells[1, 0].BackColor = System.Drawing.Color.Aqua;
         this.DateTimeSheet.Cells[1, 0].Locked = true;
         this.DateTimeSheet.Cells[1, 0].ParseFormatString = "G";
         this.DateTimeSheet.Cells[1, 0].Value = "短时期格式";
         cellType1.CalendarSurroundingDaysColor = System.Drawing.SystemColors.GrayText;
         cellType1.DateDefault = new System.DateTime(2007, 11, 6, 16, 24, 8, 859);
         // DropDownButton adds the calendar drop-down to this cell. Row 4 uses a spin button
         // instead, and row 5 another drop-down.
         cellType1.DropDownButton = true;
         cellType1.TimeDefault = new System.DateTime(2007, 11, 6, 16, 24, 8, 859);
         this.DateTimeSheet.Cells[1, 1].CellType = cellType1;
         this.DateTimeSheet.Cells[1, 1].Value = new System.DateTime(2007, 11, 15, 0, 0, 0, 0);

         this.DateTimeSheet.Cells[2, 0].BackColor = System.Drawing.Color.Aqua;
         this.DateTimeSheet.Cells[2, 0].ParseFormatString = "G";
         this.DateTimeSheet.Cells[2, 0].Value = "长日期格式";
         cellType2.CalendarSurroundingDaysColor = System.Drawing.SystemColors.GrayText;
         cellType2.DateDefault = new System.DateTime(2007, 11, 6, 16, 25, 42, 46);
         cellType2.DateTimeFormat = FarPoint.Win.Spread.CellType.DateTimeFormat.LongDateTime;
         cellType2.TimeDefault = new System.DateTime(2007, 11, 6, 16, 25, 42, 46);
         this.DateTimeSheet.Cells[2, 1].CellType = cellType2;
         this.DateTimeSheet.Cells[2, 1].Value = new System.DateTime(2007, 11, 15, 0, 0, 0, 0);

         this.DateTimeSheet.Cells[3, 0].BackColor = System.Drawing.Color.Aqua;
         this.DateTimeSheet.Cells[3, 0].ParseFormatString = "G";
         this.DateTimeSheet.Cells[3, 0].Value = "短日期及时间格式";
         cellType3.CalendarSurroundingDaysColor = System.Drawing.SystemColors.GrayText;
         cellType3.DateDefault = new System.DateTime(2007, 11, 6, 16, 25, 18, 828);
         cellType3.DateTimeFormat = FarPoint.Win.Spread.CellType.DateTimeFormat.ShortDateTime;
         cellType3.TimeDefault = new System.DateTime(2007, 11, 6, 16, 25, 18, 828);
         this.DateTimeSheet.Cells[3, 1].CellType = cellType3;
         this.DateTimeSheet.Cells[3, 1].Value = new System.DateTime(2007, 11, 15, 0, 0, 0, 0);

         this.DateTimeSheet.Cells[4, 0].BackColor = System.Drawing.Color.Aqua;
         this.DateTimeSheet.Cells[4, 0].ParseFormatString = "G";
         this.DateTimeSheet.Cells[4, 0].Value = "长日期及时间格式";
         cellType4.CalendarSurroundingDaysColor = System.Drawing.SystemColors.GrayText;
         cellType4.DateDefault = new System.DateTime(2007, 11, 6, 16, 26, 8, 406);
         cellType4.DateTimeFormat = FarPoint.Win.Spread.CellType.DateTimeFormat.UserDefinedLongDateTime;
         cellType4.SpinButton = true;
         cellType4.TimeDefault = new System.DateTime(2007, 11, 6, 16, 26, 8, 406);
         this.DateTimeSheet.Cells[4, 1].CellType = cellType4;
         this.DateTimeSheet.Cells[4, 1].Value = new System.DateTime(2007, 11, 15, 0, 0, 0, 0);

         this.DateTimeSheet.Cells[5, 0].BackColor = System.Drawing.Color.Aqua;
         this.DateTimeSheet.Cells[5, 0].ParseFormatString = "G";
         this.DateTimeSheet.Cells[5, 0].Value = "只有时间的格式";
         cellType5.CalendarSurroundingDaysColor = System.Drawing.SystemColors.GrayText;
         cellType5.DateDefault = new System.DateTime(2007, 11, 6, 16, 26, 25, 453);
         cellType5.DateTimeFormat = FarPoint.Win.Spread.CellType.DateTimeFormat.TimeOnly;
         cellType5.DropDownButton = true;
         cellType5.TimeDefault = new System.DateTime(2007, 11, 6, 16, 26, 25, 453);
         this.DateTimeSheet.Cells[5, 1].CellType = cellType5;
         // The time-only cell is seeded with a full DateTime; the TimeOnly format displays only
         // its time part.
         this.DateTimeSheet.Cells[5, 1].Value = new System.DateTime(2007, 11, 6, 10, 26, 25, 0);

         this.DateTimeSheet.Cells[6, 0].BackColor = System.Drawing.Color.Aqua;
         this.DateTimeSheet.Cells[6, 0].ParseFormatString = "G";
         this.DateTimeSheet.Cells[6, 0].Value = "用户自定义的格式";
         cellType6.CalendarSurroundingDaysColor = System.Drawing.SystemColors.GrayText;
         cellType6.DateDefault = new System.DateTime(2007, 11, 6, 16, 26, 45, 734);
         cellType6.DateTimeFormat = FarPoint.Win.Spread.CellType.DateTimeFormat.UserDefined;
         cellType6.TimeDefault = new System.DateTime(2007, 11, 6, 16, 26, 45, 734);
         // A .NET custom pattern: MMMM is the full month name, dd the two-digit day and yyyy the
         // four-digit year, separated by spaces.
         cellType6.UserDefinedFormat = "MMMM dd yyyy";
         this.DateTimeSheet.Cells[6, 1].CellType = cellType6;
         this.DateTimeSheet.Cells[6, 1].Value = new System.DateTime(2007, 11, 15, 0, 0, 0, 0);

         cellType7.CalendarSurroundingDaysColor = System.Drawing.SystemColors.GrayText;
         cellType7.DateDefault = new System.DateTime(2007, 11, 6, 16, 30, 22, 156);
         cellType7.TimeDefault = new System.DateTime(2007, 11, 6, 16, 30, 22, 156);
         // Row 8 has no caption and no value, so this cell starts empty and shows the cell type's
         // default formatting once something is entered.
         this.DateTimeSheet.Cells[8, 1].CellType = cellType7;

         this.DateTimeSheet.Columns[0].Width = 123F;
         this.DateTimeSheet.Columns[1].Width = 217F;
         this.DateTimeSheet.Columns[2].Width = 27F;
      }
      /// <summary>
      /// Shows two General cells. B2 is seeded with the current time and flagged as a date format.
      /// B4 is seeded with 456.789 under a custom NumberFormatInfo. Column 0 is locked, so its two
      /// captions cannot be edited.
      /// </summary>
      public void InitGeneral()
      {
         // General
         FarPoint.Win.Spread.CellType.GeneralCellType cellType1 = new FarPoint.Win.Spread.CellType.GeneralCellType();

         // Number
         FarPoint.Win.Spread.CellType.GeneralCellType cellType2 = new FarPoint.Win.Spread.CellType.GeneralCellType();

         this.GeneralSheet.Columns[0].Locked = true;

         this.GeneralSheet.Cells[1, 0].Value = "日期转换格式:";
         this.GeneralSheet.Cells[3, 0].Value = "数字转换格式:";

         this.GeneralSheet.Cells[1, 0].BackColor = System.Drawing.Color.Aqua;
         this.GeneralSheet.Cells[3, 0].BackColor = System.Drawing.Color.Aqua;

         cellType1.IsDateFormat = true;
         System.Globalization.DateTimeFormatInfo dtfi = new System.Globalization.DateTimeFormatInfo();
         dtfi.AbbreviatedDayNames = new string[] { "Su", "Mo", "Tu", "We", "Th", "Fr", "Sa" };
         dtfi.AbbreviatedMonthNames = new string[] { "Ja", "Fe", "Ma", "Ap", "My", "Ju", "Jy", "Ag", "Sp", "Oc", "Nv", "Dc", "" };
         dtfi.DateSeparator = "|";
         dtfi.FullDateTimePattern = "dddd, MMMM dd, yyyy h:mm:ss tt";
         dtfi.LongDatePattern = "dddd, MMMM dd, yyyy";
         dtfi.ShortDatePattern = "ddd, MMM/dd/yy";
         this.GeneralSheet.Cells[1, 1].CellType = cellType1;
         // DateTime.Now makes this value differ on every run, unlike the fixed values used on the
         // other sheets.
         this.GeneralSheet.Cells[1, 1].Value = DateTime.Now;

         // The parameterless constructor gives culture-independent defaults. The fields below
         // override them with ',' as decimal separator, one decimal digit, '--' and '++' as signs,
         // and '&' as currency symbol.
         System.Globalization.NumberFormatInfo nfi = new System.Globalization.NumberFormatInfo();
         nfi.CurrencyDecimalDigits = 1;
         nfi.CurrencyDecimalSeparator = ",";
         nfi.CurrencyNegativePattern = 3;
         nfi.CurrencyPositivePattern = 2;
         nfi.CurrencySymbol = "&";
         nfi.NegativeSign = "--";
         nfi.NumberDecimalDigits = 1;
         nfi.NumberDecimalSeparator = ",";
         // In the .NET pattern table, NumberNegativePattern 3 puts the sign after the number. With
         // these settings -456.8 would read 456,8--. CurrencyNegativePattern 3 likewise trails the
         // sign after the symbol and the amount.
         nfi.NumberNegativePattern = 3;
         nfi.PositiveSign = "++";
         cellType2.NumberFormat = nfi;
         this.GeneralSheet.Cells[3, 1].CellType = cellType2;
         this.GeneralSheet.Cells[3, 1].Value = 456.789;
      }

      /// <summary>
      /// Builds five hyperlink cells at B2, D2, B4, B6 and D6. B2, B4 and D6 carry link targets of
      /// their own. D2 and B6 have none, and fpSpread1_ButtonClicked handles their jumps within the
      /// form.
      /// </summary>
      public void InitHyperLink()
      {
         // href
         FarPoint.Win.Spread.CellType.HyperLinkCellType cellType1 = new FarPoint.Win.Spread.CellType.HyperLinkCellType();

         // cellrange
         FarPoint.Win.Spread.CellType.HyperLinkCellType cellType2 = new FarPoint.Win.Spread.CellType.HyperLinkCellType();

         // multilink
         FarPoint.Win.Spread.CellType.HyperLinkCellType cellType3 = new FarPoint.Win.Spread.CellType.HyperLinkCellType();

         // image button
         FarPoint.Win.Spread.CellType.HyperLinkCellType cellType4 = new FarPoint.Win.Spread.CellType.HyperLinkCellType();

         // LineBorder
         LineBorder lineBorder1 = new LineBorder(System.Drawing.SystemColors.WindowFrame);

         // href
         cellType1.Link = "www.spread-vendor.example";
         // LinkArea is a start and a length. LinkAreas and Links are parallel arrays, one target
         // per linked range of the text.
         cellType1.LinkArea = new System.Windows.Forms.LinkArea(0, 17);
         cellType1.LinkAreas = new System.Windows.Forms.LinkArea[] { new System.Windows.Forms.LinkArea(0, 17) };
         cellType1.Links = new string[] { "www.spread-vendor.example" };
         cellType1.Text = "Spread 网站";
         this.HyperLinkSheet.Cells[1, 1].CellType = cellType1;
         // The value is a bool array with one element, the same count as the single entry in
         // Links.
         this.HyperLinkSheet.Cells[1, 1].Value = new bool[] { true };

         // cellrange
         cellType2.LinkArea = new System.Windows.Forms.LinkArea(0, 0);
         // LinkArea(0, 0) has zero length, so no part of this caption is a linked range. The jump
         // to B6 is made in fpSpread1_ButtonClicked for row 1, column 3.
         cellType2.Text = "到单元格 B6";
         this.HyperLinkSheet.Cells[1, 3].CellType = cellType2;
         this.HyperLinkSheet.Cells[1, 3].HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center;
         // RowSpan 4 stretches D2 down through D5, so the next cell used below it is D6, [5,3].
         this.HyperLinkSheet.Cells[1, 3].RowSpan = 4;
         this.HyperLinkSheet.Cells[1, 3].VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center;

         // multilink
         cellType3.Link = "http://www.spread-vendor.example/netproducts/spreadwin/spreadwin.aspx";
         // In "Spread WinForms & WebForms", the area (7, 8) covers characters 7 to 14, "WinForms",
         // and (18, 8) covers characters 18 to 25, "WebForms". The two Links entries follow the
         // same order.
         cellType3.LinkArea = new System.Windows.Forms.LinkArea(7, 8);
         cellType3.LinkAreas = new System.Windows.Forms.LinkArea[] { new System.Windows.Forms.LinkArea(7, 8), new System.Windows.Forms.LinkArea(18, 8) };
         cellType3.Links = new string[] { "http://www.spread-vendor.example/netproducts/spreadwin/spreadwin.aspx",
                                               "http://www.spread-vendor.example/netproducts/spreadweb/spread.aspx" };
         cellType3.Text = "Spread WinForms & WebForms";
         this.HyperLinkSheet.Cells[3, 1].CellType = cellType3;

         // image button
         System.IO.Stream strm1 = this.GetType().Assembly.GetManifestResourceStream("FarPoint.Win.ResourcePortal.website.png");
         // The embedded PNG is drawn centered as B6's background, and the cell's bottom alignment
         // keeps the caption under it. A click here is turned into a switch to sheet 0 by
         // fpSpread1_ButtonClicked.
         cellType4.BackgroundImage = new Picture(Image.FromStream(strm1), RenderStyle.Normal,
                                                 Color.Empty, HorizontalAlignment.Center, VerticalAlignment.Center);
         cellType4.Text = "到第一个表";
         this.HyperLinkSheet.Cells[5, 1].HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center;
         this.HyperLinkSheet.Cells[5, 1].VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Bottom;
         this.HyperLinkSheet.Cells[5, 1].CellType = cellType4;

         System.IO.Stream strm2 = this.GetType().Assembly.GetManifestResourceStream("FarPoint.Win.ResourcePortal.download.png");
         FarPoint.Win.Spread.CellType.HyperLinkCellType cellType5 = new FarPoint.Win.Spread.CellType.HyperLinkCellType();
         cellType5.BackgroundImage = new Picture(Image.FromStream(strm2), RenderStyle.Normal, Color.Empty, HorizontalAlignment.Center, VerticalAlignment.Center);
         cellType5.Link = "http://www.spread-vendor.example";
         this.HyperLinkSheet.Cells[5, 3].CellType = cellType5;
         this.HyperLinkSheet.Cells[5, 3].Border = lineBorder1;

         this.HyperLinkSheet.Columns[0].Width = 40F;
         this.HyperLinkSheet.Columns[1].Width = 163F;
         this.HyperLinkSheet.Columns[2].Width = 36F;
         this.HyperLinkSheet.Columns[3].Width = 130F;
         // Row index 5 is made 120 tall to fit the two image cells, B6 and D6.
         this.HyperLinkSheet.Rows[5].Height = 120F;
      }

      /// <summary>
      /// Puts three list boxes in B2, B4 and B6, each with the same four Items and the same
      /// parallel ItemData. They differ only in EditorValue and in the initial value: index 0, the
      /// string "Red", and the ItemData "apple". All three point at the first entry. The captions
      /// in column 0 and the Value cells in column 2 are locked.
      /// </summary>
      public void InitListBox()
      {
         // LineBorder objects for the list box cells
         LineBorder lineBorder1 = new LineBorder(System.Drawing.SystemColors.WindowFrame);

         FarPoint.Win.Spread.CellType.ListBoxCellType cellType1 = new FarPoint.Win.Spread.CellType.ListBoxCellType();
         LineBorder lineBorder2 = new LineBorder(System.Drawing.SystemColors.WindowFrame);

         FarPoint.Win.Spread.CellType.ListBoxCellType cellType2 = new FarPoint.Win.Spread.CellType.ListBoxCellType();
         LineBorder lineBorder3 = new LineBorder(System.Drawing.SystemColors.WindowFrame);

         FarPoint.Win.Spread.CellType.ListBoxCellType cellType3 = new FarPoint.Win.Spread.CellType.ListBoxCellType();

         // specify the alignment
         this.ListBoxSheet.Cells[0, 2].HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center;
         this.ListBoxSheet.Cells[0, 2].Locked = true;
         this.ListBoxSheet.Cells[0, 2].ParseFormatString = "G";
         this.ListBoxSheet.Cells[0, 2].BackColor = System.Drawing.Color.Aqua;
         this.ListBoxSheet.Cells[0, 2].Value = "Value";

         this.ListBoxSheet.Cells[1, 1].BackColor = System.Drawing.Color.BlanchedAlmond;
         this.ListBoxSheet.Cells[1, 1].Border = lineBorder1;
         cellType1.ItemData = new string[] { "apple", "banana", "lime", "blueberry" };
         cellType1.Items = new string[] { "Red", "Yellow", "Green", "Blue" };
         this.ListBoxSheet.Cells[1, 1].CellType = cellType1;
         this.ListBoxSheet.Cells[1, 1].Value = (int)0;
         this.ListBoxSheet.Cells[1, 2].Locked = true;
         this.ListBoxSheet.Cells[1, 2].VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center;

         this.ListBoxSheet.Cells[3, 1].BackColor = System.Drawing.Color.BlanchedAlmond;
         this.ListBoxSheet.Cells[3, 1].Border = lineBorder2;
         cellType2.EditorValue = EditorValue.String;
         cellType2.ItemData = new string[] { "apple", "banana", "lime", "blueberry" };
         cellType2.Items = new string[] { "Red", "Yellow", "Green", "Blue" };
         this.ListBoxSheet.Cells[3, 1].CellType = cellType2;
         this.ListBoxSheet.Cells[3, 1].Value = "Red";
         this.ListBoxSheet.Cells[3, 2].Locked = true;
         this.ListBoxSheet.Cells[3, 2].VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center;

         this.ListBoxSheet.Cells[5, 1].BackColor = System.Drawing.Color.BlanchedAlmond;
         this.ListBoxSheet.Cells[5, 1].Border = lineBorder3;
         cellType3.EditorValue = EditorValue.ItemData;
         // Items and ItemData pair by position: "Red" with "apple", "Yellow" with "banana", and so
         // on. In ItemData mode the value "apple" selects "Red".
         cellType3.ItemData = new string[] { "apple", "banana", "lime", "blueberry" };
         cellType3.Items = new string[] { "Red", "Yellow", "Green", "Blue" };
         this.ListBoxSheet.Cells[5, 1].CellType = cellType3;
         this.ListBoxSheet.Cells[5, 1].Value = "apple";
         this.ListBoxSheet.Cells[5, 2].Locked = true;
         this.ListBoxSheet.Cells[5, 2].VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center;

         this.ListBoxSheet.Columns[0].Width = 60F;
         this.ListBoxSheet.Columns[2].Width = 60F;
         this.ListBoxSheet.Rows[1].Height = 55F;
         this.ListBoxSheet.Rows[3].Height = 55F;
         this.ListBoxSheet.Rows[5].Height = 55F;

         this.ListBoxSheet.Cells[1, 0].BackColor = System.Drawing.Color.Aqua;
         this.ListBoxSheet.Cells[1, 0].Locked = true;
         this.ListBoxSheet.Cells[1, 0].Text = "Index";
         this.ListBoxSheet.Cells[1, 0].VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center;

         this.ListBoxSheet.Cells[3, 0].Locked = true;
         this.ListBoxSheet.Cells[3, 0].VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center;
         this.ListBoxSheet.Cells[3, 0].Text = "String";
         this.ListBoxSheet.Cells[3, 0].BackColor = System.Drawing.Color.Aqua;

         this.ListBoxSheet.Cells[5, 0].Locked = true;
         this.ListBoxSheet.Cells[5, 0].VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center;
         this.ListBoxSheet.Cells[5, 0].BackColor = System.Drawing.Color.Aqua;
         this.ListBoxSheet.Cells[5, 0].Text = "Item Data";
      }

      /// <summary>
      /// Puts four mask cells in column 1 with captions in column 0: phone number, SSN, SSN with
      /// literal text, and a custom character set. Each value holds only the characters typed into
      /// the mask's placeholders; the mask adds the literal parts around them.
      /// </summary>
      public void InitMask()
      {
         // phone # mask
         FarPoint.Win.Spread.CellType.MaskCellType cellType1 = new FarPoint.Win.Spread.CellType.MaskCellType();

         // SSN # mask
         FarPoint.Win.Spread.CellType.MaskCellType cellType2 = new FarPoint.Win.Spread.CellType.MaskCellType();

         // word-wrapped label
         FarPoint.Win.Spread.CellType.TextCellType cellType3 = new FarPoint.Win.Spread.CellType.TextCellType();

         // SSN # mask with literals
         FarPoint.Win.Spread.CellType.MaskCellType cellType4 = new FarPoint.Win.Spread.CellType.MaskCellType();

         // custom mask
         FarPoint.Win.Spread.CellType.MaskCellType cellType5 = new FarPoint.Win.Spread.CellType.MaskCellType();

         this.MaskSheet.Cells[1, 0].ParseFormatString = "G";
         this.MaskSheet.Cells[1, 0].Value = "Phone #";
         this.MaskSheet.Cells[1, 0].BackColor = System.Drawing.Color.Aqua;
         // '#' takes a digit, so the value 1234567890 shows as (123) 456-7890.
         cellType1.Mask = "(###) ###-####";
         this.MaskSheet.Cells[1, 1].CellType = cellType1;
         this.MaskSheet.Cells[1, 1].Value = "1234567890";

         this.MaskSheet.Cells[2, 0].ParseFormatString = "G";
         this.MaskSheet.Cells[2, 0].Value = "SSN#";
         this.MaskSheet.Cells[2, 0].BackColor = System.Drawing.Color.Aqua;
         cellType2.Mask = "###-##-####";
         // MaskChar '*' is the placeholder shown in positions not yet filled.
         cellType2.MaskChar = '*';
         this.MaskSheet.Cells[2, 1].CellType = cellType2;
         this.MaskSheet.Cells[2, 1].Value = "999999999";

         this.MaskSheet.Cells[3, 0].ParseFormatString = "G";
         this.MaskSheet.Cells[3, 0].Value = "SSN w/Literals";
         this.MaskSheet.Cells[3, 0].BackColor = System.Drawing.Color.Aqua;
         // Each doubled backslash in the C# literal is one backslash in the mask, and a backslash
         // makes the next character literal. The cell therefore shows "SSN#: " followed by the
         // 999-99-9999 layout.
         cellType4.Mask = "\\S\\S\\N\\#\\: ###-##-####";
         cellType4.MaskChar = '*';
         this.MaskSheet.Cells[3, 1].CellType = cellType4;
         this.MaskSheet.Cells[3, 1].Value = "999999999";

         cellType3.WordWrap = true;
         this.MaskSheet.Cells[4, 0].CellType = cellType3;
         this.MaskSheet.Cells[4, 0].ParseFormatString = "G";
         this.MaskSheet.Cells[4, 0].BackColor = System.Drawing.Color.Aqua;
         this.MaskSheet.Cells[4, 0].Value = "Custom (odd numbers and vowels only!)";
         // One custom set of fifteen characters: the five vowels in both cases plus the digits 1,
         // 3, 5, 7 and 9. The digit 0 in the mask refers to entry 0 of CustomMaskCharacters, so
         // each of the six positions accepts only those characters. "A1u39I" uses six of them.
         cellType5.CustomMaskCharacters = new string[] { "aAeEiIoOuU13579" };
         cellType5.Mask = "000000";
         this.MaskSheet.Cells[4, 1].Value = "A1u39I";
         this.MaskSheet.Cells[4, 1].CellType = cellType5;


         this.MaskSheet.Columns[0].Width = 120F;
         this.MaskSheet.Columns[1].Width = 110F;
         // Row 4 is made 55 tall so the word-wrapped caption in A5 has room for several lines.
         this.MaskSheet.Rows[4].Height = 55F;


      }

      /// <summary>
      /// Puts a data-bound multi-column combo in B2 and, above it in B1, the check box that
      /// fpSpread1_SubEditorOpening reads each time the combo's drop-down opens. The drop-down rows
      /// come from databinding.GetNWINDData("Customers").
      /// </summary>
      public void InitMulitColumnCombo()
      {
         // Lock Grid CellType
         FarPoint.Win.Spread.CellType.CheckBoxCellType cellType1 = new FarPoint.Win.Spread.CellType.CheckBoxCellType();

         // MultiColumnComboBox CellType
         FarPoint.Win.Spread.CellType.MultiColumnComboBoxCellType cellType2 = new FarPoint.Win.Spread.CellType.MultiColumnComboBoxCellType();

         cellType2.DataSourceList = databinding.GetNWINDData("Customers");
         this.MultiColumnComboSheet.Cells[1, 1].CellType = cellType2;

         cellType1.Caption = "用编码设置下拉内容";
         this.MultiColumnComboSheet.Cells[0, 1].CellType = cellType1;
         // false keeps the value a bool, as the cast in fpSpread1_SubEditorOpening requires. An
         // empty cell would make that unboxing throw the first time the drop-down opens.
         this.MultiColumnComboSheet.Cells[0, 1].Value = false;
         this.MultiColumnComboSheet.Cells[0, 1].HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center;
         this.MultiColumnComboSheet.Cells[0, 1].BackColor = System.Drawing.Color.Aqua;

         // Column 1 is widened to 400 and is shared by the check box and the combo.
         this.MultiColumnComboSheet.Columns[1].Width = 400F;
      }

      /// <summary>
      /// Builds three radio-group cells. B2 has mnemonic captions and no selection. D2 has three
      /// options that switch its own appearance through fpSpread1_ButtonClicked. B4 has two
      /// horizontal options spanning two columns and two rows.
      /// </summary>
      public void InitMultiOption()
      {
         // MultiOption CellType
         FarPoint.Win.Spread.CellType.MultiOptionCellType cellType1 = new FarPoint.Win.Spread.CellType.MultiOptionCellType();

         // VisualStyle MultiOption CellType
         FarPoint.Win.Spread.CellType.MultiOptionCellType cellType2 = new FarPoint.Win.Spread.CellType.MultiOptionCellType();
         LineBorder lineBorder2 = new LineBorder(System.Drawing.SystemColors.WindowFrame);

         FarPoint.Win.Spread.CellType.MultiOptionCellType cellType3 = new FarPoint.Win.Spread.CellType.MultiOptionCellType();

         cellType1.Items = new string[] { "选项 &A", "选项 &B", "选项 &C" };
         // With UseMnemonic on, each '&' marks the following letter as an access key instead of
         // being printed.
         cellType1.UseMnemonic = true;
         this.MultiOptionSheet.Cells[1, 1].CellType = cellType1;
         // -1 selects none of the three options. B4 below is seeded the same way.
         this.MultiOptionSheet.Cells[1, 1].Value = (int)-1;
         this.MultiOptionSheet.Cells[1, 1].Border = lineBorder2;
         this.MultiOptionSheet.Cells[1, 1].BackColor = System.Drawing.Color.Aqua;

         cellType2.Items = new string[] { "Default", "Visual Style", "User Images" };
         this.MultiOptionSheet.Cells[1, 3].CellType = cellType2;
         this.MultiOptionSheet.Cells[1, 3].HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center;
         // RowSpan 2 makes D2 cover D2:D3, giving the three stacked options more height.
         this.MultiOptionSheet.Cells[1, 3].RowSpan = 2;
         // Value 0 together with VisualStyles.Off matches option 0, Default, in
         // fpSpread1_ButtonClicked, so the cell's starting look agrees with its selected option.
         this.MultiOptionSheet.Cells[1, 3].Value = 0;
         this.MultiOptionSheet.Cells[1, 3].Border = lineBorder2;
         this.MultiOptionSheet.Cells[1, 3].BackColor = System.Drawing.Color.Beige;
         this.MultiOptionSheet.Cells[1, 3].VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center;
         this.MultiOptionSheet.Cells[1, 3].VisualStyles = VisualStyles.Off;

         cellType3.Items = new string[] { "男性", "女性" };
         cellType3.Orientation = RadioOrientation.Horizontal;
         cellType3.TextAlign = ButtonTextAlign.TextBottomPictTop;
         this.MultiOptionSheet.Cells[3, 1].CellType = cellType3;
         this.MultiOptionSheet.Cells[3, 1].Border = lineBorder2;
         this.MultiOptionSheet.Cells[3, 1].BackColor = System.Drawing.Color.BlanchedAlmond;
         this.MultiOptionSheet.Cells[3, 1].ColumnSpan = 2;
         this.MultiOptionSheet.Cells[3, 1].HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center;
         // B4 spans two columns and two rows, B4:C5.
         this.MultiOptionSheet.Cells[3, 1].RowSpan = 2;
         this.MultiOptionSheet.Cells[3, 1].Value = (int)-1;
         this.MultiOptionSheet.Cells[3, 1].VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center;

         // D5 is given centered alignment here but no cell type or value.
         this.MultiOptionSheet.Cells[4, 3].HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center;
         this.MultiOptionSheet.Cells[4, 3].VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center;

         this.MultiOptionSheet.Columns[1].Width = 76F;
         this.MultiOptionSheet.Columns[2].Width = 87F;
         this.MultiOptionSheet.Columns[3].Width = 139F;
         this.MultiOptionSheet.Rows[1].Height = 67F;
      }

      /// <summary>
      /// Shows number formats on rows 1 to 5 with captions in column 0. Row 1 puts four formats of
      /// 1234.56 or -1234.56 side by side. Rows 2 and 3 add a drop-down and a spin button. Row 4
      /// shows overflow, and row 5 shows three fraction settings for the same value, 25.75.
      /// </summary>
      public void InitNumber()
      {
         CultureInfo ci = new CultureInfo("en-US", false);

         // General
         FarPoint.Win.Spread.CellType.NumberCellType cellType1 = new FarPoint.Win.Spread.CellType.NumberCellType();

         // 1,234.6
         FarPoint.Win.Spread.CellType.NumberCellType cellType2 = new FarPoint.Win.Spread.CellType.NumberCellType();

         // (1,234.560)
         FarPoint.Win.Spread.CellType.NumberCellType cellType3 = new FarPoint.Win.Spread.CellType.NumberCellType();

         // 1.234,56
         FarPoint.Win.Spread.CellType.NumberCellType cellType4 = new FarPoint.Win.Spread.CellType.NumberCellType();

         // (1,234.56)dropdownbut.
         FarPoint.Win.Spread.CellType.NumberCellType cellType5 = new FarPoint.Win.Spread.CellType.NumberCellType();

         // spin button
         FarPoint.Win.Spread.CellType.NumberCellType cellType6 = new FarPoint.Win.Spread.CellType.NumberCellType();

         // overflow
         FarPoint.Win.Spread.CellType.TextCellType cellType7 = new FarPoint.Win.Spread.CellType.TextCellType();

         FarPoint.Win.Spread.CellType.NumberCellType cellType8 = new FarPoint.Win.Spread.CellType.NumberCellType();

         FarPoint.Win.Spread.CellType.NumberCellType cellType9 = new FarPoint.Win.Spread.CellType.NumberCellType();

         FarPoint.Win.Spread.CellType.NumberCellType cellType10 = new FarPoint.Win.Spread.CellType.NumberCellType();

         FarPoint.Win.Spread.CellType.NumberCellType cellType11 = new FarPoint.Win.Spread.CellType.NumberCellType();

         this.NumberSheet.Cells[1, 0].BackColor = System.Drawing.Color.Aqua;
         this.NumberSheet.Cells[1, 0].Locked = true;
         this.NumberSheet.Cells[1, 0].ParseFormatString = "G";
         this.NumberSheet.Cells[1, 0].Value = "各种允许的格式";
         this.NumberSheet.Cells[1, 1].CellType = cellType1;
         this.NumberSheet.Cells[1, 1].Value = 1234.56;
         cellType2.DecimalPlaces = 1;
         this.NumberSheet.Cells[1, 2].CellType = cellType2;
         this.NumberSheet.Cells[1, 2].ParseFormatInfo = (System.Globalization.NumberFormatInfo)ci.NumberFormat.Clone();
         ((System.Globalization.NumberFormatInfo)this.NumberSheet.Cells[1, 2].ParseFormatInfo).NumberGroupSizes = new int[] { 0 };
         this.NumberSheet.Cells[1, 2].ParseFormatString = "N";
         this.NumberSheet.Cells[1, 2].Value = 1234.56;
         cellType3.DecimalPlaces = 3;
         // Three decimals with ParenthesesWithSign. The cell holds -1234.56, making it the one
         // cell in row 1 that shows a negative format.
         cellType3.NegativeFormat = NegativeFormat.ParenthesesWithSign;
         this.NumberSheet.Cells[1, 3].CellType = cellType3;
         this.NumberSheet.Cells[1, 3].ParseFormatInfo = (System.Globalization.NumberFormatInfo)ci.NumberFormat.Clone();
         ((System.Globalization.NumberFormatInfo)this.NumberSheet.Cells[1, 3].ParseFormatInfo).NumberGroupSizes = new int[] { 0 };
         this.NumberSheet.Cells[1, 3].ParseFormatString = "N";
         this.NumberSheet.Cells[1, 3].Value = -1234.56;
         cellType4.DecimalSeparator = ",";
         cellType4.Separator = ".";
         cellType4.ShowSeparator = true;
         this.NumberSheet.Cells[1, 4].CellType = cellType4;
         this.NumberSheet.Cells[1, 4].ParseFormatInfo = (System.Globalization.NumberFormatInfo)ci.NumberFormat.Clone();
         ((System.Globalization.NumberFormatInfo)this.NumberSheet.Cells[1, 4].ParseFormatInfo).NumberGroupSizes = new int[] { 0 };
         this.NumberSheet.Cells[1, 4].ParseFormatString = "N";
         this.NumberSheet.Cells[1, 4].Value = 1234.56;
         this.NumberSheet.Cells[2, 0].BackColor = System.Drawing.Color.Aqua;
         this.NumberSheet.Cells[2, 0].Locked = true;
         this.NumberSheet.Cells[2, 0].ParseFormatString = "G";
         this.NumberSheet.Cells[2, 0].Value = "计算器子编辑框";
         // The drop-down button opens a sub-editor, which the caption in A3 calls a calculator.
         cellType5.DropDownButton = true;
         cellType5.NegativeRed = true;
         this.NumberSheet.Cells[2, 1].CellType = cellType5;
         this.NumberSheet.Cells[2, 1].Value = 1234.56;
         this.NumberSheet.Cells[3, 0].BackColor = System.Drawing.Color.Aqua;
         this.NumberSheet.Cells[3, 0].Locked = true;
         this.NumberSheet.Cells[3, 0].ParseFormatString = "G";
         this.NumberSheet.Cells[3, 0].Value = "在编辑状态下的Spin按钮";
         cellType6.ShowSeparator = true;
         cellType6.SpinButton = true;
         this.NumberSheet.Cells[3, 1].CellType = cellType6;
         this.NumberSheet.Cells[3, 1].Value = 1234.56;
         this.NumberSheet.Cells[4, 0].BackColor = System.Drawing.Color.Aqua;
         cellType7.WordWrap = true;
         this.NumberSheet.Cells[4, 0].CellType = cellType7;
         this.NumberSheet.Cells[4, 0].Locked = true;
         this.NumberSheet.Cells[4, 0].ParseFormatString = "G";
         this.NumberSheet.Cells[4, 0].Value = "溢出处理。展开列的宽可看到所有数据";
         cellType8.NegativeFormat = NegativeFormat.NegativeSign;
         cellType8.NegativeRed = true;
         // '#' fills the cell when -1224567.99 does not fit column 1, which is set to 64 below.
         // The caption says to widen the column to see the number.
         cellType8.OverflowCharacter = '#';
         this.NumberSheet.Cells[4, 1].CellType = cellType8;
         this.NumberSheet.Cells[4, 1].Value = -1224567.99;
         this.NumberSheet.Cells[4, 1].VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center;
         this.NumberSheet.Cells[5, 0].BackColor = System.Drawing.Color.Aqua;
         this.NumberSheet.Cells[5, 0].ParseFormatString = "G";
         this.NumberSheet.Cells[5, 0].Value = "新支持的分数格式";
         // The three fraction cells all hold 25.75, which is 25 3/4 as a mixed number, 103/4 as a
         // single fraction and 25 48/64 in sixty-fourths. FractionConvertWholeNumbers and the
         // Even_64 precision on the next two cells can be compared against this plain fraction
         // mode.
         cellType9.FractionMode = true;
         this.NumberSheet.Cells[5, 1].CellType = cellType9;
         this.NumberSheet.Cells[5, 1].ParseFormatInfo = (System.Globalization.NumberFormatInfo)ci.NumberFormat.Clone();
         ((System.Globalization.NumberFormatInfo)this.NumberSheet.Cells[5, 1].ParseFormatInfo).NumberGroupSizes = new int[] { 0 };
         this.NumberSheet.Cells[5, 1].ParseFormatString = "N";
         this.NumberSheet.Cells[5, 1].Value = 25.75;
         cellType10.FractionConvertWholeNumbers = true;
         cellType10.FractionMode = true;
         this.NumberSheet.Cells[5, 2].CellType = cellType10;
         this.NumberSheet.Cells[5, 2].ParseFormatInfo = (System.Globalization.NumberFormatInfo)ci.NumberFormat.Clone();
         ((System.Globalization.NumberFormatInfo)this.NumberSheet.Cells[5, 2].ParseFormatInfo).NumberGroupSizes = new int[] { 0 };
         this.NumberSheet.Cells[5, 2].ParseFormatString = "N";
         this.NumberSheet.Cells[5, 2].Value = 25.75;
         cellType11.FractionDenominatorPrecision = FarPoint.Win.Spread.CellType.FractionDenominatorPrecision.Even_64;
         cellType11.FractionMode = true;
         this.NumberSheet.Cells[5, 3].CellType = cellType11;
         this.NumberSheet.Cells[5, 3].ParseFormatInfo = (System.Globalization.NumberFormatInfo)ci.NumberFormat.Clone();
         ((System.Globalization.NumberFormatInfo)this.NumberSheet.Cells[5, 3].ParseFormatInfo).NumberGroupSizes = new int[] { 0 };
         this.NumberSheet.Cells[5, 3].ParseFormatString = "N";
         this.NumberSheet.Cells[5, 3].Value = 25.75;



         // Column 0 is widened to 154 for the captions. Row 4 at 53 lets the wrapped overflow
         // caption take several lines, and row 5 at 41 gives the fraction cells extra height.
         this.NumberSheet.Columns[0].Width = 154F;
         this.NumberSheet.Columns[1].Width = 64F;
         this.NumberSheet.Rows[4].Height = 53F;
         this.NumberSheet.Rows[5].Height = 41F;


      }
      /// <summary>
      /// Puts four percent cells in column 1 with captions in column 0. They are seeded with
      /// fractions (0.65, 0.42, 0.78 and -0.98) that the cell type shows as percentages, so 0.65
      /// appears as 65 percent.
      /// </summary>
      public void InitPercent()
      {
         CultureInfo ci = new CultureInfo("en-US", false);

         // General
         FarPoint.Win.Spread.CellType.PercentCellType cellType1 = new FarPoint.Win.Spread.CellType.PercentCellType();

         // 100.00%
         FarPoint.Win.Spread.CellType.PercentCellType cellType2 = new FarPoint.Win.Spread.CellType.PercentCellType();

         // (-97%)
         FarPoint.Win.Spread.CellType.PercentCellType cellType3 = new FarPoint.Win.Spread.CellType.PercentCellType();

         // 0.094596466
         FarPoint.Win.Spread.CellType.PercentCellType cellType4 = new FarPoint.Win.Spread.CellType.PercentCellType();

         this.PercentSheet.Cells[1, 1].CellType = cellType1;
         this.PercentSheet.Cells[1, 1].Value = 0.65;
         this.PercentSheet.Cells[2, 0].BackColor = System.Drawing.Color.Aqua;
         this.PercentSheet.Cells[2, 0].ParseFormatString = "G";
         this.PercentSheet.Cells[2, 0].Value = "计算器子编辑框";
         cellType2.DropDownButton = true;
         this.PercentSheet.Cells[2, 1].CellType = cellType2;
         this.PercentSheet.Cells[2, 1].Value = 0.42;
         this.PercentSheet.Cells[3, 0].BackColor = System.Drawing.Color.Aqua;
         this.PercentSheet.Cells[3, 0].ParseFormatString = "G";
         this.PercentSheet.Cells[3, 0].Value = "小数位数";
         // FixedPoint is set on the cell whose caption is about decimal places. As on the other
         // sheets, its parse info is a cloned en-US format with zero decimal digits and no
         // grouping.
         cellType3.FixedPoint = true;
         this.PercentSheet.Cells[3, 1].CellType = cellType3;
         this.PercentSheet.Cells[3, 1].ParseFormatInfo = (System.Globalization.NumberFormatInfo)ci.NumberFormat.Clone();
         ((System.Globalization.NumberFormatInfo)this.PercentSheet.Cells[3, 1].ParseFormatInfo).NumberDecimalDigits = 0;
         ((System.Globalization.NumberFormatInfo)this.PercentSheet.Cells[3, 1].ParseFormatInfo).NumberGroupSizes = new int[] { 0 };
         this.PercentSheet.Cells[3, 1].ParseFormatString = "n";
         this.PercentSheet.Cells[3, 1].Value = 0.78;
         this.PercentSheet.Cells[4, 0].BackColor = System.Drawing.Color.Aqua;
         this.PercentSheet.Cells[4, 0].ParseFormatString = "G";
         this.PercentSheet.Cells[4, 0].Value = "负数值的格式";
         // The -0.98 value, -98 percent, is displayed with PercentNegativeFormat.PositiveSign and
         // in red.
         cellType4.NegativeFormat = PercentNegativeFormat.PositiveSign;
         cellType4.NegativeRed = true;
         this.PercentSheet.Cells[4, 1].CellType = cellType4;
         this.PercentSheet.Cells[4, 1].ParseFormatInfo = (System.Globalization.NumberFormatInfo)ci.NumberFormat.Clone();
         ((System.Globalization.NumberFormatInfo)this.PercentSheet.Cells[4, 1].ParseFormatInfo).NumberGroupSizes = new int[] { 0 };
         this.PercentSheet.Cells[4, 1].ParseFormatString = "N";
         this.PercentSheet.Cells[4, 1].Value = -0.98;

         this.PercentSheet.Columns[0].Width = 133F;
      }
      /// <summary>
      /// Builds six progress cells. D2 is five rows tall and animated by progTimer_Tick while the
      /// sheet is active. B8 sits over a picture and D8 over a background image; B2, B4 and B6 are
      /// the others. Most share a cloned en-US parse info with zero decimals and no grouping, and
      /// their values lie between 33 and 75.
      /// </summary>
      public void InitProgress()
      {
         CultureInfo ci = new CultureInfo("en-US", false);

         // CellType1
         FarPoint.Win.Spread.CellType.ProgressCellType cellType1 = new FarPoint.Win.Spread.CellType.ProgressCellType();

         // CellType2
         FarPoint.Win.Spread.CellType.ProgressCellType cellType2 = new FarPoint.Win.Spread.CellType.ProgressCellType();

         // CellType3
         FarPoint.Win.Spread.CellType.ProgressCellType cellType3 = new FarPoint.Win.Spread.CellType.ProgressCellType();

         // CellType4
         FarPoint.Win.Spread.CellType.ProgressCellType cellType4 = new FarPoint.Win.Spread.CellType.ProgressCellType();

         // CellType5
         FarPoint.Win.Spread.CellType.ProgressCellType cellType5 = new FarPoint.Win.Spread.CellType.ProgressCellType();

         // CellType6
         FarPoint.Win.Spread.CellType.ProgressCellType cellType6 = new FarPoint.Win.Spread.CellType.ProgressCellType();

         System.IO.Stream strm1 = this.GetType().Assembly.GetManifestResourceStream("FarPoint.Win.ResourcePortal.website.png");
         Image picture1 = Image.FromStream(strm1);
         // Background style with the embedded PNG centered behind a fill running from gold to
         // lemon chiffon, oriented Up.
         cellType6.BackgroundImage = new Picture(picture1, RenderStyle.Normal, Color.Empty, HorizontalAlignment.Center, VerticalAlignment.Center);
         cellType6.FillColor = System.Drawing.Color.Gold;
         cellType6.FillColor2 = System.Drawing.Color.LemonChiffon;
         cellType6.Orientation = ProgressOrientation.Up;
         cellType6.Style = ProgressStyle.Background;
         this.ProgressSheet.Cells[7, 3].CellType = cellType6;
         this.ProgressSheet.Cells[7, 3].VisualStyles = VisualStyles.Off;
         // Seeded with the string "43", while the other progress cells receive ints.
         this.ProgressSheet.Cells[7, 3].Value = "43";

         this.ProgressSheet.Cells[1, 1].CellType = cellType1;
         this.ProgressSheet.Cells[1, 1].ParseFormatInfo = (System.Globalization.NumberFormatInfo)ci.NumberFormat.Clone();
         ((System.Globalization.NumberFormatInfo)this.ProgressSheet.Cells[1, 1].ParseFormatInfo).NumberDecimalDigits = 0;
         ((System.Globalization.NumberFormatInfo)this.ProgressSheet.Cells[1, 1].ParseFormatInfo).NumberGroupSizes = new int[] { 0 };
         this.ProgressSheet.Cells[1, 1].ParseFormatString = "n";
         this.ProgressSheet.Cells[1, 1].Value = 50;

         cellType2.FillColor = System.Drawing.Color.Blue;
         cellType2.FillColor2 = System.Drawing.Color.Cyan;
         cellType2.FillTextColor = System.Drawing.Color.Black;
         cellType2.Orientation = ProgressOrientation.Down;
         cellType2.TextStyle = ProgressTextStyle.PercentComplete;
         // D2 is the cell progTimer_Tick rewrites. The blue FillColor set here is replaced by the
         // timer's range color once ticking starts; the first tick reads 33 and switches it to
         // yellow.
         this.ProgressSheet.Cells[1, 3].CellType = cellType2;
         this.ProgressSheet.Cells[1, 3].ParseFormatInfo = (System.Globalization.NumberFormatInfo)ci.NumberFormat.Clone();
         ((System.Globalization.NumberFormatInfo)this.ProgressSheet.Cells[1, 3].ParseFormatInfo).NumberDecimalDigits = 0;
         ((System.Globalization.NumberFormatInfo)this.ProgressSheet.Cells[1, 3].ParseFormatInfo).NumberGroupSizes = new int[] { 0 };
         this.ProgressSheet.Cells[1, 3].ParseFormatString = "n";
         // RowSpan 5 makes D2 cover D2:D6.
         this.ProgressSheet.Cells[1, 3].RowSpan = 5;
         this.ProgressSheet.Cells[1, 3].Value = 33;
         this.ProgressSheet.Cells[1, 3].VisualStyles = VisualStyles.Off;

         cellType3.FillColor = System.Drawing.Color.RoyalBlue;
         cellType3.FillColor2 = System.Drawing.Color.Aqua;
         cellType3.FillTextColor = System.Drawing.Color.Black;
         cellType3.Style = ProgressStyle.Vertical;
         cellType3.Orientation = ProgressOrientation.Right;
         cellType3.TextStyle = ProgressTextStyle.TextCompleted;
         this.ProgressSheet.Cells[3, 1].CellType = cellType3;
         this.ProgressSheet.Cells[3, 1].ForeColor = System.Drawing.Color.Black;
         this.ProgressSheet.Cells[3, 1].ParseFormatInfo = (System.Globalization.NumberFormatInfo)ci.NumberFormat.Clone();
         ((System.Globalization.NumberFormatInfo)this.ProgressSheet.Cells[3, 1].ParseFormatInfo).NumberDecimalDigits = 0;
         ((System.Globalization.NumberFormatInfo)this.ProgressSheet.Cells[3, 1].ParseFormatInfo).NumberGroupSizes = new int[] { 0 };
         this.ProgressSheet.Cells[3, 1].ParseFormatString = "n";
         this.ProgressSheet.Cells[3, 1].Value = 75;
         this.ProgressSheet.Cells[3, 1].VisualStyles = VisualStyles.Off;

         // TextStyle Text shows this custom caption on the bar instead of a number.
         cellType4.Text = "自定义文本";
         cellType4.TextStyle = ProgressTextStyle.Text;
         this.ProgressSheet.Cells[5, 1].CellType = cellType4;
         this.ProgressSheet.Cells[5, 1].ParseFormatInfo = (System.Globalization.NumberFormatInfo)ci.NumberFormat.Clone();
         ((System.Globalization.NumberFormatInfo)this.ProgressSheet.Cells[5, 1].ParseFormatInfo).NumberDecimalDigits = 0;
         ((System.Globalization.NumberFormatInfo)this.ProgressSheet.Cells[5, 1].ParseFormatInfo).NumberGroupSizes = new int[] { 0 };
         this.ProgressSheet.Cells[5, 1].ParseFormatString = "n";
         this.ProgressSheet.Cells[5, 1].Value = 66;
         this.ProgressSheet.Cells[5, 1].VisualStyles = VisualStyles.Off;

         System.IO.Stream strm2 = this.GetType().Assembly.GetManifestResourceStream("FarPoint.Win.ResourcePortal.babyd.PNG");
         Image picture2 = Image.FromStream(strm2);
         // BackgroundPicture style with the embedded PNG. Column 1's width and row 7's height are
         // later set from this image's pixel size, so changing the image also changes B2, B4 and
         // B6 in the same column.
         cellType5.Picture = new Picture(picture2, RenderStyle.Normal);
         cellType5.Style = ProgressStyle.BackgroundPicture;
         this.ProgressSheet.Cells[7, 1].CellType = cellType5;
         this.ProgressSheet.Cells[7, 1].ParseFormatInfo = (System.Globalization.NumberFormatInfo)ci.NumberFormat.Clone();
         ((System.Globalization.NumberFormatInfo)this.ProgressSheet.Cells[7, 1].ParseFormatInfo).NumberDecimalDigits = 0;
         ((System.Globalization.NumberFormatInfo)this.ProgressSheet.Cells[7, 1].ParseFormatInfo).NumberGroupSizes = new int[] { 0 };
         this.ProgressSheet.Cells[7, 1].ParseFormatString = "n";
         this.ProgressSheet.Cells[7, 1].RowSpan = 2;
         this.ProgressSheet.Cells[7, 1].Value = 75;
         this.ProgressSheet.Cells[7, 1].VisualStyles = VisualStyles.Off;

         this.ProgressSheet.Columns[1].Width = (float)picture2.Width;
         this.ProgressSheet.Columns[3].Width = 87F;
         this.ProgressSheet.Rows[1].Height = 33F;
         this.ProgressSheet.Rows[3].Height = 29F;
         this.ProgressSheet.Rows[7].Height = (float)picture2.Height;
      }
      /// <summary>
      /// Sets up the editable pattern in B2, the cell it governs in B3, and two fixed-pattern cells
      /// for a URL in B5 and a three-two-four digit number in B6. B2 starts with the same pattern
      /// string as B3's cell type, so B3 validates the same way before and after the first copy
      /// made by fpSpread1_EditModeOn.
      /// </summary>
      public void InitRegularExpression()
      {
         // Text cell Type
         FarPoint.Win.Spread.CellType.TextCellType cellType1 = new FarPoint.Win.Spread.CellType.TextCellType();

         // Regex Cell
         FarPoint.Win.Spread.CellType.RegularExpressionCellType cellType2 = new FarPoint.Win.Spread.CellType.RegularExpressionCellType();

         // RE URL Cell
         FarPoint.Win.Spread.CellType.RegularExpressionCellType cellType3 = new FarPoint.Win.Spread.CellType.RegularExpressionCellType();

         // RE SSN Cell
         FarPoint.Win.Spread.CellType.RegularExpressionCellType cellType4 = new FarPoint.Win.Spread.CellType.RegularExpressionCellType();

         this.RegularExpressionSheet.Cells[1, 0].Locked = true;
         this.RegularExpressionSheet.Cells[1, 0].ParseFormatString = "G";
         this.RegularExpressionSheet.Cells[1, 0].Value = "输入一个正规表达式:";
         // B2 is a plain text cell, so the pattern typed there is kept as text. It only reaches B3
         // through the copy in fpSpread1_EditModeOn.
         this.RegularExpressionSheet.Cells[1, 1].CellType = cellType1;
         this.RegularExpressionSheet.Cells[1, 1].Value = "^([0-9a-zA-Z]([-.\\w]*[0-9a-zA-Z])*@([0-9a-zA-Z][-\\w]*[0-9a-zA-Z]\\.)+[a-zA-Z]{2,9})$";
         this.RegularExpressionSheet.Cells[2, 0].ParseFormatString = "G";
         this.RegularExpressionSheet.Cells[2, 0].Value = "计算值的单元格:";
         cellType2.RegularExpression = "^([0-9a-zA-Z]([-.\\w]*[0-9a-zA-Z])*@([0-9a-zA-Z][-\\w]*[0-9a-zA-Z]\\.)+[a-zA-Z]{2,9})$";
         this.RegularExpressionSheet.Cells[2, 1].CellType = cellType2;
         this.RegularExpressionSheet.Cells[4, 0].ParseFormatString = "G";
         this.RegularExpressionSheet.Cells[4, 0].Value = "URL表达式:";
         cellType3.RegularExpression = "^(ht|f)tp(s?)\\:\\/\\/[0-9a-zA-Z]([-.\\w]*[0-9a-zA-Z])*(:(0-9)*)*(\\/?)([a-zA-Z0-9\\-\\.\\?\\,\\'\\/\\\\\\+&amp;%\\$#_]*)?$";
         this.RegularExpressionSheet.Cells[4, 1].CellType = cellType3;
         this.RegularExpressionSheet.Cells[4, 1].Value = "http://www.spread-vendor.example";
         this.RegularExpressionSheet.Cells[5, 0].ParseFormatString = "G";
         this.RegularExpressionSheet.Cells[5, 0].Value = "社会保险表达式:";
         // Three digits, a dash, two digits, a dash and four digits, anchored at both ends. The
         // seed 333-33-3333 matches.
         cellType4.RegularExpression = "^\\d{3}-\\d{2}-\\d{4}$";
         this.RegularExpressionSheet.Cells[5, 1].CellType = cellType4;
         this.RegularExpressionSheet.Cells[5, 1].Value = "333-33-3333";

         this.RegularExpressionSheet.Columns[0].Width = 139F;
         this.RegularExpressionSheet.Columns[1].Width = 405F;

         this.RegularExpressionSheet.Cells[1, 0].BackColor = System.Drawing.Color.Aqua;
         this.RegularExpressionSheet.Cells[2, 0].BackColor = System.Drawing.Color.Aqua;
         this.RegularExpressionSheet.Cells[4, 0].BackColor = System.Drawing.Color.Aqua;
         this.RegularExpressionSheet.Cells[5, 0].BackColor = System.Drawing.Color.Aqua;
      }
      /// <summary>
      /// Puts two rich-text cells in column 1 whose values are RTF documents written as C#
      /// literals, with every RTF backslash doubled in the source. B4 is limited to 500 characters,
      /// is multiline, and gets a 357-tall row for its longer content.
      /// </summary>
      public void InitRichText()
      {
         // RichText
         FarPoint.Win.Spread.CellType.RichTextCellType cellType1 = new FarPoint.Win.Spread.CellType.RichTextCellType();

         // RichText
         FarPoint.Win.Spread.CellType.RichTextCellType cellType2 = new FarPoint.Win.Spread.CellType.RichTextCellType();

         cellType1.WordWrap = true;
         this.RichText.Cells[1, 1].CellType = cellType1;
         this.RichText.Cells[1, 1].Value = "{\\rtf1\\ansi\\ansicpg1252\\deff0\\deflang1033{\\fonttbl{\\f0\\fnil\\fcharset0 Microsoft Sans Serif;}{\\f1\\fnil\\fcharset0 Times New Roman;}}{\\colortbl ;\\red255\\green0\\blue0;\\red0\\green0\\blue0;}\\viewkind4\\uc1\\pard\\cf1\\f0\\fs17 Right click\\cf0  in edit mode to load an \\b\\f1\\fs24 RTF \\b0\\f0\\fs17 file or to use the \\cf2\\i context menu \\cf0\\i0 to format your data!\\par}";

         cellType2.MaxLength = 500;
         cellType2.Multiline = true;
         cellType2.WordWrap = true;
         this.RichText.Cells[3, 1].CellType = cellType2;
         this.RichText.Cells[3, 1].Value = "{\\rtf1\\fbidis\\ansi\\ansicpg1252\\deff0\\deflang1033\\deflangfe2052{\\fonttbl{\\f0\\froman\\fprq2\\fcharset0 Times New Roman;}{\\f1\u000Croman\\fprq2\\fcharset0 Georgia;}{\\f2\\froman\\fprq2\\fcharset0 Garamond;}{\\f3\\fnil\\fprq2\\fcharset0 Amethyst;}}{\\colortbl ;\\red255\\green0\\blue0;\\red0\\green0\\blue128;\\red0\\green0\\blue255;}\\viewkind4\\uc1\\pard\\ltrpar\\f0\\fs24 This is an example of \\b Sample Vendor \\cf1\\b0\\f1\\fs28 Spread for Windows Forms\\cf0\\f0\\fs24  \\cf2\\ul RichTextCellType\\ulnone .\\cf0  Loading \\cf3\\i RTF\\cf0\\i0  files is easy as\\'85\\par\\par\\f2\\fs32 1\\par\\f0\\fs24\\par\\par\\f2\\fs32 2\\par\\par\\par3\\par\\f0\\fs24\\par\\i\\f3\\fs40 Done!!!\\par}";


         this.RichText.Columns[1].Width = 290F;
         this.RichText.Rows[1].Height = 45F;
         this.RichText.Rows[3].Height = 357F;
      }

      /// <summary>
      /// Builds five sliders, with locked value labels in column 0 for rows 1, 3 and 9.
      /// fpSpread1_EditChange updates those labels from the cell to their right. B2 and B4 run to a
      /// maximum of 100 with ticks every 10. D4 is a horizontal timeline over a background image.
      /// B5 is vertical and B10 is a vertical timeline, both with default ranges.
      /// </summary>
      public void InitSlider()
      {
         // Tickmarks1
         FarPoint.Win.Spread.CellType.SliderCellType cellType1 = new FarPoint.Win.Spread.CellType.SliderCellType();

         // Tickmarks2 
         FarPoint.Win.Spread.CellType.SliderCellType cellType2 = new FarPoint.Win.Spread.CellType.SliderCellType();

         // BackGroundImage
         FarPoint.Win.Spread.CellType.SliderCellType cellType3 = new FarPoint.Win.Spread.CellType.SliderCellType();

         // NoTrackHorizontal
         FarPoint.Win.Spread.CellType.SliderCellType cellType4 = new FarPoint.Win.Spread.CellType.SliderCellType();

         // VerticalTimeline
         FarPoint.Win.Spread.CellType.SliderCellType cellType5 = new FarPoint.Win.Spread.CellType.SliderCellType();

         cellType1.ChangeOnFocus = true;
         cellType1.KnobColor = System.Drawing.Color.LightSkyBlue;
         cellType1.Maximum = 100;
         cellType1.TickColor = System.Drawing.Color.DarkGray;
         // With Maximum 100 and TickSpacing 10, ticks fall on multiples of 10 up to 100.
         cellType1.TickSpacing = 10;
         cellType1.TrackColor = System.Drawing.SystemColors.ScrollBar;
         this.SliderSheet.Cells[1, 0].Value = 0;
         this.SliderSheet.Cells[1, 0].Locked = true;
         this.SliderSheet.Cells[1, 1].CellType = cellType1;
         // ColumnSpan 3 makes the horizontal slider cover B2:D2.
         this.SliderSheet.Cells[1, 1].ColumnSpan = 3;
         this.SliderSheet.Cells[1, 1].Value = 0;
         this.SliderSheet.Cells[1, 1].VisualStyles = VisualStyles.Off;
         cellType2.ChangeOnFocus = true;
         cellType2.KnobWidth = 8;
         cellType2.Maximum = 100;
         cellType2.Orientation = SliderOrientation.Vertical;
         cellType2.TickColor = System.Drawing.Color.Black;
         cellType2.TickSpacing = 10;
         cellType2.TrackColor = System.Drawing.SystemColors.Control;
         this.SliderSheet.Cells[3, 1].CellType = cellType2;
         this.SliderSheet.Cells[3, 1].RowSpan = 5;
         // Seeded at 2 while its label A4 is seeded at 0, so the label shows the slider's value
         // only after the slider is first moved.
         this.SliderSheet.Cells[3, 1].Value = (int)2;
         this.SliderSheet.Cells[3, 1].VisualStyles = VisualStyles.On;
         this.SliderSheet.Cells[3, 0].Value = 0;
         this.SliderSheet.Cells[3, 0].Locked = true;
         cellType3.KnobColor = System.Drawing.Color.DarkOrange;
         cellType3.Orientation = SliderOrientation.HorizontalTimeline;
         cellType3.TickColor = System.Drawing.Color.Black;
         cellType3.TrackColor = System.Drawing.Color.DarkGoldenrod;
         cellType3.ChangeOnFocus = true;
         // The embedded PNG is drawn centered behind the timeline slider in D4, which spans D4:D8.
         System.IO.Stream strm1 = this.GetType().Assembly.GetManifestResourceStream("FarPoint.Win.ResourcePortal.website.png");
         cellType3.BackgroundImage = new Picture(Image.FromStream(strm1), RenderStyle.Normal,
                                                 Color.Empty, HorizontalAlignment.Center, VerticalAlignment.Center);
         this.SliderSheet.Cells[3, 3].CellType = cellType3;
         this.SliderSheet.Cells[3, 3].RowSpan = 5;
         this.SliderSheet.Cells[3, 3].Value = 0;
         this.SliderSheet.Cells[3, 3].VisualStyles = VisualStyles.Off;
         cellType4.ChangeOnFocus = true;
         cellType4.Orientation = SliderOrientation.Vertical;
         cellType4.TickColor = System.Drawing.Color.Black;
         this.SliderSheet.Cells[4, 1].CellType = cellType4;
         cellType5.Orientation = SliderOrientation.VerticalTimeline;
         cellType5.TickColor = System.Drawing.Color.Black;
         this.SliderSheet.Cells[9, 1].CellType = cellType5;
         this.SliderSheet.Cells[9, 1].ColumnSpan = 3;
         this.SliderSheet.Cells[9, 1].VisualStyles = VisualStyles.On;
         // A10 is the label for the vertical timeline in B10, which spans B10:D10.
         this.SliderSheet.Cells[9, 0].Value = 0;
         this.SliderSheet.Cells[9, 0].Locked = true;
      }
      /// <summary>
      /// Lays out text cells on rows 1, 2, 3 and 5 across columns 1, 3 and 4. Each shows one
      /// TextCellType feature: wrapping with a scroll bar, flipped, vertical and rotated text,
      /// ellipsis trimming, forced casing, autocomplete, or a password character. Most cells get
      /// their own LineBorder.
      /// </summary>
      public void InitText()
      {
         LineBorder lineBorder1 = new LineBorder(System.Drawing.Color.DimGray);
         FarPoint.Win.Spread.CellType.TextCellType cellType1 = new FarPoint.Win.Spread.CellType.TextCellType();

         LineBorder lineBorder2 = new LineBorder(System.Drawing.SystemColors.WindowFrame);
         FarPoint.Win.Spread.CellType.TextCellType cellType2 = new FarPoint.Win.Spread.CellType.TextCellType();

         LineBorder lineBorder3 = new LineBorder(System.Drawing.SystemColors.WindowFrame);
         FarPoint.Win.Spread.CellType.TextCellType cellType3 = new FarPoint.Win.Spread.CellType.TextCellType();

         LineBorder lineBorder4 = new LineBorder(System.Drawing.SystemColors.WindowFrame);
         FarPoint.Win.Spread.CellType.TextCellType cellType4 = new FarPoint.Win.Spread.CellType.TextCellType();

         LineBorder lineBorder5 = new LineBorder(System.Drawing.SystemColors.WindowFrame);
         FarPoint.Win.Spread.CellType.TextCellType cellType5 = new FarPoint.Win.Spread.CellType.TextCellType();

         LineBorder lineBorder6 = new LineBorder(System.Drawing.SystemColors.WindowFrame);
         FarPoint.Win.Spread.CellType.TextCellType cellType6 = new FarPoint.Win.Spread.CellType.TextCellType();
         FarPoint.Win.Spread.CellType.TextCellType cellType7 = new FarPoint.Win.Spread.CellType.TextCellType();

         LineBorder lineBorder7 = new LineBorder(System.Drawing.SystemColors.WindowFrame);
         FarPoint.Win.Spread.CellType.TextCellType cellType8 = new FarPoint.Win.Spread.CellType.TextCellType();

         LineBorder lineBorder8 = new LineBorder(System.Drawing.SystemColors.WindowFrame);
         FarPoint.Win.Spread.CellType.TextCellType cellType9 = new FarPoint.Win.Spread.CellType.TextCellType();
         FarPoint.Win.Spread.CellType.TextCellType cellType10 = new FarPoint.Win.Spread.CellType.TextCellType();

         LineBorder lineBorder9 = new LineBorder(System.Drawing.SystemColors.WindowFrame);
         FarPoint.Win.Spread.CellType.TextCellType cellType11 = new FarPoint.Win.Spread.CellType.TextCellType();

         this.TextSheet.Cells[1, 1].Border = lineBorder1;
         cellType1.Multiline = true;
         // Multiline with word wrap and a vertical scroll bar lets the long text in B2 wrap at the
         // cell edge.
         cellType1.ScrollBars = System.Windows.Forms.ScrollBars.Vertical;
         cellType1.WordWrap = true;
         this.TextSheet.Cells[1, 1].CellType = cellType1;
         this.TextSheet.Cells[1, 1].Value = "这个文本将在单元格的边缘处拆行.";

         this.TextSheet.Cells[1, 3].BackColor = Color.Beige;
         this.TextSheet.Cells[1, 3].Border = lineBorder2;
         cellType2.TextOrientation = TextOrientation.TextTopDownRTL;
         this.TextSheet.Cells[1, 3].CellType = cellType2;
         this.TextSheet.Cells[1, 3].HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right;
         this.TextSheet.Cells[1, 3].Value = "由上到下和从右向左.";

         this.TextSheet.Cells[1, 4].BackColor = Color.LightGoldenrodYellow;
         this.TextSheet.Cells[1, 4].Border = lineBorder3;
         cellType3.TextOrientation = TextOrientation.TextHorizontalFlipped;
         this.TextSheet.Cells[1, 4].CellType = cellType3;
         this.TextSheet.Cells[1, 4].HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right;
         this.TextSheet.Cells[1, 4].Value = "翻转!";

         this.TextSheet.Cells[2, 3].Border = lineBorder4;
         cellType4.TextOrientation = TextOrientation.TextVertical;
         this.TextSheet.Cells[2, 3].CellType = cellType4;
         this.TextSheet.Cells[2, 3].Value = "垂直!";

         this.TextSheet.Cells[2, 4].Border = lineBorder5;
         cellType5.TextOrientation = TextOrientation.TextRotateCustom;
         // TextRotateCustom makes TextRotationAngle apply, so E3's caption is drawn at an angle of
         // 30 and centered both ways.
         cellType5.TextRotationAngle = 30;
         this.TextSheet.Cells[2, 4].CellType = cellType5;
         this.TextSheet.Cells[2, 4].HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center;
         this.TextSheet.Cells[2, 4].Value = "自定义!";
         this.TextSheet.Cells[2, 4].VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center;

         // EllipsisCharacter trimming cuts text that does not fit B4 and ends it with an ellipsis.
         cellType6.StringTrim = StringTrimming.EllipsisCharacter;
         this.TextSheet.Cells[3, 1].CellType = cellType6;
         this.TextSheet.Cells[3, 1].Value = "这个文本部分将被省略!";

         this.TextSheet.Cells[3, 3].BackColor = Color.Aqua;
         this.TextSheet.Cells[3, 3].Border = lineBorder6;
         // CharacterCasing.Upper converts typed letters to upper case in D4; E4 below does the
         // same with Lower. Both set AlphaNumericExtended as the character set.
         cellType7.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper;
         cellType7.CharacterSet = FarPoint.Win.Spread.CellType.CharacterSet.AlphaNumericExtended;
         this.TextSheet.Cells[3, 3].CellType = cellType7;
         this.TextSheet.Cells[3, 3].Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F);
         this.TextSheet.Cells[3, 3].Value = "UPPER CASE";

         this.TextSheet.Cells[3, 4].BackColor = Color.DeepSkyBlue;
         this.TextSheet.Cells[3, 4].Border = lineBorder7;
         cellType8.CharacterCasing = System.Windows.Forms.CharacterCasing.Lower;
         cellType8.CharacterSet = FarPoint.Win.Spread.CellType.CharacterSet.AlphaNumericExtended;
         this.TextSheet.Cells[3, 4].CellType = cellType8;
         this.TextSheet.Cells[3, 4].ForeColor = Color.White;
         this.TextSheet.Cells[3, 4].Value = "lower case";

         cellType9.AutoCompleteCustomSource.AddRange(new string[] {
                                                                     "Andrew",
                                                                     "Arthur",
                                                                     "Billy",
                                                                     "Bobby",
                                                                     "Charlie",
                                                                     "Claire",
                                                                     "David",
                                                                     "Eugene",
                                                                     "Frank",
                                                                     "Francis",
                                                                     "George",
                                                                     "Gina",
                                                                     "Harry",
                                                                     "Holly",
                                                                     "Ingrid",
                                                                     "Jack",
                                                                     "John",
                                                                     "Jen",
                                                                     "Jill",
                                                                     "James",
                                                                     "Kevin",
                                                                     "Kelly",
                                                                     "Lauren",
                                                                     "Larry",
                                                                     "Manny",
                                                                     "Molly",
                                                                     "Nina",
                                                                     "Nancy",
                                                                     "Oliver",
                                                                     "Olivia",
                                                                     "Paul",
                                                                     "Quinn",
                                                                     "Ralph",
                                                                     "Raine",
                                                                     "Steven",
                                                                     "Susan",
                                                                     "Tommy",
                                                                     "Tara",
                                                                     "Uma",
                                                                     "Victor",
                                                                     "Valerie",
                                                                     "Walker",
                                                                     "Wesley",
                                                                     "Xena",
                                                                     "Yonda",
                                                                     "Zip",
                                                                     "Perry"});
         // SuggestAppend with CustomSource completes typed text from the names added above, both
         // listing matches and appending the rest of the first match. Matching is by prefix, so
         // only names beginning with the typed letters are offered.
         cellType9.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend;
         cellType9.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource;
         this.TextSheet.Cells[5, 1].CellType = cellType9;
         this.TextSheet.Cells[5, 1].Locked = false;
         this.TextSheet.Cells[5, 1].ParseFormatString = "G";
         this.TextSheet.Cells[5, 1].Value = "<输入一个名字>";

         this.TextSheet.Cells[5, 3].ParseFormatString = "G";
         this.TextSheet.Cells[5, 3].Value = "输入一个密码:";
         this.TextSheet.Cells[5, 4].Border = lineBorder8;
         // PasswordChar '*' hides each character typed into E6; the caption beside it is in D6.
         cellType10.PasswordChar = '*';
         this.TextSheet.Cells[5, 4].CellType = cellType10;

         this.TextSheet.Columns[1].Width = 93F;
         // Column 2 is narrowed to 20 as a gap between column 1 and the pair of columns 3 and 4.
         this.TextSheet.Columns[2].Width = 20F;
         this.TextSheet.Columns[3].Width = 84F;
         this.TextSheet.Columns[4].Width = 101F;
         this.TextSheet.Rows[1].Height = 43F;
         this.TextSheet.Rows[2].Height = 49F;
         this.TextSheet.Rows[5].Height = 36F;
         this.TextSheet.Rows[6].Height = 70F;
      }
      /// <summary>
      /// Public way to switch the visible demo by index. Callers must pass a position in
      /// fpSpread1.Sheets, 0 to 19 here; for example, 15 is the progress sheet. It sets the same
      /// ActiveSheetIndex that fpSpread1_ActiveSheetChanged reads to pick the header text and
      /// decide whether to start the timer.
      /// </summary>
      public void ShowSheet(int index)
      {
         this.fpSpread1.ActiveSheetIndex = index;
      }
   }
}
