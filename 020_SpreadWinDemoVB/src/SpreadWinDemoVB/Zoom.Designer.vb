Namespace SpreadWinDemoVB
Partial Class Zoom
    Inherits System.Windows.Forms.Form

    Private label1 As System.Windows.Forms.Label
    Private fpSpread1 As FarPoint.Win.Spread.FpSpread
    Private fpSpread1_Sheet1 As FarPoint.Win.Spread.SheetView
    Private WithEvents numericUpDown1 As System.Windows.Forms.NumericUpDown
    Private WithEvents Panel1 As System.Windows.Forms.Panel
    Private WithEvents lbDesc As System.Windows.Forms.Label
    Private WithEvents Label2 As System.Windows.Forms.Label

    Public Sub New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' 清理所有正在使用的资源。
    ''' </summary>
    Protected Overrides Overloads Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub
    Private components As System.ComponentModel.Container = Nothing
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Zoom))
        Me.label1 = New System.Windows.Forms.Label()
        Me.fpSpread1 = New FarPoint.Win.Spread.FpSpread()
        Me.fpSpread1_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.numericUpDown1 = New System.Windows.Forms.NumericUpDown()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.lbDesc = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        CType(Me.fpSpread1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.fpSpread1_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numericUpDown1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'label1
        '
        Me.label1.Location = New System.Drawing.Point(11, 121)
        Me.label1.Name = "label1"
        Me.label1.Size = New System.Drawing.Size(537, 19)
        Me.label1.TabIndex = 0
        Me.label1.Text = "按住 Ctrl 键加鼠标滚轮，或者调节放大系数"
        '
        'fpSpread1
        '
        Me.fpSpread1.About = "4.0.2000.2005"
        Me.fpSpread1.AccessibleDescription = ""
        Me.fpSpread1.Anchor = (((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right)
        Me.fpSpread1.Location = New System.Drawing.Point(14, 143)
        Me.fpSpread1.Name = "fpSpread1"
        Me.fpSpread1.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.fpSpread1_Sheet1})
        Me.fpSpread1.Size = New System.Drawing.Size(574, 318)
        Me.fpSpread1.TabIndex = 3
        Me.fpSpread1_Sheet1.Reset()
        Me.fpSpread1_Sheet1.SheetName = "Sheet1"
        '
        'numericUpDown1
        '
        Me.numericUpDown1.DecimalPlaces = 2
        Me.numericUpDown1.Increment = New Decimal(New Integer() {25, 0, 0, 131072})
        Me.numericUpDown1.Location = New System.Drawing.Point(528, 119)
        Me.numericUpDown1.Maximum = New Decimal(New Integer() {4, 0, 0, 0})
        Me.numericUpDown1.Minimum = New Decimal(New Integer() {25, 0, 0, 131072})
        Me.numericUpDown1.Name = "numericUpDown1"
        Me.numericUpDown1.Size = New System.Drawing.Size(58, 22)
        Me.numericUpDown1.TabIndex = 4
        Me.numericUpDown1.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.Lavender
        Me.Panel1.Controls.Add(Me.lbDesc)
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(592, 115)
        Me.Panel1.TabIndex = 24
        '
        'lbDesc
        '
        Me.lbDesc.Dock = System.Windows.Forms.DockStyle.Top
        Me.lbDesc.Font = New System.Drawing.Font("宋体", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbDesc.Location = New System.Drawing.Point(0, 29)
        Me.lbDesc.Name = "lbDesc"
        Me.lbDesc.Padding = New System.Windows.Forms.Padding(0, 5, 0, 0)
        Me.lbDesc.Size = New System.Drawing.Size(592, 88)
        Me.lbDesc.TabIndex = 6
        Me.lbDesc.Text = resources.GetString("lbDesc.Text")
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label2.Font = New System.Drawing.Font("宋体", 14.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(0, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(108, 29)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "缩放"
        '
        'Zoom
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(6, 15)
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(592, 416)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.numericUpDown1)
        Me.Controls.Add(Me.fpSpread1)
        Me.Controls.Add(Me.label1)
        Me.Name = "Zoom"
        Me.Text = "缩放"
        CType(Me.fpSpread1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.fpSpread1_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numericUpDown1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
End Class
End Namespace
