Option Strict On
Partial Class PercentFormatForm
     Inherits System.Windows.Forms.Form

    'Form 重写 Dispose，以清理组件列表。
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Windows 窗体设计器所必需的
    Private components As System.ComponentModel.IContainer

    Friend WithEvents SheetView1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents MainMenu1 As System.Windows.Forms.MainMenu
    Friend WithEvents MenuItem1 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem2 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem3 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem4 As System.Windows.Forms.MenuItem
    Friend WithEvents FpSpread1 As FarPoint.Win.Spread.FpSpread
    Friend WithEvents FpSpread1_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents MenuItem5 As System.Windows.Forms.MenuItem

    '注意: 以下过程是 Windows 窗体设计器所必需的
    '可以使用 Windows 窗体设计器修改它。
    '不要使用代码编辑器修改它。
  <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
    Me.MainMenu1 = New System.Windows.Forms.MainMenu
    Me.MenuItem1 = New System.Windows.Forms.MenuItem
    Me.MenuItem2 = New System.Windows.Forms.MenuItem
    Me.MenuItem3 = New System.Windows.Forms.MenuItem
    Me.MenuItem4 = New System.Windows.Forms.MenuItem
    Me.FpSpread1 = New FarPoint.Win.Spread.FpSpread
    Me.FpSpread1_Sheet1 = New FarPoint.Win.Spread.SheetView
    Me.MenuItem5 = New System.Windows.Forms.MenuItem
    CType(Me.FpSpread1, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.FpSpread1_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
    Me.SuspendLayout()
    '
    'MainMenu1
    '
    Me.MainMenu1.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItem1})
    '
    'MenuItem1
    '
    Me.MenuItem1.Index = 0
    Me.MenuItem1.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItem2, Me.MenuItem3, Me.MenuItem4, Me.MenuItem5})
    Me.MenuItem1.Text = "PercentFormat"
    '
    'MenuItem2
    '
    Me.MenuItem2.Index = 0
    Me.MenuItem2.Text = "PercentSignAfter"
    '
    'MenuItem3
    '
    Me.MenuItem3.Index = 1
    Me.MenuItem3.Text = "PercentSignAfterWithSpace"
    '
    'MenuItem4
    '
    Me.MenuItem4.Index = 2
    Me.MenuItem4.Text = "PercentSignBefore"
    '
    'FpSpread1
    '
    Me.FpSpread1.Location = New System.Drawing.Point(72, 8)
    Me.FpSpread1.Name = "FpSpread1"
    Me.FpSpread1.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.FpSpread1_Sheet1})
    Me.FpSpread1.Size = New System.Drawing.Size(352, 192)
    Me.FpSpread1.TabIndex = 0
    '
    'FpSpread1_Sheet1
    '
    Me.FpSpread1_Sheet1.Reset()
    Me.FpSpread1_Sheet1.SheetName = "Sheet1"
    '
    'MenuItem5
    '
    Me.MenuItem5.Index = 3
    Me.MenuItem5.Text = ""
    '
    'PercentFormatForm
    '
    Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
    Me.ClientSize = New System.Drawing.Size(488, 257)
    Me.Controls.Add(Me.FpSpread1)
    Me.Menu = Me.MainMenu1
    Me.Name = "PercentFormatForm"
    Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
    Me.Text = "VB - PercentformatEnumeration"
    CType(Me.FpSpread1, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.FpSpread1_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
    Me.ResumeLayout(False)

  End Sub

End Class
