Partial Class notes
    Inherits System.Windows.Forms.Form

    'Form 重写 Dispose，以清理组件列表。
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Windows 窗体设计器所必需的
    Private components As System.ComponentModel.IContainer

    Friend WithEvents FpSpread1 As FarPoint.Win.Spread.FpSpread
    Friend WithEvents SheetView1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents rbSticky As System.Windows.Forms.RadioButton
    Friend WithEvents rbPopup As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Private WithEvents Panel1 As System.Windows.Forms.Panel
    Private WithEvents lbDesc As System.Windows.Forms.Label
    Private WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents ckAllowEditing As System.Windows.Forms.CheckBox
    '注意: 以下过程是 Windows 窗体设计器所必需的
    '可以使用 Windows 窗体设计器修改它。  
    '不要使用代码编辑器修改它。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.FpSpread1 = New FarPoint.Win.Spread.FpSpread()
        Me.SheetView1 = New FarPoint.Win.Spread.SheetView()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.rbSticky = New System.Windows.Forms.RadioButton()
        Me.rbPopup = New System.Windows.Forms.RadioButton()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.ckAllowEditing = New System.Windows.Forms.CheckBox()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.lbDesc = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        CType(Me.FpSpread1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SheetView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'FpSpread1
        '
        Me.FpSpread1.About = "4.0.2000.2005"
        Me.FpSpread1.AccessibleDescription = ""
        Me.FpSpread1.Location = New System.Drawing.Point(14, 172)
        Me.FpSpread1.Name = "FpSpread1"
        Me.FpSpread1.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.SheetView1})
        Me.FpSpread1.Size = New System.Drawing.Size(509, 236)
        Me.FpSpread1.TabIndex = 6
        '
        'SheetView1
        '
        Me.SheetView1.Reset()
        Me.SheetView1.SheetName = "Sheet1"
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("宋体", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(14, 126)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(730, 37)
        Me.Label3.TabIndex = 7
        Me.Label3.Text = "移动鼠标到单元格的批注标记(单元格中的红点)上会显示出批注，通过选项可以修改批注的样式。"
        '
        'rbSticky
        '
        Me.rbSticky.Location = New System.Drawing.Point(19, 55)
        Me.rbSticky.Name = "rbSticky"
        Me.rbSticky.Size = New System.Drawing.Size(125, 19)
        Me.rbSticky.TabIndex = 8
        Me.rbSticky.Text = "固定批注"
        '
        'rbPopup
        '
        Me.rbPopup.Checked = True
        Me.rbPopup.Location = New System.Drawing.Point(19, 28)
        Me.rbPopup.Name = "rbPopup"
        Me.rbPopup.Size = New System.Drawing.Size(135, 18)
        Me.rbPopup.TabIndex = 9
        Me.rbPopup.TabStop = True
        Me.rbPopup.Text = "弹出批注"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.ckAllowEditing)
        Me.GroupBox1.Controls.Add(Me.rbPopup)
        Me.GroupBox1.Controls.Add(Me.rbSticky)
        Me.GroupBox1.Location = New System.Drawing.Point(542, 172)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(202, 111)
        Me.GroupBox1.TabIndex = 10
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "批注样式"
        '
        'ckAllowEditing
        '
        Me.ckAllowEditing.Checked = True
        Me.ckAllowEditing.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ckAllowEditing.Location = New System.Drawing.Point(38, 74)
        Me.ckAllowEditing.Name = "ckAllowEditing"
        Me.ckAllowEditing.Size = New System.Drawing.Size(144, 18)
        Me.ckAllowEditing.TabIndex = 10
        Me.ckAllowEditing.Text = "允许编辑"
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.Lavender
        Me.Panel1.Controls.Add(Me.lbDesc)
        Me.Panel1.Controls.Add(Me.Label4)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(656, 115)
        Me.Panel1.TabIndex = 24
        '
        'lbDesc
        '
        Me.lbDesc.Dock = System.Windows.Forms.DockStyle.Top
        Me.lbDesc.Font = New System.Drawing.Font("宋体", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbDesc.Location = New System.Drawing.Point(0, 29)
        Me.lbDesc.Name = "lbDesc"
        Me.lbDesc.Padding = New System.Windows.Forms.Padding(0, 5, 0, 0)
        Me.lbDesc.Size = New System.Drawing.Size(656, 88)
        Me.lbDesc.TabIndex = 6
        Me.lbDesc.Text = "您可以为单元格或者单元格区域添加批注。批注可以包含类似于注释，问题，文档描述等等" & _
            "信息。"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label4.Font = New System.Drawing.Font("宋体", 14.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(0, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(126, 29)
        Me.Label4.TabIndex = 2
        Me.Label4.Text = "单元格批注"
        '
        'notes
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(6, 15)
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(656, 406)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.FpSpread1)
        Me.Name = "notes"
        Me.Text = "单元格批注"
        CType(Me.FpSpread1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SheetView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

End Class
