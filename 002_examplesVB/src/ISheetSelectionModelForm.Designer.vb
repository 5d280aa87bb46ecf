Partial Class ISheetSelectionModelForm
	Inherits System.Windows.Forms.Form

	'窗体重写释放用于清理组件列表。
	Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
		If disposing AndAlso components IsNot Nothing Then
			components.Dispose()
		End If
		MyBase.Dispose(disposing)
	End Sub

	Friend WithEvents MainMenu1 As System.Windows.Forms.MainMenu
	Friend WithEvents FpSpread1 As FarPoint.Win.Spread.FpSpread
	Friend WithEvents FpSpread1_Sheet1 As FarPoint.Win.Spread.SheetView
	Friend WithEvents Label1 As System.Windows.Forms.Label
	Friend WithEvents MenuItem1 As System.Windows.Forms.MenuItem
	Friend WithEvents MenuItem2 As System.Windows.Forms.MenuItem
	Friend WithEvents MenuItem3 As System.Windows.Forms.MenuItem
	Friend WithEvents MenuItem4 As System.Windows.Forms.MenuItem
	Friend WithEvents MenuItem5 As System.Windows.Forms.MenuItem
	Friend WithEvents MenuItem6 As System.Windows.Forms.MenuItem
	Friend WithEvents MenuItem7 As System.Windows.Forms.MenuItem
	Friend WithEvents ListBox1 As System.Windows.Forms.ListBox
	Friend WithEvents MenuItem8 As System.Windows.Forms.MenuItem
	Friend WithEvents MenuItem9 As System.Windows.Forms.MenuItem
	Friend WithEvents MenuItem10 As System.Windows.Forms.MenuItem
	Friend WithEvents MenuItem11 As System.Windows.Forms.MenuItem
	Friend WithEvents MenuItem12 As System.Windows.Forms.MenuItem
	Friend WithEvents MenuItem13 As System.Windows.Forms.MenuItem
	Friend WithEvents MenuItem14 As System.Windows.Forms.MenuItem
	Friend WithEvents MenuItem15 As System.Windows.Forms.MenuItem
	Friend WithEvents MenuItem16 As System.Windows.Forms.MenuItem
	Friend WithEvents MenuItem17 As System.Windows.Forms.MenuItem
	Friend WithEvents MenuItem18 As System.Windows.Forms.MenuItem
	Friend WithEvents MenuItem19 As System.Windows.Forms.MenuItem
	Friend WithEvents MenuItem20 As System.Windows.Forms.MenuItem
	Friend WithEvents MenuItem21 As System.Windows.Forms.MenuItem

	'Required by the Windows Form Designer
	Private components As System.ComponentModel.IContainer

	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.  
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.MainMenu1 = New System.Windows.Forms.MainMenu
		Me.MenuItem1 = New System.Windows.Forms.MenuItem
		Me.MenuItem3 = New System.Windows.Forms.MenuItem
		Me.MenuItem4 = New System.Windows.Forms.MenuItem
		Me.MenuItem5 = New System.Windows.Forms.MenuItem
		Me.MenuItem6 = New System.Windows.Forms.MenuItem
		Me.MenuItem7 = New System.Windows.Forms.MenuItem
		Me.MenuItem8 = New System.Windows.Forms.MenuItem
		Me.MenuItem9 = New System.Windows.Forms.MenuItem
		Me.MenuItem10 = New System.Windows.Forms.MenuItem
		Me.MenuItem11 = New System.Windows.Forms.MenuItem
		Me.MenuItem12 = New System.Windows.Forms.MenuItem
		Me.MenuItem13 = New System.Windows.Forms.MenuItem
		Me.MenuItem14 = New System.Windows.Forms.MenuItem
		Me.MenuItem15 = New System.Windows.Forms.MenuItem
		Me.MenuItem16 = New System.Windows.Forms.MenuItem
		Me.MenuItem17 = New System.Windows.Forms.MenuItem
		Me.MenuItem18 = New System.Windows.Forms.MenuItem
		Me.MenuItem19 = New System.Windows.Forms.MenuItem
		Me.MenuItem20 = New System.Windows.Forms.MenuItem
		Me.MenuItem21 = New System.Windows.Forms.MenuItem
		Me.MenuItem2 = New System.Windows.Forms.MenuItem
		Me.FpSpread1 = New FarPoint.Win.Spread.FpSpread
		Me.FpSpread1_Sheet1 = New FarPoint.Win.Spread.SheetView
		Me.Label1 = New System.Windows.Forms.Label
		Me.ListBox1 = New System.Windows.Forms.ListBox
		CType(Me.FpSpread1, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.FpSpread1_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.SuspendLayout()
		'
		'MainMenu1
		'
		Me.MainMenu1.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItem1, Me.MenuItem2})
		'
		'MenuItem1
		'
		Me.MenuItem1.Index = 0
		Me.MenuItem1.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItem3, Me.MenuItem14, Me.MenuItem20})
		Me.MenuItem1.Text = "ISheetSelectionModel"
		'
		'MenuItem3
		'
		Me.MenuItem3.Index = 0
		Me.MenuItem3.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItem4, Me.MenuItem5, Me.MenuItem6, Me.MenuItem7, Me.MenuItem8, Me.MenuItem9, Me.MenuItem10, Me.MenuItem11, Me.MenuItem12, Me.MenuItem13})
		Me.MenuItem3.Text = "方法"
		'
		'MenuItem4
		'
		Me.MenuItem4.Index = 0
		Me.MenuItem4.Text = "AddSelection"
		'
		'MenuItem5
		'
		Me.MenuItem5.Index = 1
		Me.MenuItem5.Text = "ClearSelection"
		'
		'MenuItem6
		'
		Me.MenuItem6.Index = 2
		Me.MenuItem6.Text = "ExtendSelection"
		'
		'MenuItem7
		'
		Me.MenuItem7.Index = 3
		Me.MenuItem7.Text = "GetEnumerator"
		'
		'MenuItem8
		'
		Me.MenuItem8.Index = 4
		Me.MenuItem8.Text = "IsAnyCellInColumn/RowSelected"
		'
		'MenuItem9
		'
		Me.MenuItem9.Index = 5
		Me.MenuItem9.Text = "IsEmpty"
		'
		'MenuItem10
		'
		Me.MenuItem10.Index = 6
		Me.MenuItem10.Text = "IsSelected"
		'
		'MenuItem11
		'
		Me.MenuItem11.Index = 7
		Me.MenuItem11.Text = "RemoveSelection"
		'
		'MenuItem12
		'
		Me.MenuItem12.Index = 8
		Me.MenuItem12.Text = "SetAnchor"
		'
		'MenuItem13
		'
		Me.MenuItem13.Index = 9
		Me.MenuItem13.Text = "SetSelection"
		'
		'MenuItem14
		'
		Me.MenuItem14.Index = 1
		Me.MenuItem14.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItem15, Me.MenuItem16, Me.MenuItem17, Me.MenuItem18, Me.MenuItem19})
		Me.MenuItem14.Text = "属性"
		'
		'MenuItem15
		'
		Me.MenuItem15.Index = 0
		Me.MenuItem15.Text = "AnchorColumn/Row"
		'
		'MenuItem16
		'
		Me.MenuItem16.Index = 1
		Me.MenuItem16.Text = "Count"
		'
		'MenuItem17
		'
		Me.MenuItem17.Index = 2
		Me.MenuItem17.Text = "Item"
		'
		'MenuItem18
		'
		Me.MenuItem18.Index = 3
		Me.MenuItem18.Text = "LeadColumn/Row"
		'
		'MenuItem19
		'
		Me.MenuItem19.Index = 4
		Me.MenuItem19.Text = "SelectionPolicy/Unit"
		'
		'MenuItem20
		'
		Me.MenuItem20.Index = 2
		Me.MenuItem20.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItem21})
		Me.MenuItem20.Text = "事件"
		'
		'MenuItem21
		'
		Me.MenuItem21.Index = 0
		Me.MenuItem21.Text = "Changed"
		'
		'MenuItem2
		'
		Me.MenuItem2.Index = 1
		Me.MenuItem2.Text = "恢复"
		'
		'FpSpread1
		'
		Me.FpSpread1.Location = New System.Drawing.Point(48, 32)
		Me.FpSpread1.Name = "FpSpread1"
		Me.FpSpread1.RetainSelectionBlock = True
		Me.FpSpread1.Sheets.Add(Me.FpSpread1_Sheet1)
		Me.FpSpread1.Size = New System.Drawing.Size(352, 160)
		Me.FpSpread1.TabIndex = 0
		Me.FpSpread1.TabStripRatio = 0.5R
		'
		'FpSpread1_Sheet1
		'
		Me.FpSpread1_Sheet1.SheetName = "Sheet1"
		'
		'Label1
		'
		Me.Label1.FlatStyle = System.Windows.Forms.FlatStyle.Popup
		Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
		Me.Label1.ForeColor = System.Drawing.Color.Crimson
		Me.Label1.Location = New System.Drawing.Point(48, 224)
		Me.Label1.Name = "Label1"
		Me.Label1.Size = New System.Drawing.Size(352, 88)
		Me.Label1.TabIndex = 1
		'
		'ListBox1
		'
		Me.ListBox1.Location = New System.Drawing.Point(416, 32)
		Me.ListBox1.Name = "ListBox1"
		Me.ListBox1.Size = New System.Drawing.Size(160, 186)
		Me.ListBox1.TabIndex = 2
		'
		'Form1
		'
		Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
		Me.ClientSize = New System.Drawing.Size(600, 397)
		Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.ListBox1, Me.Label1, Me.FpSpread1})
		Me.Menu = Me.MainMenu1
		Me.Name = "Form1"
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
		Me.Text = "VB - ISheetSelectionModel"
		CType(Me.FpSpread1, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.FpSpread1_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
		Me.ResumeLayout(False)

	End Sub

End Class
