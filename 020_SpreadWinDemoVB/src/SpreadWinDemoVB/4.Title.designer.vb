Namespace SpreadWinDemoVB
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class titleSubTitle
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
    Private components As System.ComponentModel.IContainer = Nothing

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.FpSpread1 = New FarPoint.Win.Spread.FpSpread
        Me.SheetView1 = New FarPoint.Win.Spread.SheetView
        Me.panel1 = New System.Windows.Forms.Panel
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.groupBox1 = New System.Windows.Forms.GroupBox
        Me.cboHorizontal = New System.Windows.Forms.ComboBox
        Me.cboVertical = New System.Windows.Forms.ComboBox
        Me.btnForeColor = New System.Windows.Forms.Button
        Me.btnBackColor = New System.Windows.Forms.Button
        Me.label8 = New System.Windows.Forms.Label
        Me.label7 = New System.Windows.Forms.Label
        Me.label6 = New System.Windows.Forms.Label
        Me.label5 = New System.Windows.Forms.Label
        Me.nrTitleHeight = New System.Windows.Forms.NumericUpDown
        Me.label4 = New System.Windows.Forms.Label
        Me.txtSpreadTitle = New System.Windows.Forms.TextBox
        Me.label3 = New System.Windows.Forms.Label
        Me.ckSpreadVisible = New System.Windows.Forms.CheckBox
        Me.groupBox2 = New System.Windows.Forms.GroupBox
        Me.cbSheetTitleHorizontal = New System.Windows.Forms.ComboBox
        Me.cbSheetTitleVertical = New System.Windows.Forms.ComboBox
        Me.btnSheetTitleForeColor = New System.Windows.Forms.Button
        Me.btnSheetTitleBackColor = New System.Windows.Forms.Button
        Me.label9 = New System.Windows.Forms.Label
        Me.label10 = New System.Windows.Forms.Label
        Me.label11 = New System.Windows.Forms.Label
        Me.label12 = New System.Windows.Forms.Label
        Me.nrSheetTitleHeight = New System.Windows.Forms.NumericUpDown
        Me.label13 = New System.Windows.Forms.Label
        Me.txtSheetTitle = New System.Windows.Forms.TextBox
        Me.label14 = New System.Windows.Forms.Label
        Me.ckSheetTitle = New System.Windows.Forms.CheckBox
        Me.colorDialog1 = New System.Windows.Forms.ColorDialog
        CType(Me.FpSpread1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SheetView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.panel1.SuspendLayout()
        Me.groupBox1.SuspendLayout()
        CType(Me.nrTitleHeight, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.groupBox2.SuspendLayout()
        CType(Me.nrSheetTitleHeight, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'FpSpread1
        '
        Me.FpSpread1.AccessibleDescription = ""
        Me.FpSpread1.Location = New System.Drawing.Point(11, 142)
        Me.FpSpread1.Margin = New System.Windows.Forms.Padding(2)
        Me.FpSpread1.Name = "FpSpread1"
        Me.FpSpread1.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.SheetView1})
        Me.FpSpread1.Size = New System.Drawing.Size(776, 158)
        Me.FpSpread1.TabIndex = 27
        '
        'SheetView1
        '
        Me.SheetView1.Reset()
        Me.SheetView1.SheetName = "Sheet1"
        '
        'panel1
        '
        Me.panel1.BackColor = System.Drawing.Color.Lavender
        Me.panel1.Controls.Add(Me.Label1)
        Me.panel1.Controls.Add(Me.Label2)
        Me.panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.panel1.Location = New System.Drawing.Point(0, 0)
        Me.panel1.Margin = New System.Windows.Forms.Padding(2)
        Me.panel1.Name = "panel1"
        Me.panel1.Size = New System.Drawing.Size(867, 128)
        Me.panel1.TabIndex = 28
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("宋体", 13.8!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(42, 7)
        Me.Label1.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(216, 23)
        Me.Label1.TabIndex = 25
        Me.Label1.Text = "标题和子标题"
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("宋体", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(44, 46)
        Me.Label2.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(568, 71)
        Me.Label2.TabIndex = 24
        Me.Label2.Text = "你可以在 SpreadSheet 的顶部添加一个特殊格式化的区域，这可以包含标题或者子标题。"
        '
        'groupBox1
        '
        Me.groupBox1.Controls.Add(Me.cboHorizontal)
        Me.groupBox1.Controls.Add(Me.cboVertical)
        Me.groupBox1.Controls.Add(Me.btnForeColor)
        Me.groupBox1.Controls.Add(Me.btnBackColor)
        Me.groupBox1.Controls.Add(Me.label8)
        Me.groupBox1.Controls.Add(Me.label7)
        Me.groupBox1.Controls.Add(Me.label6)
        Me.groupBox1.Controls.Add(Me.label5)
        Me.groupBox1.Controls.Add(Me.nrTitleHeight)
        Me.groupBox1.Controls.Add(Me.label4)
        Me.groupBox1.Controls.Add(Me.txtSpreadTitle)
        Me.groupBox1.Controls.Add(Me.label3)
        Me.groupBox1.Controls.Add(Me.ckSpreadVisible)
        Me.groupBox1.Location = New System.Drawing.Point(11, 315)
        Me.groupBox1.Name = "groupBox1"
        Me.groupBox1.Size = New System.Drawing.Size(373, 216)
        Me.groupBox1.TabIndex = 29
        Me.groupBox1.TabStop = False
        Me.groupBox1.Text = "设置 Spread 标题"
        '
        'cboHorizontal
        '
        Me.cboHorizontal.FormattingEnabled = True
        Me.cboHorizontal.Items.AddRange(New Object() {"Left", "Center", "Right", "General", "Justify", "Distributed"})
        Me.cboHorizontal.Location = New System.Drawing.Point(126, 151)
        Me.cboHorizontal.Name = "cboHorizontal"
        Me.cboHorizontal.Size = New System.Drawing.Size(121, 21)
        Me.cboHorizontal.TabIndex = 12
        '
        'cboVertical
        '
        Me.cboVertical.FormattingEnabled = True
        Me.cboVertical.Items.AddRange(New Object() {"Top", "Center", "Bottom", "General", "Justify", "Distributed"})
        Me.cboVertical.Location = New System.Drawing.Point(126, 124)
        Me.cboVertical.Name = "cboVertical"
        Me.cboVertical.Size = New System.Drawing.Size(121, 21)
        Me.cboVertical.TabIndex = 11
        '
        'btnForeColor
        '
        Me.btnForeColor.Location = New System.Drawing.Point(74, 91)
        Me.btnForeColor.Name = "btnForeColor"
        Me.btnForeColor.Size = New System.Drawing.Size(28, 23)
        Me.btnForeColor.TabIndex = 10
        Me.btnForeColor.Text = "..."
        Me.btnForeColor.UseVisualStyleBackColor = True
        '
        'btnBackColor
        '
        Me.btnBackColor.Location = New System.Drawing.Point(74, 64)
        Me.btnBackColor.Name = "btnBackColor"
        Me.btnBackColor.Size = New System.Drawing.Size(28, 23)
        Me.btnBackColor.TabIndex = 9
        Me.btnBackColor.Text = "..."
        Me.btnBackColor.UseVisualStyleBackColor = True
        '
        'label8
        '
        Me.label8.AutoSize = True
        Me.label8.Location = New System.Drawing.Point(13, 96)
        Me.label8.Name = "label8"
        Me.label8.Size = New System.Drawing.Size(55, 13)
        Me.label8.TabIndex = 8
        Me.label8.Text = "前景色:"
        '
        'label7
        '
        Me.label7.AutoSize = True
        Me.label7.Location = New System.Drawing.Point(13, 70)
        Me.label7.Name = "label7"
        Me.label7.Size = New System.Drawing.Size(59, 13)
        Me.label7.TabIndex = 7
        Me.label7.Text = "背景色:"
        '
        'label6
        '
        Me.label6.AutoSize = True
        Me.label6.Location = New System.Drawing.Point(13, 127)
        Me.label6.Name = "label6"
        Me.label6.Size = New System.Drawing.Size(94, 13)
        Me.label6.TabIndex = 6
        Me.label6.Text = "竖直对齐:"
        '
        'label5
        '
        Me.label5.AutoSize = True
        Me.label5.Location = New System.Drawing.Point(13, 154)
        Me.label5.Name = "label5"
        Me.label5.Size = New System.Drawing.Size(106, 13)
        Me.label5.TabIndex = 5
        Me.label5.Text = "水平对齐:"
        '
        'nrTitleHeight
        '
        Me.nrTitleHeight.Location = New System.Drawing.Point(60, 38)
        Me.nrTitleHeight.Name = "nrTitleHeight"
        Me.nrTitleHeight.Size = New System.Drawing.Size(46, 20)
        Me.nrTitleHeight.TabIndex = 4
        '
        'label4
        '
        Me.label4.AutoSize = True
        Me.label4.Location = New System.Drawing.Point(13, 40)
        Me.label4.Name = "label4"
        Me.label4.Size = New System.Drawing.Size(41, 13)
        Me.label4.TabIndex = 3
        Me.label4.Text = "高:"
        '
        'txtSpreadTitle
        '
        Me.txtSpreadTitle.Location = New System.Drawing.Point(50, 186)
        Me.txtSpreadTitle.Name = "txtSpreadTitle"
        Me.txtSpreadTitle.Size = New System.Drawing.Size(316, 20)
        Me.txtSpreadTitle.TabIndex = 2
        '
        'label3
        '
        Me.label3.AutoSize = True
        Me.label3.Location = New System.Drawing.Point(13, 186)
        Me.label3.Name = "label3"
        Me.label3.Size = New System.Drawing.Size(31, 13)
        Me.label3.TabIndex = 1
        Me.label3.Text = "文本:"
        '
        'ckSpreadVisible
        '
        Me.ckSpreadVisible.AutoSize = True
        Me.ckSpreadVisible.Location = New System.Drawing.Point(16, 20)
        Me.ckSpreadVisible.Name = "ckSpreadVisible"
        Me.ckSpreadVisible.Size = New System.Drawing.Size(56, 17)
        Me.ckSpreadVisible.TabIndex = 0
        Me.ckSpreadVisible.Text = "可见的"
        Me.ckSpreadVisible.UseVisualStyleBackColor = True
        '
        'groupBox2
        '
        Me.groupBox2.Controls.Add(Me.cbSheetTitleHorizontal)
        Me.groupBox2.Controls.Add(Me.cbSheetTitleVertical)
        Me.groupBox2.Controls.Add(Me.btnSheetTitleForeColor)
        Me.groupBox2.Controls.Add(Me.btnSheetTitleBackColor)
        Me.groupBox2.Controls.Add(Me.label9)
        Me.groupBox2.Controls.Add(Me.label10)
        Me.groupBox2.Controls.Add(Me.label11)
        Me.groupBox2.Controls.Add(Me.label12)
        Me.groupBox2.Controls.Add(Me.nrSheetTitleHeight)
        Me.groupBox2.Controls.Add(Me.label13)
        Me.groupBox2.Controls.Add(Me.txtSheetTitle)
        Me.groupBox2.Controls.Add(Me.label14)
        Me.groupBox2.Controls.Add(Me.ckSheetTitle)
        Me.groupBox2.Location = New System.Drawing.Point(414, 315)
        Me.groupBox2.Name = "groupBox2"
        Me.groupBox2.Size = New System.Drawing.Size(373, 216)
        Me.groupBox2.TabIndex = 30
        Me.groupBox2.TabStop = False
        Me.groupBox2.Text = "设置活动表标题"
        '
        'cbSheetTitleHorizontal
        '
        Me.cbSheetTitleHorizontal.FormattingEnabled = True
        Me.cbSheetTitleHorizontal.Items.AddRange(New Object() {"Left", "Center", "Right", "General", "Justify", "Distributed"})
        Me.cbSheetTitleHorizontal.Location = New System.Drawing.Point(126, 151)
        Me.cbSheetTitleHorizontal.Name = "cbSheetTitleHorizontal"
        Me.cbSheetTitleHorizontal.Size = New System.Drawing.Size(121, 21)
        Me.cbSheetTitleHorizontal.TabIndex = 12
        '
        'cbSheetTitleVertical
        '
        Me.cbSheetTitleVertical.FormattingEnabled = True
        Me.cbSheetTitleVertical.Items.AddRange(New Object() {"Top", "Center", "Bottom", "General", "Justify", "Distributed"})
        Me.cbSheetTitleVertical.Location = New System.Drawing.Point(126, 124)
        Me.cbSheetTitleVertical.Name = "cbSheetTitleVertical"
        Me.cbSheetTitleVertical.Size = New System.Drawing.Size(121, 21)
        Me.cbSheetTitleVertical.TabIndex = 11
        '
        'btnSheetTitleForeColor
        '
        Me.btnSheetTitleForeColor.Location = New System.Drawing.Point(74, 91)
        Me.btnSheetTitleForeColor.Name = "btnSheetTitleForeColor"
        Me.btnSheetTitleForeColor.Size = New System.Drawing.Size(28, 23)
        Me.btnSheetTitleForeColor.TabIndex = 10
        Me.btnSheetTitleForeColor.Text = "..."
        Me.btnSheetTitleForeColor.UseVisualStyleBackColor = True
        '
        'btnSheetTitleBackColor
        '
        Me.btnSheetTitleBackColor.Location = New System.Drawing.Point(74, 64)
        Me.btnSheetTitleBackColor.Name = "btnSheetTitleBackColor"
        Me.btnSheetTitleBackColor.Size = New System.Drawing.Size(28, 23)
        Me.btnSheetTitleBackColor.TabIndex = 9
        Me.btnSheetTitleBackColor.Text = "..."
        Me.btnSheetTitleBackColor.UseVisualStyleBackColor = True
        '
        'label9
        '
        Me.label9.AutoSize = True
        Me.label9.Location = New System.Drawing.Point(13, 96)
        Me.label9.Name = "label9"
        Me.label9.Size = New System.Drawing.Size(55, 13)
        Me.label9.TabIndex = 8
        Me.label9.Text = "前景色:"
        '
        'label10
        '
        Me.label10.AutoSize = True
        Me.label10.Location = New System.Drawing.Point(13, 70)
        Me.label10.Name = "label10"
        Me.label10.Size = New System.Drawing.Size(59, 13)
        Me.label10.TabIndex = 7
        Me.label10.Text = "背景色:"
        '
        'label11
        '
        Me.label11.AutoSize = True
        Me.label11.Location = New System.Drawing.Point(13, 127)
        Me.label11.Name = "label11"
        Me.label11.Size = New System.Drawing.Size(94, 13)
        Me.label11.TabIndex = 6
        Me.label11.Text = "竖直对齐:"
        '
        'label12
        '
        Me.label12.AutoSize = True
        Me.label12.Location = New System.Drawing.Point(13, 154)
        Me.label12.Name = "label12"
        Me.label12.Size = New System.Drawing.Size(106, 13)
        Me.label12.TabIndex = 5
        Me.label12.Text = "水平对齐:"
        '
        'nrSheetTitleHeight
        '
        Me.nrSheetTitleHeight.Location = New System.Drawing.Point(60, 38)
        Me.nrSheetTitleHeight.Name = "nrSheetTitleHeight"
        Me.nrSheetTitleHeight.Size = New System.Drawing.Size(46, 20)
        Me.nrSheetTitleHeight.TabIndex = 4
        '
        'label13
        '
        Me.label13.AutoSize = True
        Me.label13.Location = New System.Drawing.Point(13, 40)
        Me.label13.Name = "label13"
        Me.label13.Size = New System.Drawing.Size(41, 13)
        Me.label13.TabIndex = 3
        Me.label13.Text = "高:"
        '
        'txtSheetTitle
        '
        Me.txtSheetTitle.Location = New System.Drawing.Point(50, 186)
        Me.txtSheetTitle.Name = "txtSheetTitle"
        Me.txtSheetTitle.Size = New System.Drawing.Size(316, 20)
        Me.txtSheetTitle.TabIndex = 2
        '
        'label14
        '
        Me.label14.AutoSize = True
        Me.label14.Location = New System.Drawing.Point(13, 186)
        Me.label14.Name = "label14"
        Me.label14.Size = New System.Drawing.Size(31, 13)
        Me.label14.TabIndex = 1
        Me.label14.Text = "文本:"
        '
        'ckSheetTitle
        '
        Me.ckSheetTitle.AutoSize = True
        Me.ckSheetTitle.Location = New System.Drawing.Point(16, 20)
        Me.ckSheetTitle.Name = "ckSheetTitle"
        Me.ckSheetTitle.Size = New System.Drawing.Size(56, 17)
        Me.ckSheetTitle.TabIndex = 0
        Me.ckSheetTitle.Text = "可见的"
        Me.ckSheetTitle.UseVisualStyleBackColor = True
        '
        'titleSubTitle
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(867, 563)
        Me.Controls.Add(Me.groupBox2)
        Me.Controls.Add(Me.groupBox1)
        Me.Controls.Add(Me.panel1)
        Me.Controls.Add(Me.FpSpread1)
        Me.Margin = New System.Windows.Forms.Padding(2)
        Me.Name = "titleSubTitle"
        Me.Text = "标题和子标题"
        CType(Me.FpSpread1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SheetView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.panel1.ResumeLayout(False)
        Me.groupBox1.ResumeLayout(False)
        Me.groupBox1.PerformLayout()
        CType(Me.nrTitleHeight, System.ComponentModel.ISupportInitialize).EndInit()
        Me.groupBox2.ResumeLayout(False)
        Me.groupBox2.PerformLayout()
        CType(Me.nrSheetTitleHeight, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents FpSpread1 As FarPoint.Win.Spread.FpSpread
    Friend WithEvents SheetView1 As FarPoint.Win.Spread.SheetView
    Private WithEvents panel1 As System.Windows.Forms.Panel
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Private WithEvents groupBox1 As System.Windows.Forms.GroupBox
    Private WithEvents label3 As System.Windows.Forms.Label
    Private WithEvents ckSpreadVisible As System.Windows.Forms.CheckBox
    Private WithEvents btnForeColor As System.Windows.Forms.Button
    Private WithEvents btnBackColor As System.Windows.Forms.Button
    Private WithEvents label8 As System.Windows.Forms.Label
    Private WithEvents label7 As System.Windows.Forms.Label
    Private WithEvents label6 As System.Windows.Forms.Label
    Private WithEvents label5 As System.Windows.Forms.Label
    Private WithEvents nrTitleHeight As System.Windows.Forms.NumericUpDown
    Private WithEvents label4 As System.Windows.Forms.Label
    Private WithEvents txtSpreadTitle As System.Windows.Forms.TextBox
    Private WithEvents cboHorizontal As System.Windows.Forms.ComboBox
    Private WithEvents cboVertical As System.Windows.Forms.ComboBox
    Private WithEvents groupBox2 As System.Windows.Forms.GroupBox
    Private WithEvents cbSheetTitleHorizontal As System.Windows.Forms.ComboBox
    Private WithEvents cbSheetTitleVertical As System.Windows.Forms.ComboBox
    Private WithEvents btnSheetTitleForeColor As System.Windows.Forms.Button
    Private WithEvents btnSheetTitleBackColor As System.Windows.Forms.Button
    Private WithEvents label9 As System.Windows.Forms.Label
    Private WithEvents label10 As System.Windows.Forms.Label
    Private WithEvents label11 As System.Windows.Forms.Label
    Private WithEvents label12 As System.Windows.Forms.Label
    Private WithEvents nrSheetTitleHeight As System.Windows.Forms.NumericUpDown
    Private WithEvents label13 As System.Windows.Forms.Label
    Private WithEvents txtSheetTitle As System.Windows.Forms.TextBox
    Private WithEvents label14 As System.Windows.Forms.Label
    Private WithEvents ckSheetTitle As System.Windows.Forms.CheckBox
    Private WithEvents colorDialog1 As System.Windows.Forms.ColorDialog

End Class
End Namespace
