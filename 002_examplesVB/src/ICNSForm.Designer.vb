Partial Class ICNSForm
	Inherits System.Windows.Forms.Form

	Private components As System.ComponentModel.IContainer
	Friend WithEvents MainMenu1 As System.Windows.Forms.MainMenu
	Friend WithEvents FpSpread1 As FarPoint.Win.Spread.FpSpread
	Friend WithEvents FpSpread1_Sheet1 As FarPoint.Win.Spread.SheetView
	Friend WithEvents Label1 As System.Windows.Forms.Label
	Friend WithEvents ListBox1 As System.Windows.Forms.ListBox
	Friend WithEvents MenuItem1 As System.Windows.Forms.MenuItem
	Friend WithEvents MenuItem2 As System.Windows.Forms.MenuItem
	Friend WithEvents MenuItem3 As System.Windows.Forms.MenuItem
	Friend WithEvents MenuItem4 As System.Windows.Forms.MenuItem
	Friend WithEvents MenuItem5 As System.Windows.Forms.MenuItem
	Friend WithEvents MenuItem6 As System.Windows.Forms.MenuItem
	Friend WithEvents MenuItem7 As System.Windows.Forms.MenuItem
	Friend WithEvents MenuItem8 As System.Windows.Forms.MenuItem
	Friend WithEvents MenuItem9 As System.Windows.Forms.MenuItem

	Protected Overrides Sub Dispose(ByVal disposing As Boolean)
		If disposing Then
			If Not components Is Nothing Then
				components.Dispose()
			End If
		End If
		MyBase.Dispose(disposing)
	End Sub

#Region " Windows Form Designer generated code "

	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
           Me.MainMenu1 = New System.Windows.Forms.MainMenu
           Me.MenuItem1 = New System.Windows.Forms.MenuItem
           Me.MenuItem2 = New System.Windows.Forms.MenuItem
           Me.MenuItem4 = New System.Windows.Forms.MenuItem
           Me.MenuItem5 = New System.Windows.Forms.MenuItem
           Me.MenuItem6 = New System.Windows.Forms.MenuItem
           Me.MenuItem7 = New System.Windows.Forms.MenuItem
           Me.MenuItem8 = New System.Windows.Forms.MenuItem
           Me.MenuItem9 = New System.Windows.Forms.MenuItem
           Me.MenuItem3 = New System.Windows.Forms.MenuItem
           Me.FpSpread1 = New FarPoint.Win.Spread.FpSpread
           Me.FpSpread1_Sheet1 = New FarPoint.Win.Spread.SheetView
           Me.Label1 = New System.Windows.Forms.Label
           Me.ListBox1 = New System.Windows.Forms.ListBox
           CType(Me.FpSpread1, System.ComponentModel.ISupportInitialize).BeginInit()
           CType(Me.FpSpread1_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
           Me.SuspendLayout()
           'MainMenu1
           Me.MainMenu1.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItem1, Me.MenuItem3})
           'MenuItem1
           Me.MenuItem1.Index = 0
           Me.MenuItem1.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItem2})
           Me.MenuItem1.Text = "ICustomNameSupport"
           'MenuItem2
           Me.MenuItem2.Index = 0
           Me.MenuItem2.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItem4, Me.MenuItem5, Me.MenuItem6, Me.MenuItem7, Me.MenuItem8, Me.MenuItem9})
           Me.MenuItem2.Text = "方法"
           'MenuItem4
           Me.MenuItem4.Index = 0
           Me.MenuItem4.Text = "AddCustomName(String,Expression)"
           'MenuItem5
           Me.MenuItem5.Index = 1
           Me.MenuItem5.Text = "AddCustomName(String,String,Int32,Int32)"
           'MenuItem6
           Me.MenuItem6.Index = 2
           Me.MenuItem6.Text = "GetCustomName(String)"
           'MenuItem7
           Me.MenuItem7.Index = 3
           Me.MenuItem7.Text = "GetCustomName(String,Int32,Int32)"
           'MenuItem8
           Me.MenuItem8.Index = 4
           Me.MenuItem8.Text = "GetCustomNameEnumerator"
           'MenuItem9
           Me.MenuItem9.Index = 5
           Me.MenuItem9.Text = "RemoveCustomName"
           'MenuItem3
           Me.MenuItem3.Index = 1
           Me.MenuItem3.Text = "恢复"
           'FpSpread1
           Me.FpSpread1.Location = New System.Drawing.Point(24, 32)
           Me.FpSpread1.Name = "FpSpread1"
           Me.FpSpread1.RetainSelectionBlock = True
           Me.FpSpread1.Sheets.Add(Me.FpSpread1_Sheet1)
           Me.FpSpread1.Size = New System.Drawing.Size(248, 192)
           Me.FpSpread1.TabIndex = 0
           Me.FpSpread1.TabStripRatio = 0.5
           'FpSpread1_Sheet1
           Me.FpSpread1_Sheet1.SheetName = "Sheet1"
           'Label1
           Me.Label1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
           Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
           Me.Label1.ForeColor = System.Drawing.Color.Crimson
           Me.Label1.Location = New System.Drawing.Point(24, 248)
           Me.Label1.Name = "Label1"
           Me.Label1.Size = New System.Drawing.Size(312, 64)
           Me.Label1.TabIndex = 1
           'ListBox1
           Me.ListBox1.Location = New System.Drawing.Point(288, 32)
           Me.ListBox1.Name = "ListBox1"
           Me.ListBox1.Size = New System.Drawing.Size(152, 147)
           Me.ListBox1.TabIndex = 2
           'ICNSForm
           Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
           Me.ClientSize = New System.Drawing.Size(480, 357)
           Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.ListBox1, Me.Label1, Me.FpSpread1})
           Me.Menu = Me.MainMenu1
           Me.Name = "Form1"
           Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
           Me.Text = "VB - ICustomNameSupport"
           CType(Me.FpSpread1, System.ComponentModel.ISupportInitialize).EndInit()
           CType(Me.FpSpread1_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
           Me.ResumeLayout(False)

       End Sub

#End Region

End Class
