Namespace SpreadWinDemoVB
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class filterAdvanced
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents FpSpread1 As FarPoint.Win.Spread.FpSpread
    Friend WithEvents SheetView1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents cbFilter As System.Windows.Forms.ComboBox
    Friend WithEvents cbColumn As System.Windows.Forms.ComboBox
    Friend WithEvents btnApply As System.Windows.Forms.Button
    Friend WithEvents rbRows As System.Windows.Forms.RadioButton
    Friend WithEvents rbStyles As System.Windows.Forms.RadioButton
    Friend WithEvents ckCustomFilter As System.Windows.Forms.CheckBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents lbFilterList As System.Windows.Forms.ListBox
    Friend WithEvents lbFilteredOut As System.Windows.Forms.ListBox
    Private WithEvents Panel1 As System.Windows.Forms.Panel
    Private WithEvents lbDesc As System.Windows.Forms.Label
    Private WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(filterAdvanced))
        Me.FpSpread1 = New FarPoint.Win.Spread.FpSpread()
        Me.SheetView1 = New FarPoint.Win.Spread.SheetView()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.ckCustomFilter = New System.Windows.Forms.CheckBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.rbRows = New System.Windows.Forms.RadioButton()
        Me.rbStyles = New System.Windows.Forms.RadioButton()
        Me.cbColumn = New System.Windows.Forms.ComboBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.cbFilter = New System.Windows.Forms.ComboBox()
        Me.btnApply = New System.Windows.Forms.Button()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.lbFilterList = New System.Windows.Forms.ListBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.lbFilteredOut = New System.Windows.Forms.ListBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.lbDesc = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        CType(Me.FpSpread1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SheetView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'FpSpread1
        '
        Me.FpSpread1.About = "4.0.2000.2005"
        Me.FpSpread1.AccessibleDescription = ""
        Me.FpSpread1.Location = New System.Drawing.Point(14, 166)
        Me.FpSpread1.Name = "FpSpread1"
        Me.FpSpread1.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.SheetView1})
        Me.FpSpread1.Size = New System.Drawing.Size(548, 314)
        Me.FpSpread1.TabIndex = 24
        '
        'SheetView1
        '
        Me.SheetView1.Reset()
        Me.SheetView1.SheetName = "Sheet1"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Label7)
        Me.GroupBox1.Controls.Add(Me.ckCustomFilter)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.rbRows)
        Me.GroupBox1.Controls.Add(Me.rbStyles)
        Me.GroupBox1.Controls.Add(Me.cbColumn)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.cbFilter)
        Me.GroupBox1.Controls.Add(Me.btnApply)
        Me.GroupBox1.Location = New System.Drawing.Point(571, 166)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(202, 332)
        Me.GroupBox1.TabIndex = 26
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "行过滤选项"
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(10, 240)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(182, 18)
        Me.Label7.TabIndex = 33
        Me.Label7.Text = "自定义以'D' 开头的过滤"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'ckCustomFilter
        '
        Me.ckCustomFilter.Location = New System.Drawing.Point(10, 258)
        Me.ckCustomFilter.Name = "ckCustomFilter"
        Me.ckCustomFilter.Size = New System.Drawing.Size(153, 28)
        Me.ckCustomFilter.TabIndex = 32
        Me.ckCustomFilter.Text = "应用自定义过滤"
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(10, 28)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(153, 18)
        Me.Label4.TabIndex = 10
        Me.Label4.Text = "过滤:"
        '
        'rbRows
        '
        Me.rbRows.Checked = True
        Me.rbRows.Location = New System.Drawing.Point(19, 55)
        Me.rbRows.Name = "rbRows"
        Me.rbRows.Size = New System.Drawing.Size(144, 19)
        Me.rbRows.TabIndex = 9
        Me.rbRows.TabStop = True
        Me.rbRows.Text = "隐藏 行"
        '
        'rbStyles
        '
        Me.rbStyles.Location = New System.Drawing.Point(19, 74)
        Me.rbStyles.Name = "rbStyles"
        Me.rbStyles.Size = New System.Drawing.Size(144, 18)
        Me.rbStyles.TabIndex = 8
        Me.rbStyles.Text = "应用样式"
        '
        'cbColumn
        '
        Me.cbColumn.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbColumn.Location = New System.Drawing.Point(10, 129)
        Me.cbColumn.Name = "cbColumn"
        Me.cbColumn.Size = New System.Drawing.Size(105, 24)
        Me.cbColumn.TabIndex = 27
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(10, 111)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(115, 18)
        Me.Label6.TabIndex = 28
        Me.Label6.Text = "应用到列:"
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(10, 166)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(115, 19)
        Me.Label5.TabIndex = 29
        Me.Label5.Text = "过滤列表行为"
        '
        'cbFilter
        '
        Me.cbFilter.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbFilter.Items.AddRange(New Object() {"SortAlphabetically", "Blank", "NonBlank", "SortByMostOccurrences", "SortByLeastOccurrences", "DefaultFilter", "Default"})
        Me.cbFilter.Location = New System.Drawing.Point(10, 185)
        Me.cbFilter.Name = "cbFilter"
        Me.cbFilter.Size = New System.Drawing.Size(144, 24)
        Me.cbFilter.TabIndex = 30
        '
        'btnApply
        '
        Me.btnApply.Location = New System.Drawing.Point(10, 295)
        Me.btnApply.Name = "btnApply"
        Me.btnApply.Size = New System.Drawing.Size(153, 28)
        Me.btnApply.TabIndex = 31
        Me.btnApply.Text = "应用更改"
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("宋体", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(14, 129)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(730, 19)
        Me.Label3.TabIndex = 25
        Me.Label3.Text = "在下面设置过滤选项，并应用。然后在列头上单击查看效果。"
        '
        'lbFilterList
        '
        Me.lbFilterList.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbFilterList.ItemHeight = 16
        Me.lbFilterList.Location = New System.Drawing.Point(14, 517)
        Me.lbFilterList.Name = "lbFilterList"
        Me.lbFilterList.Size = New System.Drawing.Size(221, 84)
        Me.lbFilterList.TabIndex = 27
        '
        'Label8
        '
        Me.Label8.Location = New System.Drawing.Point(14, 498)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(154, 19)
        Me.Label8.TabIndex = 28
        Me.Label8.Text = "过滤列表中的项:"
        '
        'Label9
        '
        Me.Label9.Location = New System.Drawing.Point(264, 498)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(154, 19)
        Me.Label9.TabIndex = 30
        Me.Label9.Text = "过滤出的行:"
        '
        'lbFilteredOut
        '
        Me.lbFilteredOut.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbFilteredOut.ItemHeight = 16
        Me.lbFilteredOut.Location = New System.Drawing.Point(264, 535)
        Me.lbFilteredOut.Name = "lbFilteredOut"
        Me.lbFilteredOut.Size = New System.Drawing.Size(221, 68)
        Me.lbFilteredOut.TabIndex = 29
        '
        'Label10
        '
        Me.Label10.Font = New System.Drawing.Font("宋体", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(264, 517)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(259, 18)
        Me.Label10.TabIndex = 31
        Me.Label10.Text = "注意: Spread 是从 0 开始计数的"
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.Lavender
        Me.Panel1.Controls.Add(Me.lbDesc)
        Me.Panel1.Controls.Add(Me.Label11)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(680, 115)
        Me.Panel1.TabIndex = 32
        '
        'lbDesc
        '
        Me.lbDesc.Dock = System.Windows.Forms.DockStyle.Top
        Me.lbDesc.Font = New System.Drawing.Font("宋体", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbDesc.Location = New System.Drawing.Point(0, 29)
        Me.lbDesc.Name = "lbDesc"
        Me.lbDesc.Padding = New System.Windows.Forms.Padding(0, 5, 0, 0)
        Me.lbDesc.Size = New System.Drawing.Size(680, 88)
        Me.lbDesc.TabIndex = 6
        Me.lbDesc.Text = resources.GetString("lbDesc.Text")
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label11.Font = New System.Drawing.Font("宋体", 14.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.Location = New System.Drawing.Point(0, 0)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(268, 29)
        Me.Label11.TabIndex = 2
        Me.Label11.Text = "高级行过滤"
        '
        'filterAdvanced
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(6, 15)
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(680, 647)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.lbFilteredOut)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.lbFilterList)
        Me.Controls.Add(Me.FpSpread1)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.Label3)
        Me.Name = "filterAdvanced"
        Me.Text = "filterAdvanced"
        CType(Me.FpSpread1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SheetView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
End Class
End Namespace
