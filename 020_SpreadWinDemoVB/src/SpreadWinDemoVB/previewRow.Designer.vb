Namespace SpreadWinDemoVB
Partial Class previewRow
    Inherits Form
    ''' <summary>
    ''' Required designer variable.
    ''' </summary>
    Private components As System.ComponentModel.IContainer = Nothing

    ''' <summary>
    ''' Clean up any resources being used.
    ''' </summary>
    ''' <param name="disposing">true if managed resources should be disposed; otherwise, false.</param>
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso (Not components Is Nothing) Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

#Region "Windows Form Designer generated code"

    ''' <summary>
    ''' Required method for Designer support - do not modify
    ''' the contents of this method with the code editor.
    ''' </summary>
	Private Sub InitializeComponent()
		Dim resources As New System.ComponentModel.ComponentResourceManager(GetType(previewRow))
		Me.FpSpread1 = New FarPoint.Win.Spread.FpSpread()
		Me.SheetView1 = New FarPoint.Win.Spread.SheetView()
		Me.panel1 = New System.Windows.Forms.Panel()
		Me.Label1 = New System.Windows.Forms.Label()
		Me.Label2 = New System.Windows.Forms.Label()
		Me.groupBox1 = New System.Windows.Forms.GroupBox()
		Me.cboAlignment = New System.Windows.Forms.ComboBox()
		Me.label6 = New System.Windows.Forms.Label()
		Me.btnForeColor = New System.Windows.Forms.Button()
		Me.label5 = New System.Windows.Forms.Label()
		Me.btnBackColor = New System.Windows.Forms.Button()
		Me.label4 = New System.Windows.Forms.Label()
		Me.numericUpDownColumnIndex = New System.Windows.Forms.NumericUpDown()
		Me.label3 = New System.Windows.Forms.Label()
		Me.colorDialog1 = New System.Windows.Forms.ColorDialog()
		Me.ckVisible = New System.Windows.Forms.CheckBox()
		DirectCast(Me.FpSpread1, System.ComponentModel.ISupportInitialize).BeginInit()
		DirectCast(Me.SheetView1, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.panel1.SuspendLayout()
		Me.groupBox1.SuspendLayout()
		DirectCast(Me.numericUpDownColumnIndex, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.SuspendLayout()
		' 
		' FpSpread1
		' 
		Me.FpSpread1.AccessibleDescription = ""
		Me.FpSpread1.Location = New System.Drawing.Point(11, 147)
		Me.FpSpread1.Margin = New System.Windows.Forms.Padding(2)
		Me.FpSpread1.Name = "FpSpread1"
		Me.FpSpread1.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.SheetView1})
		Me.FpSpread1.Size = New System.Drawing.Size(799, 254)
		Me.FpSpread1.TabIndex = 27
		' 
		' SheetView1
		' 
		Me.SheetView1.Reset()
		Me.SheetView1.SheetName = "Sheet1"
		' 
		' panel1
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
		' Label1
		' 
		Me.Label1.Font = New System.Drawing.Font("宋体", 13.8F, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CByte(0))
		Me.Label1.Location = New System.Drawing.Point(42, 7)
		Me.Label1.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
		Me.Label1.Name = "Label1"
		Me.Label1.Size = New System.Drawing.Size(216, 23)
		Me.Label1.TabIndex = 25
		Me.Label1.Text = "预览行"
		' 
		' Label2
		' 
		Me.Label2.Font = New System.Drawing.Font("宋体", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CByte(0))
		Me.Label2.Location = New System.Drawing.Point(44, 46)
		Me.Label2.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
		Me.Label2.Name = "Label2"
		Me.Label2.Size = New System.Drawing.Size(568, 71)
		Me.Label2.TabIndex = 24
		Me.Label2.Text = resources.GetString("Label2.Text")
		' 
		' groupBox1
		' 
		Me.groupBox1.Controls.Add(Me.ckVisible)
		Me.groupBox1.Controls.Add(Me.cboAlignment)
		Me.groupBox1.Controls.Add(Me.label6)
		Me.groupBox1.Controls.Add(Me.btnForeColor)
		Me.groupBox1.Controls.Add(Me.label5)
		Me.groupBox1.Controls.Add(Me.btnBackColor)
		Me.groupBox1.Controls.Add(Me.label4)
		Me.groupBox1.Controls.Add(Me.numericUpDownColumnIndex)
		Me.groupBox1.Controls.Add(Me.label3)
		Me.groupBox1.Location = New System.Drawing.Point(12, 406)
		Me.groupBox1.Name = "groupBox1"
		Me.groupBox1.Size = New System.Drawing.Size(235, 160)
		Me.groupBox1.TabIndex = 29
		Me.groupBox1.TabStop = False
		Me.groupBox1.Text = "预览设置"
		' 
		' cboAlignment
		' 
		Me.cboAlignment.FormattingEnabled = True
		Me.cboAlignment.Items.AddRange(New Object() {"Left", "Center", "Right", "Justify", "Distributed"})
		Me.cboAlignment.Location = New System.Drawing.Point(113, 132)
		Me.cboAlignment.Name = "cboAlignment"
		Me.cboAlignment.Size = New System.Drawing.Size(118, 21)
		Me.cboAlignment.TabIndex = 7
		AddHandler Me.cboAlignment.SelectedIndexChanged, New System.EventHandler(AddressOf Me.cboAlignment_SelectedIndexChanged)
		' 
		' label6
		' 
		Me.label6.AutoSize = True
		Me.label6.Location = New System.Drawing.Point(7, 135)
		Me.label6.Name = "label6"
		Me.label6.Size = New System.Drawing.Size(100, 13)
		Me.label6.TabIndex = 6
		Me.label6.Text = "水平对齐:"
		' 
		' btnForeColor
		' 
		Me.btnForeColor.Location = New System.Drawing.Point(75, 98)
		Me.btnForeColor.Name = "btnForeColor"
		Me.btnForeColor.Size = New System.Drawing.Size(28, 23)
		Me.btnForeColor.TabIndex = 5
		Me.btnForeColor.Text = "..."
		Me.btnForeColor.UseVisualStyleBackColor = True
		AddHandler Me.btnForeColor.Click, New System.EventHandler(AddressOf Me.btnForeColor_Click)
		' 
		' label5
		' 
		Me.label5.AutoSize = True
		Me.label5.Location = New System.Drawing.Point(7, 103)
		Me.label5.Name = "label5"
		Me.label5.Size = New System.Drawing.Size(55, 13)
		Me.label5.TabIndex = 4
		Me.label5.Text = "前景色:"
		' 
		' btnBackColor
		' 
		Me.btnBackColor.Location = New System.Drawing.Point(75, 68)
		Me.btnBackColor.Name = "btnBackColor"
		Me.btnBackColor.Size = New System.Drawing.Size(28, 23)
		Me.btnBackColor.TabIndex = 3
		Me.btnBackColor.Text = "..."
		Me.btnBackColor.UseVisualStyleBackColor = True
		AddHandler Me.btnBackColor.Click, New System.EventHandler(AddressOf Me.btnBackColor_Click)
		' 
		' label4
		' 
		Me.label4.AutoSize = True
		Me.label4.Location = New System.Drawing.Point(7, 73)
		Me.label4.Name = "label4"
		Me.label4.Size = New System.Drawing.Size(62, 13)
		Me.label4.TabIndex = 2
		Me.label4.Text = "背景色: "
		' 
		' numericUpDownColumnIndex
		' 
		Me.numericUpDownColumnIndex.Location = New System.Drawing.Point(87, 38)
		Me.numericUpDownColumnIndex.Name = "numericUpDownColumnIndex"
		Me.numericUpDownColumnIndex.Size = New System.Drawing.Size(54, 20)
		Me.numericUpDownColumnIndex.TabIndex = 1
		AddHandler Me.numericUpDownColumnIndex.ValueChanged, New System.EventHandler(AddressOf Me.numericUpDownColumnIndex_ValueChanged)
		' 
		' label3
		' 
		Me.label3.AutoSize = True
		Me.label3.Location = New System.Drawing.Point(7, 40)
		Me.label3.Name = "label3"
		Me.label3.Size = New System.Drawing.Size(74, 13)
		Me.label3.TabIndex = 0
		Me.label3.Text = "列索引:"
		' 
		' ckVisible
		' 
		Me.ckVisible.AutoSize = True
		Me.ckVisible.Location = New System.Drawing.Point(10, 20)
		Me.ckVisible.Name = "ckVisible"
		Me.ckVisible.Size = New System.Drawing.Size(56, 17)
		Me.ckVisible.TabIndex = 8
		Me.ckVisible.Text = "可见的"
		Me.ckVisible.UseVisualStyleBackColor = True
		AddHandler Me.ckVisible.CheckedChanged, New System.EventHandler(AddressOf Me.ckVisible_CheckedChanged)
		' 
		' previewRow
		' 
		Me.AutoScaleDimensions = New System.Drawing.SizeF(6F, 13F)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.BackColor = System.Drawing.Color.White
		Me.ClientSize = New System.Drawing.Size(830, 578)
		Me.Controls.Add(Me.groupBox1)
		Me.Controls.Add(Me.panel1)
		Me.Controls.Add(Me.FpSpread1)
		Me.Margin = New System.Windows.Forms.Padding(2)
		Me.Name = "previewRow"
		Me.Text = "预览行"
		AddHandler Me.Load, New System.EventHandler(AddressOf Me.previewRow_Load)
		DirectCast(Me.FpSpread1, System.ComponentModel.ISupportInitialize).EndInit()
		DirectCast(Me.SheetView1, System.ComponentModel.ISupportInitialize).EndInit()
		Me.panel1.ResumeLayout(False)
		Me.groupBox1.ResumeLayout(False)
		Me.groupBox1.PerformLayout()
		DirectCast(Me.numericUpDownColumnIndex, System.ComponentModel.ISupportInitialize).EndInit()
		Me.ResumeLayout(False)
	End Sub

#End Region

    Friend FpSpread1 As FarPoint.Win.Spread.FpSpread
    Friend SheetView1 As FarPoint.Win.Spread.SheetView
    Private panel1 As System.Windows.Forms.Panel
    Friend Label2 As System.Windows.Forms.Label
    Friend Label1 As System.Windows.Forms.Label
    Private groupBox1 As System.Windows.Forms.GroupBox
    Private cboAlignment As System.Windows.Forms.ComboBox
    Private label6 As System.Windows.Forms.Label
    Private btnForeColor As System.Windows.Forms.Button
    Private label5 As System.Windows.Forms.Label
    Private btnBackColor As System.Windows.Forms.Button
    Private label4 As System.Windows.Forms.Label
    Private numericUpDownColumnIndex As System.Windows.Forms.NumericUpDown
    Private label3 As System.Windows.Forms.Label
    Private colorDialog1 As System.Windows.Forms.ColorDialog
    Private ckVisible As System.Windows.Forms.CheckBox
End Class
End Namespace
