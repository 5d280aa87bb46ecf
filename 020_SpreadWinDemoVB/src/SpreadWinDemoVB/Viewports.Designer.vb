Namespace SpreadWinDemoVB
Partial Public Class viewports
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents FpSpread1 As FarPoint.Win.Spread.FpSpread
    Friend WithEvents SheetView1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents ckRowViewports As System.Windows.Forms.CheckBox
    Friend WithEvents ckColViewports As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents cbRow As System.Windows.Forms.ComboBox
    Friend WithEvents cbCol As System.Windows.Forms.ComboBox
    Friend WithEvents btnRow As System.Windows.Forms.Button
    Private WithEvents Panel1 As System.Windows.Forms.Panel
    Private WithEvents lbDesc As System.Windows.Forms.Label
    Private WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents btnCol As System.Windows.Forms.Button

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.Label3 = New System.Windows.Forms.Label
        Me.FpSpread1 = New FarPoint.Win.Spread.FpSpread
        Me.SheetView1 = New FarPoint.Win.Spread.SheetView
        Me.ckRowViewports = New System.Windows.Forms.CheckBox
        Me.ckColViewports = New System.Windows.Forms.CheckBox
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.btnCol = New System.Windows.Forms.Button
        Me.btnRow = New System.Windows.Forms.Button
        Me.cbCol = New System.Windows.Forms.ComboBox
        Me.cbRow = New System.Windows.Forms.ComboBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.lbDesc = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        CType(Me.FpSpread1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SheetView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("SimSun", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(12, 105)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(648, 40)
        Me.Label3.TabIndex = 15
        Me.Label3.Text = "可以用鼠标单击滚动条上的拆分条来创建视口，也可以通过编程的方式创建。双击可以移除视口" & _
            "。"
        '
        'FpSpread1
        '
        Me.FpSpread1.AccessibleDescription = ""
        Me.FpSpread1.Location = New System.Drawing.Point(12, 145)
        Me.FpSpread1.Name = "FpSpread1"
        Me.FpSpread1.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.SheetView1})
        Me.FpSpread1.Size = New System.Drawing.Size(480, 320)
        Me.FpSpread1.TabIndex = 14
        '
        'SheetView1
        '
        Me.SheetView1.Reset()
        Me.SheetView1.SheetName = "Sheet1"
        '
        'ckRowViewports
        '
        Me.ckRowViewports.Checked = True
        Me.ckRowViewports.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ckRowViewports.Location = New System.Drawing.Point(8, 16)
        Me.ckRowViewports.Name = "ckRowViewports"
        Me.ckRowViewports.Size = New System.Drawing.Size(152, 24)
        Me.ckRowViewports.TabIndex = 16
        Me.ckRowViewports.Text = "启用行视口"
        '
        'ckColViewports
        '
        Me.ckColViewports.Checked = True
        Me.ckColViewports.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ckColViewports.Location = New System.Drawing.Point(8, 40)
        Me.ckColViewports.Name = "ckColViewports"
        Me.ckColViewports.Size = New System.Drawing.Size(153, 24)
        Me.ckColViewports.TabIndex = 17
        Me.ckColViewports.Text = "启用列视口"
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
        Me.GroupBox1.Controls.Add(Me.ckRowViewports)
        Me.GroupBox1.Controls.Add(Me.ckColViewports)
        Me.GroupBox1.Location = New System.Drawing.Point(492, 145)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(168, 168)
        Me.GroupBox1.TabIndex = 18
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "视图"
        '
        'btnCol
        '
        Me.btnCol.Location = New System.Drawing.Point(94, 136)
        Me.btnCol.Name = "btnCol"
        Me.btnCol.Size = New System.Drawing.Size(50, 24)
        Me.btnCol.TabIndex = 24
        Me.btnCol.Text = "确定"
        '
        'btnRow
        '
        Me.btnRow.Location = New System.Drawing.Point(94, 112)
        Me.btnRow.Name = "btnRow"
        Me.btnRow.Size = New System.Drawing.Size(50, 24)
        Me.btnRow.TabIndex = 23
        Me.btnRow.Text = "确定"
        '
        'cbCol
        '
        Me.cbCol.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbCol.Items.AddRange(New Object() {"1", "2", "3"})
        Me.cbCol.Location = New System.Drawing.Point(48, 136)
        Me.cbCol.Name = "cbCol"
        Me.cbCol.Size = New System.Drawing.Size(40, 21)
        Me.cbCol.TabIndex = 22
        '
        'cbRow
        '
        Me.cbRow.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbRow.Items.AddRange(New Object() {"1", "2", "3", "4", "5", "6", "7", "8", "9"})
        Me.cbRow.Location = New System.Drawing.Point(48, 112)
        Me.cbRow.Name = "cbRow"
        Me.cbRow.Size = New System.Drawing.Size(40, 21)
        Me.cbRow.TabIndex = 21
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(11, 137)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(31, 16)
        Me.Label6.TabIndex = 20
        Me.Label6.Text = "列:"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(8, 113)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(34, 16)
        Me.Label5.TabIndex = 19
        Me.Label5.Text = "行:"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(8, 88)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(120, 16)
        Me.Label4.TabIndex = 18
        Me.Label4.Text = "插入视口在:"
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
        Me.Panel1.TabIndex = 24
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
        Me.lbDesc.Text = "您可以把显示区域分割成独立的可滚动视口。可以横向分成视口行，也可以分成纵向的视口列。"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label7.Font = New System.Drawing.Font("SimSun", 14.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(0, 0)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(47, 19)
        Me.Label7.TabIndex = 2
        Me.Label7.Text = "视图"
        '
        'viewports
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(680, 454)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.FpSpread1)
        Me.Controls.Add(Me.Label3)
        Me.Name = "viewports"
        Me.Text = "viewports"
        CType(Me.FpSpread1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SheetView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

#End Region

End Class
End Namespace
