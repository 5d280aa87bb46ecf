Partial Class BaseSheetAxisModelForm
  Inherits System.Windows.Forms.Form

#Region " Windows Form Designer 生成的代码 "
  Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
      If disposing AndAlso components IsNot Nothing Then
          components.Dispose()
      End If
      MyBase.Dispose(disposing)
  End Sub

  Private components As System.ComponentModel.IContainer

  Friend WithEvents ListBox1 As System.Windows.Forms.ListBox
  Friend WithEvents MainMenu1 As System.Windows.Forms.MainMenu
  Friend WithEvents MenuItem1 As System.Windows.Forms.MenuItem
  Friend WithEvents MenuItem2 As System.Windows.Forms.MenuItem
  Friend WithEvents MenuItem3 As System.Windows.Forms.MenuItem
  Friend WithEvents MenuItem4 As System.Windows.Forms.MenuItem
  Friend WithEvents MenuItem5 As System.Windows.Forms.MenuItem
  Friend WithEvents MenuItem6 As System.Windows.Forms.MenuItem
  Friend WithEvents MenuItem7 As System.Windows.Forms.MenuItem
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
  '注意: 以下过程是 Windows 窗体设计器所必需的
  '可以使用 Windows 窗体设计器修改它，不要使用代码编辑器修改它。
  Friend WithEvents FpSpread1 As FarPoint.Win.Spread.FpSpread
  Friend WithEvents SheetView1 As FarPoint.Win.Spread.SheetView
  <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
      Me.ListBox1 = New System.Windows.Forms.ListBox
      Me.MainMenu1 = New System.Windows.Forms.MainMenu
      Me.MenuItem1 = New System.Windows.Forms.MenuItem
      Me.MenuItem2 = New System.Windows.Forms.MenuItem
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
      Me.MenuItem3 = New System.Windows.Forms.MenuItem
      Me.MenuItem14 = New System.Windows.Forms.MenuItem
      Me.MenuItem15 = New System.Windows.Forms.MenuItem
      Me.MenuItem16 = New System.Windows.Forms.MenuItem
      Me.MenuItem17 = New System.Windows.Forms.MenuItem
      Me.FpSpread1 = New FarPoint.Win.Spread.FpSpread
      Me.SheetView1 = New FarPoint.Win.Spread.SheetView
      CType(Me.FpSpread1, System.ComponentModel.ISupportInitialize).BeginInit()
      CType(Me.SheetView1, System.ComponentModel.ISupportInitialize).BeginInit()
      Me.SuspendLayout()
      '
      'ListBox1
      '
      Me.ListBox1.Location = New System.Drawing.Point(416, 56)
      Me.ListBox1.Name = "ListBox1"
      Me.ListBox1.Size = New System.Drawing.Size(248, 173)
      Me.ListBox1.TabIndex = 1
      '
      'MainMenu1
      '
      Me.MainMenu1.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItem1, Me.MenuItem17})
      '
      'MenuItem1
      '
      Me.MenuItem1.Index = 0
      Me.MenuItem1.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItem2, Me.MenuItem3, Me.MenuItem15})
      Me.MenuItem1.Text = "BaseSheetAxisModel"
      '
      'MenuItem2
      '
      Me.MenuItem2.Index = 0
      Me.MenuItem2.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItem4, Me.MenuItem5, Me.MenuItem6, Me.MenuItem7, Me.MenuItem8, Me.MenuItem9, Me.MenuItem10, Me.MenuItem11, Me.MenuItem12, Me.MenuItem13})
      Me.MenuItem2.Text = "方法"
      '
      'MenuItem4
      '
      Me.MenuItem4.Index = 0
      Me.MenuItem4.Text = "Get/SetMergePolicy"
      '
      'MenuItem5
      '
      Me.MenuItem5.Index = 1
      Me.MenuItem5.Text = "Get/SetPageBreak"
      '
      'MenuItem6
      '
      Me.MenuItem6.Index = 2
      Me.MenuItem6.Text = "Get/SetResizable"
      '
      'MenuItem7
      '
      Me.MenuItem7.Index = 3
      Me.MenuItem7.Text = "Get/SetSize"
      '
      'MenuItem8
      '
      Me.MenuItem8.Index = 4
      Me.MenuItem8.Text = "Get/SetSortIndicator"
      '
      'MenuItem9
      '
      Me.MenuItem9.Index = 5
      Me.MenuItem9.Text = "Get/SetTag"
      '
      'MenuItem10
      '
      Me.MenuItem10.Index = 6
      Me.MenuItem10.Text = "Get/SetVisible"
      '
      'MenuItem11
      '
      Me.MenuItem11.Index = 7
      Me.MenuItem11.Text = "IsEmpty"
      '
      'MenuItem12
      '
      Me.MenuItem12.Index = 8
      Me.MenuItem12.Text = "IsPropertySet"
      '
      'MenuItem13
      '
      Me.MenuItem13.Index = 9
      Me.MenuItem13.Text = "Reset"
      '
      'MenuItem3
      '
      Me.MenuItem3.Index = 1
      Me.MenuItem3.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItem14})
      Me.MenuItem3.Text = "属性"
      '
      'MenuItem14
      '
      Me.MenuItem14.Index = 0
      Me.MenuItem14.Text = "Count"
      '
      'MenuItem15
      '
      Me.MenuItem15.Index = 2
      Me.MenuItem15.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItem16})
      Me.MenuItem15.Text = "事件"
      '
      'MenuItem16
      '
      Me.MenuItem16.Index = 0
      Me.MenuItem16.Text = "Changed"
      '
      'MenuItem17
      '
      Me.MenuItem17.Index = 1
      Me.MenuItem17.Text = "恢复"
      '
      'FpSpread1
      '
      Me.FpSpread1.Location = New System.Drawing.Point(40, 56)
      Me.FpSpread1.Name = "FpSpread1"
      Me.FpSpread1.RetainSelectionBlock = True
      Me.FpSpread1.Sheets.Add(Me.SheetView1)
      Me.FpSpread1.Size = New System.Drawing.Size(312, 192)
      Me.FpSpread1.TabIndex = 2
      Me.FpSpread1.TabStripRatio = 0.5
      '
      'SheetView1
      '
      Me.SheetView1.SheetName = "Sheet1"
      '
      'BaseSheetAxisModelForm
      '
      Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
      Me.ClientSize = New System.Drawing.Size(768, 405)
      Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.FpSpread1, Me.ListBox1})
      Me.Menu = Me.MainMenu1
      Me.Name = "Form1"
      Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
      Me.Text = "VB - BaseSheetAxisModel"
      CType(Me.FpSpread1, System.ComponentModel.ISupportInitialize).EndInit()
      CType(Me.SheetView1, System.ComponentModel.ISupportInitialize).EndInit()
      Me.ResumeLayout(False)

  End Sub

#End Region

End Class
