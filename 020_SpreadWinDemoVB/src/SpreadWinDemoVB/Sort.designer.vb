Namespace SpreadWinDemoVB
Partial Class Sort
    Inherits System.Windows.Forms.Form

    'Form 重写 Dispose，以清理组件列表。
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Windows 窗体设计器所必需的
    Private components As System.ComponentModel.IContainer = Nothing

    '注意: 以下过程是 Windows 窗体设计器所必需的
    '可以使用 Windows 窗体设计器修改它。
    '不要使用代码编辑器修改它。
    Private Sub InitializeComponent()
        Dim EnhancedColumnHeaderRenderer3 As FarPoint.Win.Spread.CellType.EnhancedColumnHeaderRenderer = New FarPoint.Win.Spread.CellType.EnhancedColumnHeaderRenderer
        Dim EnhancedRowHeaderRenderer3 As FarPoint.Win.Spread.CellType.EnhancedRowHeaderRenderer = New FarPoint.Win.Spread.CellType.EnhancedRowHeaderRenderer
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Sort))
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer
        Me.SplitContainer2 = New System.Windows.Forms.SplitContainer
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.fpSpread1 = New FarPoint.Win.Spread.FpSpread
        Me.fpSpread1_Sheet1 = New FarPoint.Win.Spread.SheetView
        Me.btnMultiple = New System.Windows.Forms.Button
        Me.btnSortColumn = New System.Windows.Forms.Button
        Me.TabControl1 = New System.Windows.Forms.TabControl
        Me.tabCSharp = New System.Windows.Forms.TabPage
        Me.RichTextBox3 = New System.Windows.Forms.RichTextBox
        Me.tabVB = New System.Windows.Forms.TabPage
        Me.RichTextBox4 = New System.Windows.Forms.RichTextBox
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        Me.SplitContainer2.Panel1.SuspendLayout()
        Me.SplitContainer2.Panel2.SuspendLayout()
        Me.SplitContainer2.SuspendLayout()
        CType(Me.fpSpread1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.fpSpread1_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabControl1.SuspendLayout()
        Me.tabCSharp.SuspendLayout()
        Me.tabVB.SuspendLayout()
        Me.SuspendLayout()
        '
        'EnhancedColumnHeaderRenderer3
        '
        EnhancedColumnHeaderRenderer3.ActiveBackgroundColor = System.Drawing.Color.Empty
        EnhancedColumnHeaderRenderer3.Name = "EnhancedColumnHeaderRenderer3"
        EnhancedColumnHeaderRenderer3.NormalBackgroundColor = System.Drawing.Color.Empty
        EnhancedColumnHeaderRenderer3.SelectedActiveBackgroundColor = System.Drawing.Color.Empty
        EnhancedColumnHeaderRenderer3.SelectedBackgroundColor = System.Drawing.Color.Empty
        EnhancedColumnHeaderRenderer3.TextRotationAngle = 0.0R
        EnhancedColumnHeaderRenderer3.WordWrap = False
        '
        'EnhancedRowHeaderRenderer3
        '
        EnhancedRowHeaderRenderer3.Name = "EnhancedRowHeaderRenderer3"
        EnhancedRowHeaderRenderer3.TextRotationAngle = 0.0R
        EnhancedRowHeaderRenderer3.WordWrap = False
        '
        'SplitContainer1
        '
        Me.SplitContainer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer1.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer1.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.SplitContainer1.Name = "SplitContainer1"
        Me.SplitContainer1.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.SplitContainer2)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.TabControl1)
        Me.SplitContainer1.Panel2.Padding = New System.Windows.Forms.Padding(13, 6, 13, 6)
        Me.SplitContainer1.Panel2Collapsed = True
        Me.SplitContainer1.Size = New System.Drawing.Size(969, 879)
        Me.SplitContainer1.SplitterDistance = 473
        Me.SplitContainer1.SplitterWidth = 5
        Me.SplitContainer1.TabIndex = 0
        '
        'SplitContainer2
        '
        Me.SplitContainer2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer2.FixedPanel = System.Windows.Forms.FixedPanel.Panel1
        Me.SplitContainer2.IsSplitterFixed = True
        Me.SplitContainer2.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer2.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.SplitContainer2.Name = "SplitContainer2"
        Me.SplitContainer2.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitContainer2.Panel1
        '
        Me.SplitContainer2.Panel1.BackColor = System.Drawing.Color.Lavender
        Me.SplitContainer2.Panel1.Controls.Add(Me.Label2)
        Me.SplitContainer2.Panel1.Controls.Add(Me.Label1)
        '
        'SplitContainer2.Panel2
        '
        Me.SplitContainer2.Panel2.Controls.Add(Me.fpSpread1)
        Me.SplitContainer2.Panel2.Controls.Add(Me.btnMultiple)
        Me.SplitContainer2.Panel2.Controls.Add(Me.btnSortColumn)
        Me.SplitContainer2.Panel2.Padding = New System.Windows.Forms.Padding(13, 37, 13, 6)
        Me.SplitContainer2.Size = New System.Drawing.Size(969, 879)
        Me.SplitContainer2.SplitterDistance = 100
        Me.SplitContainer2.SplitterWidth = 1
        Me.SplitContainer2.TabIndex = 0
        '
        'Label2
        '
        Me.Label2.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label2.Location = New System.Drawing.Point(0, 29)
        Me.Label2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Padding = New System.Windows.Forms.Padding(0, 6, 0, 0)
        Me.Label2.Size = New System.Drawing.Size(969, 70)
        Me.Label2.TabIndex = 14
        Me.Label2.Text = resources.GetString("Label2.Text")
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label1.Font = New System.Drawing.Font("宋体", 14.25!, System.Drawing.FontStyle.Underline)
        Me.Label1.Location = New System.Drawing.Point(0, 0)
        Me.Label1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(90, 29)
        Me.Label1.TabIndex = 11
        Me.Label1.Text = "Sorting"
        '
        'fpSpread1
        '
        Me.fpSpread1.About = "4.0.2000.2005"
        Me.fpSpread1.AccessibleDescription = "fpSpread1, Sheet1, Row 0, Column 0, "
        Me.fpSpread1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.fpSpread1.Location = New System.Drawing.Point(13, 37)
        Me.fpSpread1.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.fpSpread1.Name = "fpSpread1"
        Me.fpSpread1.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.fpSpread1_Sheet1})
        Me.fpSpread1.Size = New System.Drawing.Size(943, 735)
        Me.fpSpread1.TabIndex = 15
        '
        'fpSpread1_Sheet1
        '
        Me.fpSpread1_Sheet1.Reset()
        Me.fpSpread1_Sheet1.SheetName = "Sheet1"
        '
        'btnMultiple
        '
        Me.btnMultiple.AutoSize = True
        Me.btnMultiple.Location = New System.Drawing.Point(145, 1)
        Me.btnMultiple.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.btnMultiple.Name = "btnMultiple"
        Me.btnMultiple.Size = New System.Drawing.Size(200, 33)
        Me.btnMultiple.TabIndex = 13
        Me.btnMultiple.Text = "通过多键排序"
        Me.btnMultiple.UseVisualStyleBackColor = True
        '
        'btnSortColumn
        '
        Me.btnSortColumn.AutoSize = True
        Me.btnSortColumn.Location = New System.Drawing.Point(13, 1)
        Me.btnSortColumn.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.btnSortColumn.Name = "btnSortColumn"
        Me.btnSortColumn.Size = New System.Drawing.Size(161, 33)
        Me.btnSortColumn.TabIndex = 12
        Me.btnSortColumn.Text = "通过列排序"
        Me.btnSortColumn.UseVisualStyleBackColor = True
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.tabCSharp)
        Me.TabControl1.Controls.Add(Me.tabVB)
        Me.TabControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControl1.Location = New System.Drawing.Point(13, 6)
        Me.TabControl1.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(174, 45)
        Me.TabControl1.TabIndex = 16
        '
        'tabCSharp
        '
        Me.tabCSharp.Controls.Add(Me.RichTextBox3)
        Me.tabCSharp.Location = New System.Drawing.Point(5, 27)
        Me.tabCSharp.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.tabCSharp.Name = "tabCSharp"
        Me.tabCSharp.Size = New System.Drawing.Size(932, 247)
        Me.tabCSharp.TabIndex = 0
        Me.tabCSharp.Text = "C#"
        Me.tabCSharp.UseVisualStyleBackColor = True
        '
        'RichTextBox3
        '
        Me.RichTextBox3.Location = New System.Drawing.Point(0, -1)
        Me.RichTextBox3.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.RichTextBox3.Name = "RichTextBox3"
        Me.RichTextBox3.Size = New System.Drawing.Size(932, 248)
        Me.RichTextBox3.TabIndex = 2
        Me.RichTextBox3.Text = ""
        '
        'tabVB
        '
        Me.tabVB.Controls.Add(Me.RichTextBox4)
        Me.tabVB.Location = New System.Drawing.Point(5, 27)
        Me.tabVB.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.tabVB.Name = "tabVB"
        Me.tabVB.Size = New System.Drawing.Size(932, 247)
        Me.tabVB.TabIndex = 1
        Me.tabVB.Text = "VB.NET"
        Me.tabVB.UseVisualStyleBackColor = True
        '
        'RichTextBox4
        '
        Me.RichTextBox4.Location = New System.Drawing.Point(0, -1)
        Me.RichTextBox4.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.RichTextBox4.Name = "RichTextBox4"
        Me.RichTextBox4.Size = New System.Drawing.Size(1007, 290)
        Me.RichTextBox4.TabIndex = 3
        Me.RichTextBox4.Text = ""
        '
        'Sort
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(969, 879)
        Me.Controls.Add(Me.SplitContainer1)
        Me.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.Name = "Sort"
        Me.Text = "Sorting"
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        Me.SplitContainer1.ResumeLayout(False)
        Me.SplitContainer2.Panel1.ResumeLayout(False)
        Me.SplitContainer2.Panel1.PerformLayout()
        Me.SplitContainer2.Panel2.ResumeLayout(False)
        Me.SplitContainer2.Panel2.PerformLayout()
        Me.SplitContainer2.ResumeLayout(False)
        CType(Me.fpSpread1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.fpSpread1_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabControl1.ResumeLayout(False)
        Me.tabCSharp.ResumeLayout(False)
        Me.tabVB.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Private SplitContainer1 As System.Windows.Forms.SplitContainer
    Private SplitContainer2 As System.Windows.Forms.SplitContainer
    Private Label2 As System.Windows.Forms.Label
    Private Label1 As System.Windows.Forms.Label
    Private fpSpread1 As FarPoint.Win.Spread.FpSpread
    Private fpSpread1_Sheet1 As FarPoint.Win.Spread.SheetView
    Private WithEvents btnMultiple As System.Windows.Forms.Button
    Private WithEvents btnSortColumn As System.Windows.Forms.Button
    Private TabControl1 As System.Windows.Forms.TabControl
    Private tabCSharp As System.Windows.Forms.TabPage
    Private RichTextBox3 As System.Windows.Forms.RichTextBox
    Private tabVB As System.Windows.Forms.TabPage
    Private RichTextBox4 As System.Windows.Forms.RichTextBox
End Class
End Namespace
