Partial Class SpreadChartDemo
	Inherits System.Windows.Forms.Form

	''' <summary>
	''' Required designer variable.
	''' </summary>
	Private components As System.ComponentModel.IContainer = Nothing

	''' <summary>
	''' Clean up any resources being used.
	''' </summary>
	''' <param name="disposing">true if managed resources should be disposed; otherwise, false.</param>
	Protected Overrides Sub Dispose(ByVal disposing As Boolean)
		If disposing AndAlso (components IsNot Nothing) Then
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
		Dim treeNode1 As New System.Windows.Forms.TreeNode("Column")
		Dim treeNode2 As New System.Windows.Forms.TreeNode("Line")
		Dim treeNode3 As New System.Windows.Forms.TreeNode("Pie")
		Dim treeNode4 As New System.Windows.Forms.TreeNode("Bar")
		Dim treeNode5 As New System.Windows.Forms.TreeNode("Area")
		Dim treeNode6 As New System.Windows.Forms.TreeNode("XY")
		Dim treeNode7 As New System.Windows.Forms.TreeNode("Bubble")
		Dim treeNode8 As New System.Windows.Forms.TreeNode("Stock")
		Dim treeNode9 As New System.Windows.Forms.TreeNode("XYZ")
		Dim treeNode10 As New System.Windows.Forms.TreeNode("Doughnut")
		Dim treeNode11 As New System.Windows.Forms.TreeNode("Radar")
		Dim treeNode12 As New System.Windows.Forms.TreeNode("Polar")
		Me.btnSpreadDesigner = New System.Windows.Forms.Button()
		Me.splitContainer1 = New System.Windows.Forms.SplitContainer()
		Me.treeView1 = New System.Windows.Forms.TreeView()
		Me.fpSpread1 = New FarPoint.Win.Spread.FpSpread()
		Me.fpSpread1_Sheet1 = New FarPoint.Win.Spread.SheetView()
		Me.panel1 = New System.Windows.Forms.Panel()
		Me.splitContainer1.Panel1.SuspendLayout()
		Me.splitContainer1.Panel2.SuspendLayout()
		Me.splitContainer1.SuspendLayout()
		DirectCast(Me.fpSpread1, System.ComponentModel.ISupportInitialize).BeginInit()
		DirectCast(Me.fpSpread1_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.panel1.SuspendLayout()
		Me.SuspendLayout()
		' 
		' btnSpreadDesigner
		' 
		Me.btnSpreadDesigner.Location = New System.Drawing.Point(11, 7)
		Me.btnSpreadDesigner.Name = "btnSpreadDesigner"
		Me.btnSpreadDesigner.Size = New System.Drawing.Size(104, 23)
		Me.btnSpreadDesigner.TabIndex = 0
		Me.btnSpreadDesigner.Text = "Spread 设计器"
		Me.btnSpreadDesigner.UseVisualStyleBackColor = True
		' 
		' splitContainer1
		' 
		Me.splitContainer1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me.splitContainer1.Dock = System.Windows.Forms.DockStyle.Fill
		Me.splitContainer1.Location = New System.Drawing.Point(0, 43)
		Me.splitContainer1.Name = "splitContainer1"
		' 
		' splitContainer1.Panel1
		' 
		Me.splitContainer1.Panel1.Controls.Add(Me.treeView1)
		' 
		' splitContainer1.Panel2
		' 
		Me.splitContainer1.Panel2.Controls.Add(Me.fpSpread1)
		Me.splitContainer1.Size = New System.Drawing.Size(761, 469)
		Me.splitContainer1.SplitterDistance = 112
		Me.splitContainer1.TabIndex = 1
		' 
		' treeView1
		' 
		Me.treeView1.Dock = System.Windows.Forms.DockStyle.Fill
		Me.treeView1.HideSelection = False
		Me.treeView1.Location = New System.Drawing.Point(0, 0)
		Me.treeView1.Name = "treeView1"
		treeNode1.Name = "Node0"
		treeNode1.Tag = "Column"
		treeNode1.Text = "柱状"
		treeNode2.Name = "Node1"
		treeNode2.Text = "折线"
		treeNode2.Tag = "Line"
		treeNode3.Name = "Node2"
		treeNode3.Text = "饼"
		treeNode3.Tag = "Pie"
		treeNode4.Name = "Node3"
		treeNode4.Text = "条"
		treeNode4.Tag = "Bar"
		treeNode5.Name = "Node4"
		treeNode5.Text = "区域"
		treeNode5.Tag = "Area"
		treeNode6.Name = "Node5"
		treeNode6.Text = "XY"
		treeNode6.Tag = "XY"
		treeNode7.Name = "Node6"
		treeNode7.Text = "气泡"
		treeNode7.Tag = "Bubble"
		treeNode8.Name = "Node7"
		treeNode8.Text = "股价"
		treeNode8.Tag = "Stock"
		treeNode9.Name = "Node8"
		treeNode9.Text = "XYZ"
		treeNode9.Tag = "XYZ"
		treeNode10.Name = "Node9"
		treeNode10.Text = "圆环"
		treeNode10.Tag = "Doughnut"
		treeNode11.Name = "Node10"
		treeNode11.Text = "雷达"
		treeNode11.Tag = "Radar"
		treeNode12.Name = "Node11"
		treeNode12.Text = "极坐标"
		treeNode12.Tag = "Polar"
		Me.treeView1.Nodes.AddRange(New System.Windows.Forms.TreeNode() {treeNode1, treeNode2, treeNode3, treeNode4, treeNode5, treeNode6, treeNode7, treeNode8, treeNode9, _
		treeNode10, treeNode11, treeNode12})
		Me.treeView1.Size = New System.Drawing.Size(108, 465)
		Me.treeView1.TabIndex = 0
		' 
		' fpSpread1
		' 
		Me.fpSpread1.AccessibleDescription = ""
		Me.fpSpread1.Dock = System.Windows.Forms.DockStyle.Fill
		Me.fpSpread1.Location = New System.Drawing.Point(0, 0)
		Me.fpSpread1.Name = "fpSpread1"
		Me.fpSpread1.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.fpSpread1_Sheet1})
		Me.fpSpread1.Size = New System.Drawing.Size(641, 465)
		Me.fpSpread1.TabIndex = 0
		' 
		' fpSpread1_Sheet1
		' 
		Me.fpSpread1_Sheet1.Reset()
		Me.fpSpread1_Sheet1.SheetName = "Sheet1"
		Me.fpSpread1_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
		' Formulas and custom names must be loaded with R1C1 reference style
		Me.fpSpread1_Sheet1.ColumnCount = 26
		Me.fpSpread1_Sheet1.RowCount = 50
		Me.fpSpread1_Sheet1.RowHeader.Columns.[Default].Resizable = False
		Me.fpSpread1_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
		' 
		' panel1
		' 
		Me.panel1.Controls.Add(Me.btnSpreadDesigner)
		Me.panel1.Dock = System.Windows.Forms.DockStyle.Top
		Me.panel1.Location = New System.Drawing.Point(0, 0)
		Me.panel1.Name = "panel1"
		Me.panel1.Size = New System.Drawing.Size(761, 43)
		Me.panel1.TabIndex = 0
		' 
		' SpreadChartDemo
		' 
		Me.AutoScaleDimensions = New System.Drawing.SizeF(6F, 13F)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.ClientSize = New System.Drawing.Size(761, 512)
		Me.Controls.Add(Me.splitContainer1)
		Me.Controls.Add(Me.panel1)
		Me.Name = "SpreadChartDemo"
		Me.Text = "SpreadChart示例"
		Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
		Me.splitContainer1.Panel1.ResumeLayout(False)
		Me.splitContainer1.Panel2.ResumeLayout(False)
		Me.splitContainer1.ResumeLayout(False)
		DirectCast(Me.fpSpread1, System.ComponentModel.ISupportInitialize).EndInit()
		DirectCast(Me.fpSpread1_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
		Me.panel1.ResumeLayout(False)
		Me.ResumeLayout(False)

	End Sub

	#End Region

	Private WithEvents btnSpreadDesigner As System.Windows.Forms.Button
	Private splitContainer1 As System.Windows.Forms.SplitContainer
	Private panel1 As System.Windows.Forms.Panel
	Private WithEvents treeView1 As System.Windows.Forms.TreeView
	Private fpSpread1 As FarPoint.Win.Spread.FpSpread
	Private fpSpread1_Sheet1 As FarPoint.Win.Spread.SheetView
End Class
