Namespace SpreadWinDemoVB
	Partial Class Merging
		Inherits System.Windows.Forms.Form

		Private WithEvents fpSpread1 As FarPoint.Win.Spread.FpSpread
		Private fpSpread1_Sheet1 As FarPoint.Win.Spread.SheetView
		Private groupBox1 As System.Windows.Forms.GroupBox
		Private WithEvents radioButton1 As System.Windows.Forms.RadioButton
		Private WithEvents radioButton2 As System.Windows.Forms.RadioButton
		Private WithEvents radioButton3 As System.Windows.Forms.RadioButton
		Private WithEvents Panel1 As System.Windows.Forms.Panel
		Private WithEvents lbDesc As System.Windows.Forms.Label
		Private WithEvents Label2 As System.Windows.Forms.Label
		Private components As System.ComponentModel.Container = Nothing

		Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
			If disposing Then
				If Not (components Is Nothing) Then
					components.Dispose()
				End If
			End If
			MyBase.Dispose(disposing)
		End Sub

		'
		'Note: The following procedure is required by the Windows Form Designer
		'It can be modified using the Windows Form Designer.  
		'Do not modify it using the code editor.
		'

		Private Sub InitializeComponent()
			Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Merging))
			Me.fpSpread1 = New FarPoint.Win.Spread.FpSpread()
			Me.fpSpread1_Sheet1 = New FarPoint.Win.Spread.SheetView()
			Me.groupBox1 = New System.Windows.Forms.GroupBox()
			Me.radioButton3 = New System.Windows.Forms.RadioButton()
			Me.radioButton2 = New System.Windows.Forms.RadioButton()
			Me.radioButton1 = New System.Windows.Forms.RadioButton()
			Me.Panel1 = New System.Windows.Forms.Panel()
			Me.lbDesc = New System.Windows.Forms.Label()
			Me.Label2 = New System.Windows.Forms.Label()
			CType(Me.fpSpread1, System.ComponentModel.ISupportInitialize).BeginInit()
			CType(Me.fpSpread1_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
			Me.groupBox1.SuspendLayout()
			Me.Panel1.SuspendLayout()
			Me.SuspendLayout()
			' 
			' fpSpread1
			' 
			Me.fpSpread1.About = "4.0.2000.2005"
			Me.fpSpread1.AccessibleDescription = ""
			Me.fpSpread1.Location = New System.Drawing.Point(14, 182)
			Me.fpSpread1.Name = "fpSpread1"
			Me.fpSpread1.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.fpSpread1_Sheet1})
			Me.fpSpread1.Size = New System.Drawing.Size(682, 296)
			Me.fpSpread1.TabIndex = 0
			' 
			' fpSpread1_Sheet1
			' 
			Me.fpSpread1_Sheet1.Reset()
			Me.fpSpread1_Sheet1.SheetName = "Sheet1"
			' 
			' groupBox1
			' 
			Me.groupBox1.Controls.Add(Me.radioButton3)
			Me.groupBox1.Controls.Add(Me.radioButton2)
			Me.groupBox1.Controls.Add(Me.radioButton1)
			Me.groupBox1.Location = New System.Drawing.Point(14, 123)
			Me.groupBox1.Name = "groupBox1"
			Me.groupBox1.Size = New System.Drawing.Size(413, 52)
			Me.groupBox1.TabIndex = 2
			Me.groupBox1.TabStop = False
			Me.groupBox1.Text = "合并选项"
			' 
			' radioButton3
			' 
			Me.radioButton3.Location = New System.Drawing.Point(307, 28)
			Me.radioButton3.Name = "radioButton3"
			Me.radioButton3.Size = New System.Drawing.Size(87, 18)
			Me.radioButton3.TabIndex = 2
			Me.radioButton3.Text = "列"
			' 
			' radioButton2
			' 
			Me.radioButton2.Location = New System.Drawing.Point(163, 28)
			Me.radioButton2.Name = "radioButton2"
			Me.radioButton2.Size = New System.Drawing.Size(106, 18)
			Me.radioButton2.TabIndex = 1
			Me.radioButton2.Text = "行"
			' 
			' radioButton1
			' 
			Me.radioButton1.Location = New System.Drawing.Point(19, 28)
			Me.radioButton1.Name = "radioButton1"
			Me.radioButton1.Size = New System.Drawing.Size(96, 18)
			Me.radioButton1.TabIndex = 0
			Me.radioButton1.Text = "空"
			' 
			' Panel1
			' 
			Me.Panel1.BackColor = System.Drawing.Color.Lavender
			Me.Panel1.Controls.Add(Me.lbDesc)
			Me.Panel1.Controls.Add(Me.Label2)
			Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
			Me.Panel1.Location = New System.Drawing.Point(0, 0)
			Me.Panel1.Name = "Panel1"
			Me.Panel1.Size = New System.Drawing.Size(592, 115)
			Me.Panel1.TabIndex = 24
			' 
			' lbDesc
			' 
			Me.lbDesc.Dock = System.Windows.Forms.DockStyle.Top
			Me.lbDesc.Font = New System.Drawing.Font("宋体", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CByte(0))
			Me.lbDesc.Location = New System.Drawing.Point(0, 29)
			Me.lbDesc.Name = "lbDesc"
			Me.lbDesc.Padding = New System.Windows.Forms.Padding(0, 5, 0, 0)
			Me.lbDesc.Size = New System.Drawing.Size(592, 88)
			Me.lbDesc.TabIndex = 6
			Me.lbDesc.Text = resources.GetString("lbDesc.Text")
			' 
			' Label2
			' 
			Me.Label2.AutoSize = True
			Me.Label2.Dock = System.Windows.Forms.DockStyle.Top
			Me.Label2.Font = New System.Drawing.Font("宋体", 14.25F, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CByte(0))
			Me.Label2.Location = New System.Drawing.Point(0, 0)
			Me.Label2.Name = "Label2"
			Me.Label2.Size = New System.Drawing.Size(102, 29)
			Me.Label2.TabIndex = 2
			Me.Label2.Text = "合并"
			' 
			' Merging
			' 
			Me.AutoScaleBaseSize = New System.Drawing.Size(6, 15)
			Me.BackColor = System.Drawing.Color.White
			Me.ClientSize = New System.Drawing.Size(592, 426)
			Me.Controls.Add(Me.Panel1)
			Me.Controls.Add(Me.groupBox1)
			Me.Controls.Add(Me.fpSpread1)
			Me.Name = "Merging"
			Me.Text = "合并"
			CType(Me.fpSpread1, System.ComponentModel.ISupportInitialize).EndInit()
			CType(Me.fpSpread1_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
			Me.groupBox1.ResumeLayout(False)
			Me.Panel1.ResumeLayout(False)
			Me.Panel1.PerformLayout()
			Me.ResumeLayout(False)

		End Sub

	End Class
End Namespace
