Namespace SpreadWinDemoVB
Partial Class xmlExport

#Region " Windows Form Designer generated code "

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents FpSpread1 As FarPoint.Win.Spread.FpSpread
    Friend WithEvents SheetView1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents collection As System.Windows.Forms.TextBox
    Friend WithEvents root As System.Windows.Forms.TextBox
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents Panel5 As System.Windows.Forms.Panel
    Friend WithEvents formatted As System.Windows.Forms.RadioButton
    Friend WithEvents unformatted As System.Windows.Forms.RadioButton
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents sheet As System.Windows.Forms.RadioButton
    Private WithEvents Panel4 As System.Windows.Forms.Panel
    Private WithEvents lbDesc As System.Windows.Forms.Label
    Private WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents range As System.Windows.Forms.RadioButton

    ''' <summary>
    ''' 必需的设计器变量。
    ''' </summary>
    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.Label3 = New System.Windows.Forms.Label
        Me.FpSpread1 = New FarPoint.Win.Spread.FpSpread
        Me.SheetView1 = New FarPoint.Win.Spread.SheetView
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.btnSave = New System.Windows.Forms.Button
        Me.Label4 = New System.Windows.Forms.Label
        Me.collection = New System.Windows.Forms.TextBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.root = New System.Windows.Forms.TextBox
        Me.Panel3 = New System.Windows.Forms.Panel
        Me.formatted = New System.Windows.Forms.RadioButton
        Me.unformatted = New System.Windows.Forms.RadioButton
        Me.Panel5 = New System.Windows.Forms.Panel
        Me.sheet = New System.Windows.Forms.RadioButton
        Me.range = New System.Windows.Forms.RadioButton
        Me.Panel4 = New System.Windows.Forms.Panel
        Me.lbDesc = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        CType(Me.FpSpread1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SheetView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.Panel5.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("宋体", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(14, 128)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(730, 19)
        Me.Label3.TabIndex = 20
        Me.Label3.Text = "选择保存选项然后按保存按钮导出到一个xml文件."
        '
        'FpSpread1
        '
        Me.FpSpread1.About = "4.0.2000.2005"
        Me.FpSpread1.AccessibleDescription = ""
        Me.FpSpread1.Location = New System.Drawing.Point(14, 165)
        Me.FpSpread1.Name = "FpSpread1"
        Me.FpSpread1.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.SheetView1})
        Me.FpSpread1.Size = New System.Drawing.Size(548, 369)
        Me.FpSpread1.TabIndex = 19
        '
        'SheetView1
        '
        Me.SheetView1.Reset()
        Me.SheetView1.SheetName = "Sheet1"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Panel2)
        Me.GroupBox1.Controls.Add(Me.Panel1)
        Me.GroupBox1.Controls.Add(Me.btnSave)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.collection)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.root)
        Me.GroupBox1.Controls.Add(Me.Panel3)
        Me.GroupBox1.Controls.Add(Me.Panel5)
        Me.GroupBox1.Location = New System.Drawing.Point(571, 156)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(183, 360)
        Me.GroupBox1.TabIndex = 21
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "XML 保存选项"
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.DimGray
        Me.Panel2.Location = New System.Drawing.Point(10, 179)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(163, 3)
        Me.Panel2.TabIndex = 29
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.DimGray
        Me.Panel1.Location = New System.Drawing.Point(10, 92)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(163, 4)
        Me.Panel1.TabIndex = 26
        '
        'btnSave
        '
        Me.btnSave.Location = New System.Drawing.Point(29, 305)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(115, 27)
        Me.btnSave.TabIndex = 16
        Me.btnSave.Text = "保存 到 XML"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(10, 240)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(166, 17)
        Me.Label4.TabIndex = 25
        Me.Label4.Text = "集合元素名称:"
        '
        'collection
        '
        Me.collection.Location = New System.Drawing.Point(10, 258)
        Me.collection.Name = "collection"
        Me.collection.Size = New System.Drawing.Size(124, 22)
        Me.collection.TabIndex = 23
        Me.collection.Text = "fpRow"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(10, 194)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(135, 17)
        Me.Label5.TabIndex = 24
        Me.Label5.Text = "根元素名称:"
        '
        'root
        '
        Me.root.Location = New System.Drawing.Point(10, 212)
        Me.root.Name = "root"
        Me.root.Size = New System.Drawing.Size(124, 22)
        Me.root.TabIndex = 22
        Me.root.Text = "fpRoot"
        '
        'Panel3
        '
        Me.Panel3.Controls.Add(Me.formatted)
        Me.Panel3.Controls.Add(Me.unformatted)
        Me.Panel3.Location = New System.Drawing.Point(10, 28)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(163, 55)
        Me.Panel3.TabIndex = 22
        '
        'formatted
        '
        Me.formatted.Checked = True
        Me.formatted.Location = New System.Drawing.Point(19, 9)
        Me.formatted.Name = "formatted"
        Me.formatted.Size = New System.Drawing.Size(141, 21)
        Me.formatted.TabIndex = 9
        Me.formatted.TabStop = True
        Me.formatted.Text = "格式化 数据"
        '
        'unformatted
        '
        Me.unformatted.Location = New System.Drawing.Point(19, 37)
        Me.unformatted.Name = "unformatted"
        Me.unformatted.Size = New System.Drawing.Size(131, 21)
        Me.unformatted.TabIndex = 8
        Me.unformatted.Text = "未格式的数据"
        '
        'Panel5
        '
        Me.Panel5.Controls.Add(Me.sheet)
        Me.Panel5.Controls.Add(Me.range)
        Me.Panel5.Location = New System.Drawing.Point(10, 111)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(163, 55)
        Me.Panel5.TabIndex = 23
        '
        'sheet
        '
        Me.sheet.Checked = True
        Me.sheet.Location = New System.Drawing.Point(19, 9)
        Me.sheet.Name = "sheet"
        Me.sheet.Size = New System.Drawing.Size(131, 21)
        Me.sheet.TabIndex = 9
        Me.sheet.TabStop = True
        Me.sheet.Text = "保存表"
        '
        'range
        '
        Me.range.Location = New System.Drawing.Point(19, 37)
        Me.range.Name = "range"
        Me.range.Size = New System.Drawing.Size(131, 18)
        Me.range.TabIndex = 8
        Me.range.Text = "保存范围"
        '
        'Panel4
        '
        Me.Panel4.BackColor = System.Drawing.Color.Lavender
        Me.Panel4.Controls.Add(Me.lbDesc)
        Me.Panel4.Controls.Add(Me.Label6)
        Me.Panel4.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel4.Location = New System.Drawing.Point(0, 0)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(672, 115)
        Me.Panel4.TabIndex = 24
        '
        'lbDesc
        '
        Me.lbDesc.Dock = System.Windows.Forms.DockStyle.Top
        Me.lbDesc.Font = New System.Drawing.Font("宋体", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbDesc.Location = New System.Drawing.Point(0, 29)
        Me.lbDesc.Name = "lbDesc"
        Me.lbDesc.Padding = New System.Windows.Forms.Padding(0, 5, 0, 0)
        Me.lbDesc.Size = New System.Drawing.Size(672, 88)
        Me.lbDesc.TabIndex = 6
        Me.lbDesc.Text = "您可以很方便的导出整个表或者一片区域为 XML 数据。"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label6.Font = New System.Drawing.Font("宋体", 14.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(0, 0)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(138, 29)
        Me.Label6.TabIndex = 2
        Me.Label6.Text = "XML 导出"
        '
        'xmlExport
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(6, 15)
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(672, 518)
        Me.Controls.Add(Me.Panel4)
        Me.Controls.Add(Me.FpSpread1)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.Label3)
        Me.Name = "xmlExport"
        Me.Text = "xml导出"
        CType(Me.FpSpread1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SheetView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.Panel3.ResumeLayout(False)
        Me.Panel5.ResumeLayout(False)
        Me.Panel4.ResumeLayout(False)
        Me.Panel4.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

#End Region

End Class
End Namespace
