Namespace SpreadWinDemoVB
Partial Class columnGroupFooter
	''' <summary>
	''' Required designer variable.
	''' </summary>
	Private components As System.ComponentModel.IContainer = Nothing

	''' <summary>
	''' Clean up any resources being used.
	''' </summary>
	''' <param name="disposing">true if managed resources should be disposed; otherwise, false.</param>
	Protected Overrides Sub Dispose(disposing As Boolean)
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
		Dim resources As New System.ComponentModel.ComponentResourceManager(GetType(columnGroupFooter))
		Me.FpSpread1 = New FarPoint.Win.Spread.FpSpread()
		Me.SheetView1 = New FarPoint.Win.Spread.SheetView()
		Me.panel1 = New System.Windows.Forms.Panel()
		Me.Label1 = New System.Windows.Forms.Label()
		Me.Label2 = New System.Windows.Forms.Label()
		DirectCast(Me.FpSpread1, System.ComponentModel.ISupportInitialize).BeginInit()
		DirectCast(Me.SheetView1, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.panel1.SuspendLayout()
		Me.SuspendLayout()
		' 
		' FpSpread1
		' 
		Me.FpSpread1.AccessibleDescription = ""
		Me.FpSpread1.Location = New System.Drawing.Point(11, 142)
		Me.FpSpread1.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
		Me.FpSpread1.Name = "FpSpread1"
		Me.FpSpread1.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() { Me.SheetView1 })
		Me.FpSpread1.Size = New System.Drawing.Size(694, 446)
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
		Me.panel1.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
		Me.panel1.Name = "panel1"
		Me.panel1.Size = New System.Drawing.Size(727, 128)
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
		Me.Label1.Text = "列分组脚"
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
		' columnGroupFooter
		' 
		Me.AutoScaleDimensions = New System.Drawing.SizeF(6F, 13F)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.BackColor = System.Drawing.Color.White
		Me.ClientSize = New System.Drawing.Size(727, 599)
		Me.Controls.Add(Me.panel1)
		Me.Controls.Add(Me.FpSpread1)
		Me.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
		Me.Name = "columnGroupFooter"
		Me.Text = "Column Group Footer"
		AddHandler Me.Load, New System.EventHandler(AddressOf Me.columnGroupFooter_Load)
		DirectCast(Me.FpSpread1, System.ComponentModel.ISupportInitialize).EndInit()
		DirectCast(Me.SheetView1, System.ComponentModel.ISupportInitialize).EndInit()
		Me.panel1.ResumeLayout(False)
		Me.ResumeLayout(False)
	End Sub

#End Region

	Friend FpSpread1 As FarPoint.Win.Spread.FpSpread
    Friend SheetView1 As FarPoint.Win.Spread.SheetView
    Private panel1 As System.Windows.Forms.Panel
    Friend Label2 As System.Windows.Forms.Label
    Friend Label1 As System.Windows.Forms.Label
End Class
End Namespace
