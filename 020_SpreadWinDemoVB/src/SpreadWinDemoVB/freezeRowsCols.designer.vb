Namespace SpreadWinDemoVB
Partial Class freezeRowsCols
    Inherits System.Windows.Forms.Form

    'Form 重写 Dispose，以清理组件列表。
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Windows 窗体设计器所必需的
    Private components As System.ComponentModel.IContainer

    Friend WithEvents FpSpread1 As FarPoint.Win.Spread.FpSpread
    Friend WithEvents SheetView1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents btnCol As System.Windows.Forms.Button
    Friend WithEvents btnRow As System.Windows.Forms.Button
    Friend WithEvents cbCol As System.Windows.Forms.ComboBox
    Friend WithEvents cbRow As System.Windows.Forms.ComboBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Private WithEvents Panel1 As System.Windows.Forms.Panel
    Private WithEvents lbDesc As System.Windows.Forms.Label
    Private WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    '注意: 以下过程是Windows 窗体设计器所必需的
    '可以使用 Windows 窗体设计器修改它。  
    '不要使用代码编辑器修改它。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.FpSpread1 = New FarPoint.Win.Spread.FpSpread
        Me.SheetView1 = New FarPoint.Win.Spread.SheetView
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.btnCol = New System.Windows.Forms.Button
        Me.btnRow = New System.Windows.Forms.Button
        Me.cbCol = New System.Windows.Forms.ComboBox
        Me.cbRow = New System.Windows.Forms.ComboBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.lbDesc = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        CType(Me.FpSpread1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SheetView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'FpSpread1
        '
        Me.FpSpread1.AccessibleDescription = ""
        Me.FpSpread1.Location = New System.Drawing.Point(12, 147)
        Me.FpSpread1.Name = "FpSpread1"
        Me.FpSpread1.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.SheetView1})
        Me.FpSpread1.Size = New System.Drawing.Size(492, 320)
        Me.FpSpread1.TabIndex = 26
        '
        'SheetView1
        '
        Me.SheetView1.Reset()
        Me.SheetView1.SheetName = "Sheet1"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.btnCol)
        Me.GroupBox1.Controls.Add(Me.btnRow)
        Me.GroupBox1.Controls.Add(Me.cbCol)
        Me.GroupBox1.Controls.Add(Me.cbRow)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Location = New System.Drawing.Point(510, 147)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(152, 120)
        Me.GroupBox1.TabIndex = 27
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "冻结滚动"
        '
        'btnCol
        '
        Me.btnCol.Location = New System.Drawing.Point(95, 69)
        Me.btnCol.Name = "btnCol"
        Me.btnCol.Size = New System.Drawing.Size(51, 24)
        Me.btnCol.TabIndex = 24
        Me.btnCol.Text = "确定"
        '
        'btnRow
        '
        Me.btnRow.Location = New System.Drawing.Point(95, 45)
        Me.btnRow.Name = "btnRow"
        Me.btnRow.Size = New System.Drawing.Size(51, 24)
        Me.btnRow.TabIndex = 23
        Me.btnRow.Text = "确定"
        '
        'cbCol
        '
        Me.cbCol.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbCol.Items.AddRange(New Object() {"0", "1", "2", "3"})
        Me.cbCol.Location = New System.Drawing.Point(11, 72)
        Me.cbCol.Name = "cbCol"
        Me.cbCol.Size = New System.Drawing.Size(40, 21)
        Me.cbCol.TabIndex = 22
        '
        'cbRow
        '
        Me.cbRow.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbRow.Items.AddRange(New Object() {"0", "1", "2", "3", "4", "5", "6", "7", "8", "9"})
        Me.cbRow.Location = New System.Drawing.Point(11, 48)
        Me.cbRow.Name = "cbRow"
        Me.cbRow.Size = New System.Drawing.Size(40, 21)
        Me.cbRow.TabIndex = 21
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(51, 72)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(26, 16)
        Me.Label6.TabIndex = 20
        Me.Label6.Text = "列"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(51, 48)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(26, 16)
        Me.Label5.TabIndex = 19
        Me.Label5.Text = "行"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(8, 24)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(120, 16)
        Me.Label4.TabIndex = 18
        Me.Label4.Text = "冻结上/左:"
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("SimSun", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(9, 112)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(632, 32)
        Me.Label3.TabIndex = 28
        Me.Label3.Text = "设置下面的选项来冻结行和列，然后滚动可以看到效果。为了显示效果，本例中把冻结的区域背景色改为了灰色。"
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.Lavender
        Me.Panel1.Controls.Add(Me.lbDesc)
        Me.Panel1.Controls.Add(Me.Label7)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(680, 100)
        Me.Panel1.TabIndex = 29
        '
        'lbDesc
        '
        Me.lbDesc.Dock = System.Windows.Forms.DockStyle.Top
        Me.lbDesc.Font = New System.Drawing.Font("SimSun", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbDesc.Location = New System.Drawing.Point(0, 19)
        Me.lbDesc.Name = "lbDesc"
        Me.lbDesc.Padding = New System.Windows.Forms.Padding(0, 5, 0, 0)
        Me.lbDesc.Size = New System.Drawing.Size(680, 77)
        Me.lbDesc.TabIndex = 6
        Me.lbDesc.Text = "您可以冻结任意数目的行和列，冻结的行总是在最上方，冻结的列总是在最左边。"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label7.Font = New System.Drawing.Font("SimSun", 14.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(0, 0)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(104, 19)
        Me.Label7.TabIndex = 2
        Me.Label7.Text = "冻结行和列"
        '
        'freezeRowsCols
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(680, 528)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.FpSpread1)
        Me.Name = "freezeRowsCols"
        Me.Text = "freezeRowsCols"
        CType(Me.FpSpread1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SheetView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

End Class
End Namespace
