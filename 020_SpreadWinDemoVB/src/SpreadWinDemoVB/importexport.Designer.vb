Namespace SpreadWinDemoVB
Partial Class importexport
    Inherits System.Windows.Forms.Form
    Private WithEvents button1 As System.Windows.Forms.Button
    Private WithEvents button2 As System.Windows.Forms.Button
    Private WithEvents fpSpread1 As FarPoint.Win.Spread.FpSpread
    Private fpSpread1_Sheet1 As FarPoint.Win.Spread.SheetView
    Private WithEvents button3 As System.Windows.Forms.Button
    Private WithEvents button4 As System.Windows.Forms.Button
    Private label1 As System.Windows.Forms.Label
    Private textBox1 As System.Windows.Forms.TextBox
    Private label2 As System.Windows.Forms.Label
    Private textBox2 As System.Windows.Forms.TextBox
    Private label3 As System.Windows.Forms.Label
    Private label4 As System.Windows.Forms.Label
    Private components As System.ComponentModel.Container = Nothing

    Private label5 As System.Windows.Forms.Label
    Private label6 As System.Windows.Forms.Label
    Private WithEvents Panel1 As System.Windows.Forms.Panel
    Private WithEvents lbDesc As System.Windows.Forms.Label
    Private WithEvents Label7 As System.Windows.Forms.Label

    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(importexport))
        Me.button1 = New System.Windows.Forms.Button
        Me.button2 = New System.Windows.Forms.Button
        Me.fpSpread1 = New FarPoint.Win.Spread.FpSpread
        Me.fpSpread1_Sheet1 = New FarPoint.Win.Spread.SheetView
        Me.button3 = New System.Windows.Forms.Button
        Me.button4 = New System.Windows.Forms.Button
        Me.label1 = New System.Windows.Forms.Label
        Me.textBox1 = New System.Windows.Forms.TextBox
        Me.label2 = New System.Windows.Forms.Label
        Me.textBox2 = New System.Windows.Forms.TextBox
        Me.label3 = New System.Windows.Forms.Label
        Me.label4 = New System.Windows.Forms.Label
        Me.label5 = New System.Windows.Forms.Label
        Me.label6 = New System.Windows.Forms.Label
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.lbDesc = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        CType(Me.fpSpread1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.fpSpread1_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'button1
        '
        Me.button1.Location = New System.Drawing.Point(101, 127)
        Me.button1.Name = "button1"
        Me.button1.Size = New System.Drawing.Size(144, 28)
        Me.button1.TabIndex = 0
        Me.button1.Text = "打开 Excel 文件"
        '
        'button2
        '
        Me.button2.Location = New System.Drawing.Point(427, 127)
        Me.button2.Name = "button2"
        Me.button2.Size = New System.Drawing.Size(135, 28)
        Me.button2.TabIndex = 1
        Me.button2.Text = "打开 Spread 文件"
        '
        'fpSpread1
        '
        Me.fpSpread1.About = "4.0.2000.2005"
        Me.fpSpread1.AccessibleDescription = ""
        Me.fpSpread1.Location = New System.Drawing.Point(14, 201)
        Me.fpSpread1.Name = "fpSpread1"
        Me.fpSpread1.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.fpSpread1_Sheet1})
        Me.fpSpread1.Size = New System.Drawing.Size(644, 184)
        Me.fpSpread1.TabIndex = 2
        '
        'fpSpread1_Sheet1
        '
        Me.fpSpread1_Sheet1.Reset()
        Me.fpSpread1_Sheet1.SheetName = "Sheet1"
        '
        'button3
        '
        Me.button3.Location = New System.Drawing.Point(101, 459)
        Me.button3.Name = "button3"
        Me.button3.Size = New System.Drawing.Size(134, 28)
        Me.button3.TabIndex = 3
        Me.button3.Text = "保存 Excel 文件"
        '
        'button4
        '
        Me.button4.Location = New System.Drawing.Point(427, 459)
        Me.button4.Name = "button4"
        Me.button4.Size = New System.Drawing.Size(135, 28)
        Me.button4.TabIndex = 4
        Me.button4.Text = "保存 Spread 文件"
        '
        'label1
        '
        Me.label1.Location = New System.Drawing.Point(34, 422)
        Me.label1.Name = "label1"
        Me.label1.Size = New System.Drawing.Size(57, 28)
        Me.label1.TabIndex = 5
        Me.label1.Text = "另存为"
        '
        'textBox1
        '
        Me.textBox1.Location = New System.Drawing.Point(101, 422)
        Me.textBox1.Name = "textBox1"
        Me.textBox1.Size = New System.Drawing.Size(134, 22)
        Me.textBox1.TabIndex = 6
        Me.textBox1.Text = "textBox1"
        '
        'label2
        '
        Me.label2.Location = New System.Drawing.Point(245, 422)
        Me.label2.Name = "label2"
        Me.label2.Size = New System.Drawing.Size(48, 28)
        Me.label2.TabIndex = 7
        Me.label2.Text = ".XLS"
        '
        'textBox2
        '
        Me.textBox2.Location = New System.Drawing.Point(427, 422)
        Me.textBox2.Name = "textBox2"
        Me.textBox2.Size = New System.Drawing.Size(135, 22)
        Me.textBox2.TabIndex = 8
        Me.textBox2.Text = "文本框"
        '
        'label3
        '
        Me.label3.Location = New System.Drawing.Point(350, 422)
        Me.label3.Name = "label3"
        Me.label3.Size = New System.Drawing.Size(68, 28)
        Me.label3.TabIndex = 9
        Me.label3.Text = "另存为"
        '
        'label4
        '
        Me.label4.Location = New System.Drawing.Point(571, 422)
        Me.label4.Name = "label4"
        Me.label4.Size = New System.Drawing.Size(48, 28)
        Me.label4.TabIndex = 10
        Me.label4.Text = ".XML"
        '
        'label5
        '
        Me.label5.Location = New System.Drawing.Point(24, 164)
        Me.label5.Name = "label5"
        Me.label5.Size = New System.Drawing.Size(624, 28)
        Me.label5.TabIndex = 11
        Me.label5.Text = "label5"
        '
        'label6
        '
        Me.label6.Location = New System.Drawing.Point(53, 395)
        Me.label6.Name = "label6"
        Me.label6.Size = New System.Drawing.Size(576, 18)
        Me.label6.TabIndex = 12
        Me.label6.Text = "label6"
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.Lavender
        Me.Panel1.Controls.Add(Me.lbDesc)
        Me.Panel1.Controls.Add(Me.Label7)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(594, 115)
        Me.Panel1.TabIndex = 24
        '
        'lbDesc
        '
        Me.lbDesc.Dock = System.Windows.Forms.DockStyle.Top
        Me.lbDesc.Font = New System.Drawing.Font("宋体", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbDesc.Location = New System.Drawing.Point(0, 29)
        Me.lbDesc.Name = "lbDesc"
        Me.lbDesc.Padding = New System.Windows.Forms.Padding(0, 5, 0, 0)
        Me.lbDesc.Size = New System.Drawing.Size(594, 88)
        Me.lbDesc.TabIndex = 6
        Me.lbDesc.Text = resources.GetString("lbDesc.Text")
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label7.Font = New System.Drawing.Font("宋体", 14.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(0, 0)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(157, 29)
        Me.Label7.TabIndex = 2
        Me.Label7.Text = "导入/导出"
        '
        'importexport
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(6, 15)
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(594, 437)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.label6)
        Me.Controls.Add(Me.label5)
        Me.Controls.Add(Me.label4)
        Me.Controls.Add(Me.label3)
        Me.Controls.Add(Me.textBox2)
        Me.Controls.Add(Me.label2)
        Me.Controls.Add(Me.textBox1)
        Me.Controls.Add(Me.label1)
        Me.Controls.Add(Me.button4)
        Me.Controls.Add(Me.button3)
        Me.Controls.Add(Me.fpSpread1)
        Me.Controls.Add(Me.button2)
        Me.Controls.Add(Me.button1)
        Me.Name = "importexport"
        Me.Text = "importexport"
        CType(Me.fpSpread1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.fpSpread1_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
End Namespace
