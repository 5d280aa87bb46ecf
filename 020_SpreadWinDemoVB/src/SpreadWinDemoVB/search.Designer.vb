Option Strict Off
Option Explicit On

Namespace SpreadWinDemoVB
Partial Class search
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerNonUserCode()> _
	Public Sub New()
		MyBase.New()
		'This call is required by the Windows Form Designer.
		InitializeComponent()
	End Sub
	'Form overrides dispose to clean up the component list.
	<System.Diagnostics.DebuggerNonUserCode()> _
	Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
		If Disposing Then
			If Not components Is Nothing Then
				components.Dispose()
			End If
		End If
		MyBase.Dispose(Disposing)
	End Sub
	'Required by the Windows Form Designer
	Private components As System.ComponentModel.IContainer
	Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
	Friend WithEvents Label3 As System.Windows.Forms.Label
	Friend WithEvents FpSpread1 As FarPoint.Win.Spread.FpSpread
	Friend WithEvents SheetView1 As FarPoint.Win.Spread.SheetView
	Friend WithEvents btnSearch As System.Windows.Forms.Button
	Friend WithEvents rbStandard As System.Windows.Forms.RadioButton
	Friend WithEvents rbAdvamced As System.Windows.Forms.RadioButton
	Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
	Friend WithEvents btnProgSearch As System.Windows.Forms.Button
	Friend WithEvents Label4 As System.Windows.Forms.Label
	Friend WithEvents txtSearch As System.Windows.Forms.TextBox
	Private WithEvents Panel1 As System.Windows.Forms.Panel
	Private WithEvents lbDesc As System.Windows.Forms.Label
	Private WithEvents Label5 As System.Windows.Forms.Label
	Friend WithEvents lbResults As System.Windows.Forms.ListBox
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> _
	Private Sub InitializeComponent()
		Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(search))
		Me.GroupBox1 = New System.Windows.Forms.GroupBox
		Me.rbStandard = New System.Windows.Forms.RadioButton
		Me.rbAdvamced = New System.Windows.Forms.RadioButton
		Me.btnSearch = New System.Windows.Forms.Button
		Me.Label3 = New System.Windows.Forms.Label
		Me.FpSpread1 = New FarPoint.Win.Spread.FpSpread
		Me.SheetView1 = New FarPoint.Win.Spread.SheetView
		Me.GroupBox2 = New System.Windows.Forms.GroupBox
		Me.lbResults = New System.Windows.Forms.ListBox
		Me.Label4 = New System.Windows.Forms.Label
		Me.txtSearch = New System.Windows.Forms.TextBox
		Me.btnProgSearch = New System.Windows.Forms.Button
		Me.Panel1 = New System.Windows.Forms.Panel
		Me.lbDesc = New System.Windows.Forms.Label
		Me.Label5 = New System.Windows.Forms.Label
		Me.GroupBox1.SuspendLayout()
		CType(Me.FpSpread1, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.SheetView1, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.GroupBox2.SuspendLayout()
		Me.Panel1.SuspendLayout()
		Me.SuspendLayout()
		'
		'GroupBox1
		'
		Me.GroupBox1.Controls.Add(Me.rbStandard)
		Me.GroupBox1.Controls.Add(Me.rbAdvamced)
		Me.GroupBox1.Controls.Add(Me.btnSearch)
		Me.GroupBox1.Location = New System.Drawing.Point(562, 153)
		Me.GroupBox1.Name = "GroupBox1"
		Me.GroupBox1.Size = New System.Drawing.Size(182, 139)
		Me.GroupBox1.TabIndex = 15
		Me.GroupBox1.TabStop = False
		Me.GroupBox1.Text = "查找对话框"
		'
		'rbStandard
		'
		Me.rbStandard.Checked = True
		Me.rbStandard.Location = New System.Drawing.Point(19, 28)
		Me.rbStandard.Name = "rbStandard"
		Me.rbStandard.Size = New System.Drawing.Size(144, 18)
		Me.rbStandard.TabIndex = 9
		Me.rbStandard.TabStop = True
		Me.rbStandard.Text = "标准查找"
		'
		'rbAdvamced
		'
		Me.rbAdvamced.Location = New System.Drawing.Point(19, 55)
		Me.rbAdvamced.Name = "rbAdvamced"
		Me.rbAdvamced.Size = New System.Drawing.Size(144, 19)
		Me.rbAdvamced.TabIndex = 8
		Me.rbAdvamced.Text = "高级搜索"
		'
		'btnSearch
		'
		Me.btnSearch.Location = New System.Drawing.Point(29, 92)
		Me.btnSearch.Name = "btnSearch"
		Me.btnSearch.Size = New System.Drawing.Size(115, 28)
		Me.btnSearch.TabIndex = 16
		Me.btnSearch.Text = "调用搜索"
		'
		'Label3
		'
		Me.Label3.Font = New System.Drawing.Font("宋体", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label3.Location = New System.Drawing.Point(5, 126)
		Me.Label3.Name = "Label3"
		Me.Label3.Size = New System.Drawing.Size(729, 18)
		Me.Label3.TabIndex = 14
		Me.Label3.Text = "选择一个查找方法然后按查找按钮来进行查找."
		'
		'FpSpread1
		'
		Me.FpSpread1.About = "4.0.2000.2005"
		Me.FpSpread1.AccessibleDescription = ""
		Me.FpSpread1.Location = New System.Drawing.Point(5, 153)
		Me.FpSpread1.Name = "FpSpread1"
		Me.FpSpread1.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.SheetView1})
		Me.FpSpread1.Size = New System.Drawing.Size(547, 370)
		Me.FpSpread1.TabIndex = 13
		'
		'SheetView1
		'
		Me.SheetView1.Reset()
		Me.SheetView1.SheetName = "Sheet1"
		'
		'GroupBox2
		'
		Me.GroupBox2.Controls.Add(Me.lbResults)
		Me.GroupBox2.Controls.Add(Me.Label4)
		Me.GroupBox2.Controls.Add(Me.txtSearch)
		Me.GroupBox2.Controls.Add(Me.btnProgSearch)
		Me.GroupBox2.Location = New System.Drawing.Point(562, 301)
		Me.GroupBox2.Name = "GroupBox2"
		Me.GroupBox2.Size = New System.Drawing.Size(182, 231)
		Me.GroupBox2.TabIndex = 16
		Me.GroupBox2.TabStop = False
		Me.GroupBox2.Text = "编程查找"
		'
		'lbResults
		'
		Me.lbResults.ItemHeight = 16
		Me.lbResults.Location = New System.Drawing.Point(10, 129)
		Me.lbResults.Name = "lbResults"
		Me.lbResults.ScrollAlwaysVisible = True
		Me.lbResults.Size = New System.Drawing.Size(163, 68)
		Me.lbResults.TabIndex = 19
		'
		'Label4
		'
		Me.Label4.Location = New System.Drawing.Point(10, 28)
		Me.Label4.Name = "Label4"
		Me.Label4.Size = New System.Drawing.Size(163, 37)
		Me.Label4.TabIndex = 18
		Me.Label4.Text = "在下面输入查找的条件:"
		'
		'txtSearch
		'
		Me.txtSearch.Location = New System.Drawing.Point(10, 65)
		Me.txtSearch.Name = "txtSearch"
		Me.txtSearch.Size = New System.Drawing.Size(163, 22)
		Me.txtSearch.TabIndex = 17
		Me.txtSearch.Text = "sales"
		'
		'btnProgSearch
		'
		Me.btnProgSearch.Location = New System.Drawing.Point(29, 92)
		Me.btnProgSearch.Name = "btnProgSearch"
		Me.btnProgSearch.Size = New System.Drawing.Size(115, 28)
		Me.btnProgSearch.TabIndex = 16
		Me.btnProgSearch.Text = "搜索"
		'
		'Panel1
		'
		Me.Panel1.BackColor = System.Drawing.Color.Lavender
		Me.Panel1.Controls.Add(Me.lbDesc)
		Me.Panel1.Controls.Add(Me.Label5)
		Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
		Me.Panel1.Location = New System.Drawing.Point(0, 0)
		Me.Panel1.Name = "Panel1"
		Me.Panel1.Size = New System.Drawing.Size(640, 115)
		Me.Panel1.TabIndex = 24
		'
		'lbDesc
		'
		Me.lbDesc.Dock = System.Windows.Forms.DockStyle.Top
		Me.lbDesc.Font = New System.Drawing.Font("宋体", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lbDesc.Location = New System.Drawing.Point(0, 29)
		Me.lbDesc.Name = "lbDesc"
		Me.lbDesc.Padding = New System.Windows.Forms.Padding(0, 5, 0, 0)
		Me.lbDesc.Size = New System.Drawing.Size(640, 88)
		Me.lbDesc.TabIndex = 6
		Me.lbDesc.Text = resources.GetString("lbDesc.Text")
		'
		'Label5
		'
		Me.Label5.AutoSize = True
		Me.Label5.Dock = System.Windows.Forms.DockStyle.Top
		Me.Label5.Font = New System.Drawing.Font("宋体", 14.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label5.Location = New System.Drawing.Point(0, 0)
		Me.Label5.Name = "Label5"
		Me.Label5.Size = New System.Drawing.Size(89, 29)
		Me.Label5.TabIndex = 2
		Me.Label5.Text = "查找"
		'
		'search
		'
		Me.AutoScaleBaseSize = New System.Drawing.Size(6, 15)
		Me.BackColor = System.Drawing.Color.White
		Me.ClientSize = New System.Drawing.Size(640, 558)
		Me.Controls.Add(Me.Panel1)
		Me.Controls.Add(Me.Label3)
		Me.Controls.Add(Me.FpSpread1)
		Me.Controls.Add(Me.GroupBox1)
		Me.Controls.Add(Me.GroupBox2)
		Me.Name = "search"
		Me.Text = "search"
		Me.GroupBox1.ResumeLayout(False)
		CType(Me.FpSpread1, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.SheetView1, System.ComponentModel.ISupportInitialize).EndInit()
		Me.GroupBox2.ResumeLayout(False)
		Me.GroupBox2.PerformLayout()
		Me.Panel1.ResumeLayout(False)
		Me.Panel1.PerformLayout()
		Me.ResumeLayout(False)

	End Sub
#End Region 
End Class
End Namespace
