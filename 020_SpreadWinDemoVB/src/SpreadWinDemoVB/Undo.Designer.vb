Namespace SpreadWinDemoVB
    Partial Class Undo
        Inherits System.Windows.Forms.Form
        Private fpSpread1_Sheet1 As FarPoint.Win.Spread.SheetView
        Friend Label5 As System.Windows.Forms.Label
        Friend Label4 As System.Windows.Forms.Label
        Friend Label3 As System.Windows.Forms.Label
        Friend Label2 As System.Windows.Forms.Label
        Friend Label1 As System.Windows.Forms.Label
        Private FpSpread1 As FarPoint.Win.Spread.FpSpread
        Private WithEvents button6 As System.Windows.Forms.Button
        Private WithEvents Panel1 As System.Windows.Forms.Panel
        Private WithEvents lbDesc As System.Windows.Forms.Label
        Private WithEvents Label6 As System.Windows.Forms.Label
        '窗体重写 Dispose，以清理组件列表。
        Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
            If disposing Then
                If Not (components Is Nothing) Then
                    components.Dispose()
                End If
            End If
            MyBase.Dispose(disposing)
        End Sub
        Private components As System.ComponentModel.Container = Nothing
        Private Sub InitializeComponent()
            Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Undo))
            Me.FpSpread1 = New FarPoint.Win.Spread.FpSpread
            Me.fpSpread1_Sheet1 = New FarPoint.Win.Spread.SheetView
            Me.Label5 = New System.Windows.Forms.Label
            Me.Label4 = New System.Windows.Forms.Label
            Me.Label3 = New System.Windows.Forms.Label
            Me.Label2 = New System.Windows.Forms.Label
            Me.Label1 = New System.Windows.Forms.Label
            Me.button6 = New System.Windows.Forms.Button
            Me.Panel1 = New System.Windows.Forms.Panel
            Me.lbDesc = New System.Windows.Forms.Label
            Me.Label6 = New System.Windows.Forms.Label
            CType(Me.FpSpread1, System.ComponentModel.ISupportInitialize).BeginInit()
            CType(Me.fpSpread1_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
            Me.Panel1.SuspendLayout()
            Me.SuspendLayout()
            '
            'FpSpread1
            '
            Me.FpSpread1.About = "4.0.2000.2005"
            Me.FpSpread1.AccessibleDescription = ""
            Me.FpSpread1.Location = New System.Drawing.Point(14, 136)
            Me.FpSpread1.Name = "FpSpread1"
            Me.FpSpread1.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.fpSpread1_Sheet1})
            Me.FpSpread1.Size = New System.Drawing.Size(873, 294)
            Me.FpSpread1.TabIndex = 0
            '
            'fpSpread1_Sheet1
            '
            Me.fpSpread1_Sheet1.Reset()
            Me.fpSpread1_Sheet1.SheetName = "Sheet1"
            '
            'Label5
            '
            Me.Label5.Location = New System.Drawing.Point(743, 434)
            Me.Label5.Name = "Label5"
            Me.Label5.Size = New System.Drawing.Size(144, 64)
            Me.Label5.TabIndex = 21
            Me.Label5.Text = "拖拽 A 列到分组栏然后单击按钮"
            '
            'Label4
            '
            Me.Label4.Location = New System.Drawing.Point(570, 434)
            Me.Label4.Name = "Label4"
            Me.Label4.Size = New System.Drawing.Size(152, 59)
            Me.Label4.TabIndex = 19
            Me.Label4.Text = "改变工作表的名称，然后单击按钮"
            '
            'Label3
            '
            Me.Label3.Location = New System.Drawing.Point(386, 434)
            Me.Label3.Name = "Label3"
            Me.Label3.Size = New System.Drawing.Size(153, 59)
            Me.Label3.TabIndex = 17
            Me.Label3.Text = "改变单元格 A 中的文字，然后单击按钮"
            '
            'Label2
            '
            Me.Label2.Location = New System.Drawing.Point(203, 434)
            Me.Label2.Name = "Label2"
            Me.Label2.Size = New System.Drawing.Size(151, 48)
            Me.Label2.TabIndex = 15
            Me.Label2.Text = "排序第一列，然后单击按钮"
            '
            'Label1
            '
            Me.Label1.Location = New System.Drawing.Point(11, 434)
            Me.Label1.Name = "Label1"
            Me.Label1.Size = New System.Drawing.Size(144, 48)
            Me.Label1.TabIndex = 13
            Me.Label1.Text = "移动 A 列然后单击撤销按钮"
            '
            'button6
            '
            Me.button6.Location = New System.Drawing.Point(334, 496)
            Me.button6.Name = "button6"
            Me.button6.Size = New System.Drawing.Size(183, 39)
            Me.button6.TabIndex = 22
            Me.button6.Text = "撤消"
            '
            'Panel1
            '
            Me.Panel1.BackColor = System.Drawing.Color.Lavender
            Me.Panel1.Controls.Add(Me.lbDesc)
            Me.Panel1.Controls.Add(Me.Label6)
            Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
            Me.Panel1.Location = New System.Drawing.Point(0, 0)
            Me.Panel1.Name = "Panel1"
            Me.Panel1.Size = New System.Drawing.Size(758, 115)
            Me.Panel1.TabIndex = 24
            '
            'lbDesc
            '
            Me.lbDesc.Dock = System.Windows.Forms.DockStyle.Top
            Me.lbDesc.Font = New System.Drawing.Font("宋体", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
            Me.lbDesc.Location = New System.Drawing.Point(0, 29)
            Me.lbDesc.Name = "lbDesc"
            Me.lbDesc.Padding = New System.Windows.Forms.Padding(0, 5, 0, 0)
            Me.lbDesc.Size = New System.Drawing.Size(758, 88)
            Me.lbDesc.TabIndex = 6
            Me.lbDesc.Text = resources.GetString("lbDesc.Text")
            '
            'Label6
            '
            Me.Label6.AutoSize = True
            Me.Label6.Dock = System.Windows.Forms.DockStyle.Top
            Me.Label6.Font = New System.Drawing.Font("宋体", 14.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
            Me.Label6.Location = New System.Drawing.Point(0, 0)
            Me.Label6.Name = "Label6"
            Me.Label6.Size = New System.Drawing.Size(137, 29)
            Me.Label6.TabIndex = 2
            Me.Label6.Text = "撤消/重复"
            '
            'Undo
            '
            Me.AutoScaleBaseSize = New System.Drawing.Size(6, 15)
            Me.BackColor = System.Drawing.Color.White
            Me.ClientSize = New System.Drawing.Size(758, 485)
            Me.Controls.Add(Me.Panel1)
            Me.Controls.Add(Me.button6)
            Me.Controls.Add(Me.Label5)
            Me.Controls.Add(Me.Label4)
            Me.Controls.Add(Me.Label3)
            Me.Controls.Add(Me.Label2)
            Me.Controls.Add(Me.Label1)
            Me.Controls.Add(Me.FpSpread1)
            Me.Name = "Undo"
            Me.Text = "撤消"
            CType(Me.FpSpread1, System.ComponentModel.ISupportInitialize).EndInit()
            CType(Me.fpSpread1_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
            Me.Panel1.ResumeLayout(False)
            Me.Panel1.PerformLayout()
            Me.ResumeLayout(False)

        End Sub
    End Class
End Namespace
