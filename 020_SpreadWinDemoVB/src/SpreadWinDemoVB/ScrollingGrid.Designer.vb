Namespace SpreadWinDemoVB
Partial Class scrollingGrid
    Inherits System.Windows.Forms.Form

    Private components As System.ComponentModel.IContainer = Nothing

	Friend FpSpread1 As FarPoint.Win.Spread.FpSpread
	Friend SheetView1 As FarPoint.Win.Spread.SheetView
	Private panel1 As System.Windows.Forms.Panel
	Friend Label2 As System.Windows.Forms.Label
	Friend Label1 As System.Windows.Forms.Label
    Private groupBox1 As System.Windows.Forms.GroupBox
    Private radioButtonNever As System.Windows.Forms.RadioButton
    Private radioButtonLast As System.Windows.Forms.RadioButton
    Private radioButtonFirst As System.Windows.Forms.RadioButton

	Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
		If disposing AndAlso Not components Is Nothing Then
			components.Dispose()
		End If
		MyBase.Dispose(disposing)
	End Sub
	
	
	Private Sub InitializeComponent()
		Me.FpSpread1 = New FarPoint.Win.Spread.FpSpread
		Me.SheetView1 = New FarPoint.Win.Spread.SheetView
		Me.panel1 = New System.Windows.Forms.Panel
		Me.Label1 = New System.Windows.Forms.Label
		Me.Label2 = New System.Windows.Forms.Label
		Me.groupBox1 = New System.Windows.Forms.GroupBox
		Me.radioButtonFirst = New System.Windows.Forms.RadioButton
		Me.radioButtonLast = New System.Windows.Forms.RadioButton
		Me.radioButtonNever = New System.Windows.Forms.RadioButton
		CType(Me.FpSpread1, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.SheetView1, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.panel1.SuspendLayout()
		Me.groupBox1.SuspendLayout()
		Me.SuspendLayout()
		'
		'FpSpread1
		'
		Me.FpSpread1.AccessibleDescription = ""
		Me.FpSpread1.Location = New System.Drawing.Point(11, 147)
		Me.FpSpread1.Margin = New System.Windows.Forms.Padding(2)
		Me.FpSpread1.Name = "FpSpread1"
		Me.FpSpread1.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.SheetView1})
		Me.FpSpread1.Size = New System.Drawing.Size(799, 254)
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
		Me.panel1.Size = New System.Drawing.Size(830, 128)
		Me.panel1.TabIndex = 28
		'
		'Label1
		'
		Me.Label1.Font = New System.Drawing.Font("宋体", 13.8!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label1.Location = New System.Drawing.Point(42, 7)
		Me.Label1.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
		Me.Label1.Name = "Label1"
		Me.Label1.Size = New System.Drawing.Size(226, 23)
		Me.Label1.TabIndex = 25
		Me.Label1.Text = "滚动内容"
		'
		'Label2
		'
		Me.Label2.Font = New System.Drawing.Font("宋体", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label2.Location = New System.Drawing.Point(44, 46)
		Me.Label2.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
		Me.Label2.Name = "Label2"
		Me.Label2.Size = New System.Drawing.Size(568, 71)
		Me.Label2.TabIndex = 24
		Me.Label2.Text = "您能够指定滚动条文字提示的现实方式。指定列的索引以及垂直滚动条索引数字的位置。"
		'
		'groupBox1
		'
		Me.groupBox1.Controls.Add(Me.radioButtonNever)
		Me.groupBox1.Controls.Add(Me.radioButtonLast)
		Me.groupBox1.Controls.Add(Me.radioButtonFirst)
		Me.groupBox1.Location = New System.Drawing.Point(13, 419)
		Me.groupBox1.Name = "groupBox1"
		Me.groupBox1.Size = New System.Drawing.Size(176, 49)
		Me.groupBox1.TabIndex = 29
		Me.groupBox1.TabStop = False
		Me.groupBox1.Text = "行号策略"
		'
		'radioButtonFirst
		'
		Me.radioButtonFirst.AutoSize = True
		Me.radioButtonFirst.Location = New System.Drawing.Point(7, 20)
		Me.radioButtonFirst.Name = "radioButtonFirst"
		Me.radioButtonFirst.Size = New System.Drawing.Size(44, 17)
		Me.radioButtonFirst.TabIndex = 0
		Me.radioButtonFirst.TabStop = True
		Me.radioButtonFirst.Text = "第一"
		Me.radioButtonFirst.UseVisualStyleBackColor = True
		AddHandler Me.radioButtonFirst.CheckedChanged, AddressOf Me.radioButtonFirst_CheckedChanged
		'
		'radioButtonLast
		'
		Me.radioButtonLast.AutoSize = True
		Me.radioButtonLast.Location = New System.Drawing.Point(57, 19)
		Me.radioButtonLast.Name = "radioButtonLast"
		Me.radioButtonLast.Size = New System.Drawing.Size(45, 17)
		Me.radioButtonLast.TabIndex = 1
		Me.radioButtonLast.TabStop = True
		Me.radioButtonLast.Text = "最后"
		Me.radioButtonLast.UseVisualStyleBackColor = True
		AddHandler Me.radioButtonLast.CheckedChanged, AddressOf Me.radioButtonLast_CheckedChanged
		'
		'radioButtonNever
		'
		Me.radioButtonNever.AutoSize = True
		Me.radioButtonNever.Location = New System.Drawing.Point(108, 20)
		Me.radioButtonNever.Name = "radioButtonNever"
		Me.radioButtonNever.Size = New System.Drawing.Size(54, 17)
		Me.radioButtonNever.TabIndex = 2
		Me.radioButtonNever.TabStop = True
		Me.radioButtonNever.Text = "从不"
		Me.radioButtonNever.UseVisualStyleBackColor = True
		AddHandler Me.radioButtonNever.CheckedChanged, AddressOf Me.radioButtonNever_CheckedChanged
		'
		'scrollingGrid
		'
		Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.BackColor = System.Drawing.Color.White
		Me.ClientSize = New System.Drawing.Size(830, 508)
		Me.Controls.Add(Me.groupBox1)
		Me.Controls.Add(Me.panel1)
		Me.Controls.Add(Me.FpSpread1)
		Me.Margin = New System.Windows.Forms.Padding(2)
		Me.Name = "scrollingGrid"
		Me.Text = "Scrolling Grid"
		AddHandler Me.Load, AddressOf Me.conditionalFormatting_Load
		CType(Me.FpSpread1, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.SheetView1, System.ComponentModel.ISupportInitialize).EndInit()
		Me.panel1.ResumeLayout(False)
		Me.groupBox1.ResumeLayout(False)
		Me.groupBox1.PerformLayout()
		Me.ResumeLayout(False)

	End Sub

End Class
End Namespace
