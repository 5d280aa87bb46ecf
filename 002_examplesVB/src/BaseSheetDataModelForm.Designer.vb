Imports System.ComponentModel
Imports FarPoint.Win.Spread
Partial Class BaseSheetDataModelForm
	Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

	'Form overrides dispose to clean up the component list.
	Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
		If disposing Then
			If Not (components Is Nothing) Then
				components.Dispose()
			End If
		End If
		MyBase.Dispose(disposing)
	End Sub

	'Required by the Windows Form Designer
	Private components As System.ComponentModel.IContainer

	Friend WithEvents ListBox1 As ListBox
	Friend WithEvents MainMenu1 As MainMenu
	Friend WithEvents MenuItem1 As MenuItem
	Friend WithEvents MenuItem2 As MenuItem
	Friend WithEvents MenuItem3 As MenuItem
	Friend WithEvents MenuItem4 As MenuItem
	Friend WithEvents MenuItem5 As MenuItem
	Friend WithEvents MenuItem6 As MenuItem
	Friend WithEvents MenuItem7 As MenuItem
	Friend WithEvents MenuItem8 As MenuItem
	Friend WithEvents MenuItem9 As MenuItem
	Friend WithEvents MenuItem10 As MenuItem
	Friend WithEvents MenuItem11 As MenuItem
	Friend WithEvents MenuItem12 As MenuItem
	Friend WithEvents MenuItem13 As MenuItem
	Friend WithEvents FpSpread1 As FpSpread
	Friend WithEvents SheetView1 As SheetView

	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.ListBox1 = New System.Windows.Forms.ListBox
		Me.MainMenu1 = New System.Windows.Forms.MainMenu
		Me.MenuItem1 = New System.Windows.Forms.MenuItem
		Me.MenuItem2 = New System.Windows.Forms.MenuItem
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
		Me.FpSpread1 = New FarPoint.Win.Spread.FpSpread
		Me.SheetView1 = New FarPoint.Win.Spread.SheetView
		CType(Me.FpSpread1, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.SheetView1, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.SuspendLayout()
		'
		'ListBox1
		'
		Me.ListBox1.Location = New System.Drawing.Point(384, 24)
		Me.ListBox1.Name = "ListBox1"
		Me.ListBox1.Size = New System.Drawing.Size(136, 108)
		Me.ListBox1.TabIndex = 2
		'
		'MainMenu1
		'
		Me.MainMenu1.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItem1, Me.MenuItem13})
		'
		'MenuItem1
		'
		Me.MenuItem1.Index = 0
		Me.MenuItem1.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItem2, Me.MenuItem3, Me.MenuItem4, Me.MenuItem5, Me.MenuItem6, Me.MenuItem7, Me.MenuItem8, Me.MenuItem9, Me.MenuItem10, Me.MenuItem11, Me.MenuItem12})
		Me.MenuItem1.Text = "BaseSheetDataModel"
		'
		'MenuItem2
		'
		Me.MenuItem2.Index = 0
		Me.MenuItem2.Text = "GetNote"
		'
		'MenuItem3
		'
		Me.MenuItem3.Index = 1
		Me.MenuItem3.Text = "GetTag"
		'
		'MenuItem4
		'
		Me.MenuItem4.Index = 2
		Me.MenuItem4.Text = "GetValue"
		'
		'MenuItem5
		'
		Me.MenuItem5.Index = 3
		Me.MenuItem5.Text = "IsEditable"
		'
		'MenuItem6
		'
		Me.MenuItem6.Index = 4
		Me.MenuItem6.Text = "IsEmpty"
		'
		'MenuItem7
		'
		Me.MenuItem7.Index = 5
		Me.MenuItem7.Text = "IsRowUsed"
		'
		'MenuItem8
		'
		Me.MenuItem8.Index = 6
		Me.MenuItem8.Text = "SetValue(Int32, Int32, Object, GUID)"
		'
		'MenuItem9
		'
		Me.MenuItem9.Index = 7
		Me.MenuItem9.Text = "Column/RowCount"
		'
		'MenuItem10
		'
		Me.MenuItem10.Index = 8
		Me.MenuItem10.Text = "NonEmptyColumnCount"
		'
		'MenuItem11
		'
		Me.MenuItem11.Index = 9
		Me.MenuItem11.Text = "NonEmptyRowCount"
		'
		'MenuItem12
		'
		Me.MenuItem12.Index = 10
		Me.MenuItem12.Text = "ChangedEvent"
		'
		'MenuItem13
		'
		Me.MenuItem13.Index = 1
		Me.MenuItem13.Text = "恢复"
		'
		'FpSpread1
		'
		Me.FpSpread1.Location = New System.Drawing.Point(24, 16)
		Me.FpSpread1.Name = "FpSpread1"
		Me.FpSpread1.RetainSelectionBlock = True
		Me.FpSpread1.Sheets.Add(Me.SheetView1)
		Me.FpSpread1.Size = New System.Drawing.Size(312, 192)
		Me.FpSpread1.TabIndex = 3
		Me.FpSpread1.TabStripRatio = 0.5
		'
		'SheetView1
		'
		Me.SheetView1.SheetName = "Sheet1"
		'
		'Form1
		'
		Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
		Me.ClientSize = New System.Drawing.Size(560, 265)
		Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.FpSpread1, Me.ListBox1})
		Me.Menu = Me.MainMenu1
		Me.Name = "Form1"
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
		Me.Text = "VB - BaseSheetDataModel"
		CType(Me.FpSpread1, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.SheetView1, System.ComponentModel.ISupportInitialize).EndInit()
		Me.ResumeLayout(False)

	End Sub

#End Region

End Class
