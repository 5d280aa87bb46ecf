Partial Class DSSelMForm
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

	Friend WithEvents ListBox1 as System.Windows.Forms.ListBox
	Friend WithEvents MainMenu1 as System.Windows.Forms.MainMenu
	Friend WithEvents MenuItem1 as System.Windows.Forms.MenuItem
	Friend WithEvents MenuItem2 as System.Windows.Forms.MenuItem
	Friend WithEvents MenuItem3 as System.Windows.Forms.MenuItem
	Friend WithEvents MenuItem4 as System.Windows.Forms.MenuItem
	Friend WithEvents MenuItem5 as System.Windows.Forms.MenuItem
	Friend WithEvents MenuItem6 as System.Windows.Forms.MenuItem
	Friend WithEvents MenuItem7 as System.Windows.Forms.MenuItem
	Friend WithEvents MenuItem8 as System.Windows.Forms.MenuItem
	Friend WithEvents MenuItem9 as System.Windows.Forms.MenuItem
	Friend WithEvents MenuItem10 as System.Windows.Forms.MenuItem
	Friend WithEvents MenuItem11 as System.Windows.Forms.MenuItem
	Friend WithEvents MenuItem12 as System.Windows.Forms.MenuItem
	Friend WithEvents MenuItem13 as System.Windows.Forms.MenuItem
	Friend WithEvents MenuItem14 as System.Windows.Forms.MenuItem
	Friend WithEvents MenuItem15 as System.Windows.Forms.MenuItem
	Friend WithEvents MenuItem16 as System.Windows.Forms.MenuItem
	Friend WithEvents MenuItem17 as System.Windows.Forms.MenuItem
	Friend WithEvents MenuItem18 as System.Windows.Forms.MenuItem
	Friend WithEvents MenuItem19 as System.Windows.Forms.MenuItem
	Friend WithEvents MenuItem20 as System.Windows.Forms.MenuItem
	Friend WithEvents MenuItem21 as System.Windows.Forms.MenuItem
	Friend WithEvents MenuItem22 as System.Windows.Forms.MenuItem
	Friend WithEvents MenuItem23 as System.Windows.Forms.MenuItem
	Friend WithEvents MenuItem24 as System.Windows.Forms.MenuItem
	Friend WithEvents MenuItem25 as System.Windows.Forms.MenuItem
	Friend WithEvents MenuItem26 as System.Windows.Forms.MenuItem
	Friend WithEvents FpSpread1 as FarPoint.Win.Spread.FpSpread
	Friend WithEvents FpSpread1_Sheet1 as FarPoint.Win.Spread.SheetView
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
		Me.MenuItem14 = New System.Windows.Forms.MenuItem
		Me.MenuItem15 = New System.Windows.Forms.MenuItem
		Me.MenuItem16 = New System.Windows.Forms.MenuItem
		Me.MenuItem17 = New System.Windows.Forms.MenuItem
		Me.MenuItem18 = New System.Windows.Forms.MenuItem
		Me.MenuItem19 = New System.Windows.Forms.MenuItem
		Me.MenuItem20 = New System.Windows.Forms.MenuItem
		Me.MenuItem21 = New System.Windows.Forms.MenuItem
		Me.MenuItem22 = New System.Windows.Forms.MenuItem
		Me.MenuItem23 = New System.Windows.Forms.MenuItem
		Me.MenuItem24 = New System.Windows.Forms.MenuItem
		Me.MenuItem25 = New System.Windows.Forms.MenuItem
		Me.MenuItem26 = New System.Windows.Forms.MenuItem
		Me.FpSpread1 = New FarPoint.Win.Spread.FpSpread
		Me.FpSpread1_Sheet1 = New FarPoint.Win.Spread.SheetView
		DirectCast(Me.FpSpread1, System.ComponentModel.ISupportInitialize).BeginInit()
		DirectCast(Me.FpSpread1_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()

		Me.SuspendLayout()

		Me.ListBox1.Location = New System.Drawing.Point(336, 40)
		Me.ListBox1.Name = "ListBox1"
		Me.ListBox1.Size = New System.Drawing.Size(120, 82)
		Me.ListBox1.TabIndex = 0

		Me.MainMenu1.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItem1, Me.MenuItem3, Me.MenuItem17, Me.MenuItem26})

		Me.MenuItem1.Index = 0
		Me.MenuItem1.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItem2})
		Me.MenuItem1.Text = "DefaultSheetSelectionModel 构造函数"

		Me.MenuItem2.Index = 0
		Me.MenuItem2.Text = "构造函数"

		Me.MenuItem3.Index = 1
		Me.MenuItem3.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItem4, Me.MenuItem5, Me.MenuItem6, Me.MenuItem7, Me.MenuItem8, Me.MenuItem9, Me.MenuItem10, Me.MenuItem11, Me.MenuItem12, Me.MenuItem13, Me.MenuItem14, Me.MenuItem15, Me.MenuItem16})
		Me.MenuItem3.Text = "DefaultSheetSelectionModel 方法"

		Me.MenuItem4.Index = 0
		Me.MenuItem4.Text = "AddSelection"

		Me.MenuItem5.Index = 1
		Me.MenuItem5.Text = "ClearSelection"

		Me.MenuItem6.Index = 2
		Me.MenuItem6.Text = "Deserialize"

		Me.MenuItem7.Index = 3
		Me.MenuItem7.Text = "ExtendSelection"

		Me.MenuItem8.Index = 4
		Me.MenuItem8.Text = "GetEnumerator"

		Me.MenuItem9.Index = 5
		Me.MenuItem9.Text = "IsAnyCellInColumnSelected"

		Me.MenuItem10.Index = 6
		Me.MenuItem10.Text = "IsAnyCellInRowSelected"

		Me.MenuItem11.Index = 7
		Me.MenuItem11.Text = "IsEmpty"

		Me.MenuItem12.Index = 8
		Me.MenuItem12.Text = "IsSelected"

		Me.MenuItem13.Index = 9
		Me.MenuItem13.Text = "RemoveSelection"

		Me.MenuItem14.Index = 10
		Me.MenuItem14.Text = "Serialize"

		Me.MenuItem15.Index = 11
		Me.MenuItem15.Text = "SetAnchor"

		Me.MenuItem16.Index = 12
		Me.MenuItem16.Text = "SetSelection"

		Me.MenuItem17.Index = 2
		Me.MenuItem17.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItem18, Me.MenuItem19, Me.MenuItem20, Me.MenuItem21, Me.MenuItem22, Me.MenuItem23, Me.MenuItem24, Me.MenuItem25})
		Me.MenuItem17.Text = "DefaultSheetSelectionModel 属性"

		Me.MenuItem18.Index = 0
		Me.MenuItem18.Text = "AnchorColumn"

		Me.MenuItem19.Index = 1
		Me.MenuItem19.Text = "AnchorRow"

		Me.MenuItem20.Index = 2
		Me.MenuItem20.Text = "Count"

		Me.MenuItem21.Index = 3
		Me.MenuItem21.Text = "Item"

		Me.MenuItem22.Index = 4
		Me.MenuItem22.Text = "LeadColumn"

		Me.MenuItem23.Index = 5
		Me.MenuItem23.Text = "LeadRow"

		Me.MenuItem24.Index = 6
		Me.MenuItem24.Text = "SelectionPolicy"

		Me.MenuItem25.Index = 7
		Me.MenuItem25.Text = "SelectionUnit"

		Me.MenuItem26.Index = 3
		Me.MenuItem26.Text = "恢复"

		Me.FpSpread1.Location = New System.Drawing.Point(40, 24)
		Me.FpSpread1.Name = "FpSpread1"
		Me.FpSpread1.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.FpSpread1_Sheet1})
		Me.FpSpread1.Size = New System.Drawing.Size(272, 176)
		Me.FpSpread1.TabIndex = 2

		Me.FpSpread1_Sheet1.Reset()
		Me.FpSpread1_Sheet1.SheetName = "Sheet1"

		Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
		Me.ClientSize = New System.Drawing.Size(680, 278)
		Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.ListBox1, Me.FpSpread1})
		Me.Menu = Me.MainMenu1
		Me.Name = "Form1"
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
		Me.Text = "VB - DefaultSheetSelectionModel"
		DirectCast(Me.FpSpread1, System.ComponentModel.ISupportInitialize).EndInit()
		DirectCast(Me.FpSpread1_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()

		Me.ResumeLayout(False)

	End Sub

#End Region

End Class
