Namespace SpreadWinDemoVB
    Partial Class celltypes
        Inherits System.Windows.Forms.Form

        Private WithEvents fpSpread1 As FarPoint.Win.Spread.FpSpread
        Private ButtonSheet As FarPoint.Win.Spread.SheetView
        Private Panel1 As System.Windows.Forms.Panel
        Private BarCodeSheet As FarPoint.Win.Spread.SheetView
        Private ComboBoxSheet As FarPoint.Win.Spread.SheetView
        Private CurrencySheet As FarPoint.Win.Spread.SheetView
        Private NumberSheet As FarPoint.Win.Spread.SheetView
        Private PercentSheet As FarPoint.Win.Spread.SheetView
        Private ProgressSheet As FarPoint.Win.Spread.SheetView
        Private MultiOptionSheet As FarPoint.Win.Spread.SheetView
        Private DateTimeSheet As FarPoint.Win.Spread.SheetView
        Private ListBoxSheet As FarPoint.Win.Spread.SheetView
        Private MultiColumnComboSheet As FarPoint.Win.Spread.SheetView
        Private RegularExpressionSheet As FarPoint.Win.Spread.SheetView
        Private MaskSheet As FarPoint.Win.Spread.SheetView
        Private RichText As FarPoint.Win.Spread.SheetView
        Private GeneralSheet As FarPoint.Win.Spread.SheetView
        Private CheckBoxSheet As FarPoint.Win.Spread.SheetView
        Private ColorPickerSheet As FarPoint.Win.Spread.SheetView
        Private TextSheet As FarPoint.Win.Spread.SheetView
        Private SliderSheet As FarPoint.Win.Spread.SheetView
        Private HyperLinkSheet As FarPoint.Win.Spread.SheetView
        Private progTimer As System.Windows.Forms.Timer
        Private Label2 As System.Windows.Forms.Label
        Private Label1 As System.Windows.Forms.Label
        Private components As System.ComponentModel.IContainer

        'Form overrides dispose to clean up the component list.
        Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
            If disposing Then
                If Not (components Is Nothing) Then
                    components.Dispose()
                End If
            End If
            MyBase.Dispose(disposing)
        End Sub

        'NOTE: The following procedure is required by the Windows Form Designer
        'It can be modified using the Windows Form Designer.  
        'Do not modify it using the code editor.
        Private Sub InitializeComponent()
            Me.components = New System.ComponentModel.Container
            Me.fpSpread1 = New FarPoint.Win.Spread.FpSpread
            Me.BarCodeSheet = New FarPoint.Win.Spread.SheetView
            Me.ButtonSheet = New FarPoint.Win.Spread.SheetView
            Me.CheckBoxSheet = New FarPoint.Win.Spread.SheetView
            Me.ColorPickerSheet = New FarPoint.Win.Spread.SheetView
            Me.ComboBoxSheet = New FarPoint.Win.Spread.SheetView
            Me.CurrencySheet = New FarPoint.Win.Spread.SheetView
            Me.DateTimeSheet = New FarPoint.Win.Spread.SheetView
            Me.GeneralSheet = New FarPoint.Win.Spread.SheetView
            Me.HyperLinkSheet = New FarPoint.Win.Spread.SheetView
            Me.ListBoxSheet = New FarPoint.Win.Spread.SheetView
            Me.MaskSheet = New FarPoint.Win.Spread.SheetView
            Me.MultiColumnComboSheet = New FarPoint.Win.Spread.SheetView
            Me.MultiOptionSheet = New FarPoint.Win.Spread.SheetView
            Me.NumberSheet = New FarPoint.Win.Spread.SheetView
            Me.PercentSheet = New FarPoint.Win.Spread.SheetView
            Me.ProgressSheet = New FarPoint.Win.Spread.SheetView
            Me.RegularExpressionSheet = New FarPoint.Win.Spread.SheetView
            Me.RichText = New FarPoint.Win.Spread.SheetView
            Me.SliderSheet = New FarPoint.Win.Spread.SheetView
            Me.TextSheet = New FarPoint.Win.Spread.SheetView
            Me.Panel1 = New System.Windows.Forms.Panel
            Me.Label2 = New System.Windows.Forms.Label
            Me.Label1 = New System.Windows.Forms.Label
            Me.progTimer = New System.Windows.Forms.Timer(Me.components)
            CType(Me.fpSpread1, System.ComponentModel.ISupportInitialize).BeginInit()
            CType(Me.BarCodeSheet, System.ComponentModel.ISupportInitialize).BeginInit()
            CType(Me.ButtonSheet, System.ComponentModel.ISupportInitialize).BeginInit()
            CType(Me.CheckBoxSheet, System.ComponentModel.ISupportInitialize).BeginInit()
            CType(Me.ColorPickerSheet, System.ComponentModel.ISupportInitialize).BeginInit()
            CType(Me.ComboBoxSheet, System.ComponentModel.ISupportInitialize).BeginInit()
            CType(Me.CurrencySheet, System.ComponentModel.ISupportInitialize).BeginInit()
            CType(Me.DateTimeSheet, System.ComponentModel.ISupportInitialize).BeginInit()
            CType(Me.GeneralSheet, System.ComponentModel.ISupportInitialize).BeginInit()
            CType(Me.HyperLinkSheet, System.ComponentModel.ISupportInitialize).BeginInit()
            CType(Me.ListBoxSheet, System.ComponentModel.ISupportInitialize).BeginInit()
            CType(Me.MaskSheet, System.ComponentModel.ISupportInitialize).BeginInit()
            CType(Me.MultiColumnComboSheet, System.ComponentModel.ISupportInitialize).BeginInit()
            CType(Me.MultiOptionSheet, System.ComponentModel.ISupportInitialize).BeginInit()
            CType(Me.NumberSheet, System.ComponentModel.ISupportInitialize).BeginInit()
            CType(Me.PercentSheet, System.ComponentModel.ISupportInitialize).BeginInit()
            CType(Me.ProgressSheet, System.ComponentModel.ISupportInitialize).BeginInit()
            CType(Me.RegularExpressionSheet, System.ComponentModel.ISupportInitialize).BeginInit()
            CType(Me.RichText, System.ComponentModel.ISupportInitialize).BeginInit()
            CType(Me.SliderSheet, System.ComponentModel.ISupportInitialize).BeginInit()
            CType(Me.TextSheet, System.ComponentModel.ISupportInitialize).BeginInit()
            Me.Panel1.SuspendLayout()
            Me.SuspendLayout()
            '
            'fpSpread1
            '
            Me.fpSpread1.About = "4.0.2001.2005"
            Me.fpSpread1.AccessibleDescription = "fpSpread1, HyperLink, Row 0, Column 0, "
            Me.fpSpread1.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.AsNeeded
            Me.fpSpread1.Location = New System.Drawing.Point(0, 122)
            Me.fpSpread1.Name = "fpSpread1"
            Me.fpSpread1.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.BarCodeSheet, Me.ButtonSheet, Me.CheckBoxSheet, Me.ColorPickerSheet, Me.ComboBoxSheet, Me.CurrencySheet, Me.DateTimeSheet, Me.GeneralSheet, Me.HyperLinkSheet, Me.ListBoxSheet, Me.MaskSheet, Me.MultiColumnComboSheet, Me.MultiOptionSheet, Me.NumberSheet, Me.PercentSheet, Me.ProgressSheet, Me.RegularExpressionSheet, Me.RichText, Me.SliderSheet, Me.TextSheet})
            Me.fpSpread1.Size = New System.Drawing.Size(718, 517)
            Me.fpSpread1.TabIndex = 0
            Me.fpSpread1.TabStripRatio = 0.8
            Me.fpSpread1.VerticalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.AsNeeded
            Me.fpSpread1.ActiveSheetIndex = 7
            '
            'BarCodeSheet
            '
            Me.BarCodeSheet.Reset()
            Me.BarCodeSheet.SheetName = "BarCode*"
            Me.BarCodeSheet.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
            Me.BarCodeSheet.PrintInfo.ZoomFactor = 1.0!
            Me.BarCodeSheet.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
            '
            'ButtonSheet
            '
            Me.ButtonSheet.Reset()
            Me.ButtonSheet.SheetName = "Button"
            Me.ButtonSheet.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
            Me.ButtonSheet.PrintInfo.ZoomFactor = 1.0!
            Me.ButtonSheet.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
            '
            'CheckBoxSheet
            '
            Me.CheckBoxSheet.Reset()
            Me.CheckBoxSheet.SheetName = "CheckBox"
            Me.CheckBoxSheet.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
            Me.CheckBoxSheet.PrintInfo.ZoomFactor = 1.0!
            Me.CheckBoxSheet.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
            '
            'ColorPickerSheet
            '
            Me.ColorPickerSheet.Reset()
            Me.ColorPickerSheet.SheetName = "ColorPicker*"
            Me.ColorPickerSheet.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
            Me.ColorPickerSheet.PrintInfo.ZoomFactor = 1.0!
            Me.ColorPickerSheet.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
            '
            'ComboBoxSheet
            '
            Me.ComboBoxSheet.Reset()
            Me.ComboBoxSheet.SheetName = "ComboBox"
            Me.ComboBoxSheet.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
            Me.ComboBoxSheet.PrintInfo.ZoomFactor = 1.0!
            Me.ComboBoxSheet.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
            '
            'CurrencySheet
            '
            Me.CurrencySheet.Reset()
            Me.CurrencySheet.SheetName = "Currency"
            Me.CurrencySheet.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
            Me.CurrencySheet.PrintInfo.ZoomFactor = 1.0!
            Me.CurrencySheet.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
            '
            'DateTimeSheet
            '
            Me.DateTimeSheet.Reset()
            Me.DateTimeSheet.SheetName = "DateTime"
            Me.DateTimeSheet.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
            Me.DateTimeSheet.PrintInfo.ZoomFactor = 1.0!
            Me.DateTimeSheet.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
            '
            'GeneralSheet
            '
            Me.GeneralSheet.Reset()
            Me.GeneralSheet.SheetName = "General"
            Me.GeneralSheet.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
            Me.GeneralSheet.PrintInfo.ZoomFactor = 1.0!
            Me.GeneralSheet.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
            '
            'HyperLinkSheet
            '
            Me.HyperLinkSheet.Reset()
            Me.HyperLinkSheet.SheetName = "HyperLink"
            Me.HyperLinkSheet.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
            Me.HyperLinkSheet.Columns.Get(3).Width = 101.0!
            Me.HyperLinkSheet.PrintInfo.ZoomFactor = 1.0!
            Me.HyperLinkSheet.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
            '
            'ListBoxSheet
            '
            Me.ListBoxSheet.Reset()
            Me.ListBoxSheet.SheetName = "ListBox"
            Me.ListBoxSheet.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
            Me.ListBoxSheet.PrintInfo.ZoomFactor = 1.0!
            Me.ListBoxSheet.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
            '
            'MaskSheet
            '
            Me.MaskSheet.Reset()
            Me.MaskSheet.SheetName = "Mask"
            Me.MaskSheet.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
            Me.MaskSheet.PrintInfo.ZoomFactor = 1.0!
            Me.MaskSheet.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
            '
            'MultiColumnComboSheet
            '
            Me.MultiColumnComboSheet.Reset()
            Me.MultiColumnComboSheet.SheetName = "MultiColumnComboBox"
            Me.MultiColumnComboSheet.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
            Me.MultiColumnComboSheet.PrintInfo.ZoomFactor = 1.0!
            Me.MultiColumnComboSheet.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
            '
            'MultiOptionSheet
            '
            Me.MultiOptionSheet.Reset()
            Me.MultiOptionSheet.SheetName = "MultiOption"
            Me.MultiOptionSheet.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
            Me.MultiOptionSheet.PrintInfo.ZoomFactor = 1.0!
            Me.MultiOptionSheet.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
            '
            'NumberSheet
            '
            Me.NumberSheet.Reset()
            Me.NumberSheet.SheetName = "Number"
            Me.NumberSheet.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
            Me.NumberSheet.PrintInfo.ZoomFactor = 1.0!
            Me.NumberSheet.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
            '
            'PercentSheet
            '
            Me.PercentSheet.Reset()
            Me.PercentSheet.SheetName = "Percent"
            Me.PercentSheet.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
            Me.PercentSheet.PrintInfo.ZoomFactor = 1.0!
            Me.PercentSheet.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
            '
            'ProgressSheet
            '
            Me.ProgressSheet.Reset()
            Me.ProgressSheet.SheetName = "Progress"
            Me.ProgressSheet.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
            Me.ProgressSheet.PrintInfo.ZoomFactor = 1.0!
            Me.ProgressSheet.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
            '
            'RegularExpressionSheet
            '
            Me.RegularExpressionSheet.Reset()
            Me.RegularExpressionSheet.SheetName = "RegularExpression"
            Me.RegularExpressionSheet.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
            Me.RegularExpressionSheet.PrintInfo.ZoomFactor = 1.0!
            Me.RegularExpressionSheet.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
            '
            'RichText
            '
            Me.RichText.Reset()
            Me.RichText.SheetName = "RichText"
            Me.RichText.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
            Me.RichText.PrintInfo.ZoomFactor = 1.0!
            Me.RichText.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
            '
            'SliderSheet
            '
            Me.SliderSheet.Reset()
            Me.SliderSheet.SheetName = "Slider"
            Me.SliderSheet.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
            Me.SliderSheet.PrintInfo.ZoomFactor = 1.0!
            Me.SliderSheet.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
            '
            'TextSheet
            '
            Me.TextSheet.Reset()
            Me.TextSheet.SheetName = "Text"
            Me.TextSheet.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
            Me.TextSheet.PrintInfo.ZoomFactor = 1.0!
            Me.TextSheet.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
            '
            'Panel1
            '
            Me.Panel1.BackColor = System.Drawing.Color.Lavender
            Me.Panel1.Controls.Add(Me.Label2)
            Me.Panel1.Controls.Add(Me.Label1)
            Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
            Me.Panel1.Location = New System.Drawing.Point(0, 0)
            Me.Panel1.Name = "Panel1"
            Me.Panel1.Size = New System.Drawing.Size(627, 115)
            Me.Panel1.TabIndex = 5
            '
            'Label2
            '
            Me.Label2.Dock = System.Windows.Forms.DockStyle.Top
            Me.Label2.Font = New System.Drawing.Font("宋体", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
            Me.Label2.Location = New System.Drawing.Point(0, 29)
            Me.Label2.Name = "Label2"
            Me.Label2.Padding = New System.Windows.Forms.Padding(0, 5, 0, 0)
            Me.Label2.Size = New System.Drawing.Size(627, 58)
            Me.Label2.TabIndex = 3
            Me.Label2.Text = "这是单元格类型的一个示范。请滚动多个表意查看各种单元格类型。"
            '
            'Label1
            '
            Me.Label1.AutoSize = True
            Me.Label1.Dock = System.Windows.Forms.DockStyle.Top
            Me.Label1.Font = New System.Drawing.Font("宋体", 14.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
            Me.Label1.Location = New System.Drawing.Point(0, 0)
            Me.Label1.Name = "Label1"
            Me.Label1.Size = New System.Drawing.Size(123, 29)
            Me.Label1.TabIndex = 2
            Me.Label1.Text = "单元格类型"
            '
            'celltypes
            '
            Me.AutoScaleBaseSize = New System.Drawing.Size(6, 15)
            Me.BackColor = System.Drawing.Color.White
            Me.ClientSize = New System.Drawing.Size(627, 671)
            Me.Controls.Add(Me.fpSpread1)
            Me.Controls.Add(Me.Panel1)
            Me.Name = "celltypes"
            Me.Text = "celltypes"
            CType(Me.fpSpread1, System.ComponentModel.ISupportInitialize).EndInit()
            CType(Me.BarCodeSheet, System.ComponentModel.ISupportInitialize).EndInit()
            CType(Me.ButtonSheet, System.ComponentModel.ISupportInitialize).EndInit()
            CType(Me.CheckBoxSheet, System.ComponentModel.ISupportInitialize).EndInit()
            CType(Me.ColorPickerSheet, System.ComponentModel.ISupportInitialize).EndInit()
            CType(Me.ComboBoxSheet, System.ComponentModel.ISupportInitialize).EndInit()
            CType(Me.CurrencySheet, System.ComponentModel.ISupportInitialize).EndInit()
            CType(Me.DateTimeSheet, System.ComponentModel.ISupportInitialize).EndInit()
            CType(Me.GeneralSheet, System.ComponentModel.ISupportInitialize).EndInit()
            CType(Me.HyperLinkSheet, System.ComponentModel.ISupportInitialize).EndInit()
            CType(Me.ListBoxSheet, System.ComponentModel.ISupportInitialize).EndInit()
            CType(Me.MaskSheet, System.ComponentModel.ISupportInitialize).EndInit()
            CType(Me.MultiColumnComboSheet, System.ComponentModel.ISupportInitialize).EndInit()
            CType(Me.MultiOptionSheet, System.ComponentModel.ISupportInitialize).EndInit()
            CType(Me.NumberSheet, System.ComponentModel.ISupportInitialize).EndInit()
            CType(Me.PercentSheet, System.ComponentModel.ISupportInitialize).EndInit()
            CType(Me.ProgressSheet, System.ComponentModel.ISupportInitialize).EndInit()
            CType(Me.RegularExpressionSheet, System.ComponentModel.ISupportInitialize).EndInit()
            CType(Me.RichText, System.ComponentModel.ISupportInitialize).EndInit()
            CType(Me.SliderSheet, System.ComponentModel.ISupportInitialize).EndInit()
            CType(Me.TextSheet, System.ComponentModel.ISupportInitialize).EndInit()
            Me.Panel1.ResumeLayout(False)
            Me.Panel1.PerformLayout()
            Me.ResumeLayout(False)

        End Sub

    End Class
End Namespace
