Option Strict On
Partial Class ProcessTabForm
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

    Friend WithEvents FpSpread1 As FarPoint.Win.Spread.FpSpread
    Friend WithEvents FpSpread1_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents MainMenu1 As System.Windows.Forms.MainMenu
    Friend WithEvents MenuItem1 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem2 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem3 As System.Windows.Forms.MenuItem
    Friend WithEvents rtb As System.Windows.Forms.RichTextBox

    '注意: 以下过程是 Windows 窗体设计器所必需的
    '可以使用 Windows 窗体设计器修改它。
    '不要使用代码编辑器修改它。
  <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
    Me.FpSpread1 = New FarPoint.Win.Spread.FpSpread
    Me.FpSpread1_Sheet1 = New FarPoint.Win.Spread.SheetView
    Me.TextBox1 = New System.Windows.Forms.TextBox
    Me.Label1 = New System.Windows.Forms.Label
    Me.MainMenu1 = New System.Windows.Forms.MainMenu
    Me.MenuItem1 = New System.Windows.Forms.MenuItem
    Me.MenuItem2 = New System.Windows.Forms.MenuItem
    Me.MenuItem3 = New System.Windows.Forms.MenuItem
    Me.rtb = New System.Windows.Forms.RichTextBox
    CType(Me.FpSpread1, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.FpSpread1_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
    Me.SuspendLayout()
    '
    'FpSpread1
    '
    Me.FpSpread1.Location = New System.Drawing.Point(8, 80)
    Me.FpSpread1.Name = "FpSpread1"
    Me.FpSpread1.RetainSelectionBlock = True
    Me.FpSpread1.Sheets.Add(Me.FpSpread1_Sheet1)
    Me.FpSpread1.Size = New System.Drawing.Size(288, 192)
    Me.FpSpread1.TabIndex = 0
    Me.FpSpread1.TabStripRatio = 0.5
    '
    'FpSpread1_Sheet1
    '
    Me.FpSpread1_Sheet1.SheetName = "Sheet1"
    '
    'TextBox1
    '
    Me.TextBox1.Location = New System.Drawing.Point(8, 288)
    Me.TextBox1.Name = "TextBox1"
    Me.TextBox1.Size = New System.Drawing.Size(120, 20)
    Me.TextBox1.TabIndex = 1
    Me.TextBox1.Text = ""
    '
    'Label1
    '
    Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Label1.ForeColor = System.Drawing.Color.FromArgb(CType(0, Byte), CType(0, Byte), CType(192, Byte))
    Me.Label1.Location = New System.Drawing.Point(8, 16)
    Me.Label1.Name = "Label1"
    Me.Label1.Size = New System.Drawing.Size(288, 56)
    Me.Label1.TabIndex = 2
    '
    'MainMenu1
    '
    Me.MainMenu1.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItem1})
    '
    'MenuItem1
    '
    Me.MenuItem1.Index = 0
    Me.MenuItem1.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItem2, Me.MenuItem3})
    Me.MenuItem1.Text = "ProcessTab"
    '
    'MenuItem2
    '
    Me.MenuItem2.Index = 0
    Me.MenuItem2.Text = "True"
    '
    'MenuItem3
    '
    Me.MenuItem3.Index = 1
    Me.MenuItem3.Text = "False"
    '
    'rtb
    '
    Me.rtb.ForeColor = System.Drawing.Color.FromArgb(CType(0, Byte), CType(0, Byte), CType(192, Byte))
    Me.rtb.Location = New System.Drawing.Point(328, 8)
    Me.rtb.Name = "rtb"
    Me.rtb.Size = New System.Drawing.Size(184, 288)
    Me.rtb.TabIndex = 3
    Me.rtb.Text = ""
    '
    'ProcessTabForm
    '
    Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
    Me.ClientSize = New System.Drawing.Size(536, 333)
    Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.rtb, Me.Label1, Me.TextBox1, Me.FpSpread1})
    Me.Menu = Me.MainMenu1
    Me.Name = "Form1"
    Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
    Me.Text = "VB - ProcessTab"
    CType(Me.FpSpread1, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.FpSpread1_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
    Me.ResumeLayout(False)

  End Sub

End Class
