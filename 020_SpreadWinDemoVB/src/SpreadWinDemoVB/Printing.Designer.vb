Namespace SpreadWinDemoVB
Partial Class Printing
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    Friend fpSpread1 As FarPoint.Win.Spread.FpSpread
    Dim fpSpread1_Sheet1 As FarPoint.Win.Spread.SheetView
    Private WithEvents button1 As System.Windows.Forms.Button
    Private WithEvents button2 As System.Windows.Forms.Button
    Private WithEvents button3 As System.Windows.Forms.Button
    Private WithEvents Panel1 As System.Windows.Forms.Panel
    Private WithEvents lbDesc As System.Windows.Forms.Label
    Private WithEvents Label2 As System.Windows.Forms.Label

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.Container = Nothing

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Printing))
        Me.fpSpread1 = New FarPoint.Win.Spread.FpSpread
        Me.fpSpread1_Sheet1 = New FarPoint.Win.Spread.SheetView
        Me.button1 = New System.Windows.Forms.Button
        Me.button2 = New System.Windows.Forms.Button
        Me.button3 = New System.Windows.Forms.Button
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.lbDesc = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        CType(Me.fpSpread1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.fpSpread1_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'fpSpread1
        '
        Me.fpSpread1.About = "4.0.2000.2005"
        Me.fpSpread1.AccessibleDescription = ""
        Me.fpSpread1.Location = New System.Drawing.Point(14, 135)
        Me.fpSpread1.Name = "fpSpread1"
        Me.fpSpread1.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.fpSpread1_Sheet1})
        Me.fpSpread1.Size = New System.Drawing.Size(653, 268)
        Me.fpSpread1.TabIndex = 1
        '
        'fpSpread1_Sheet1
        '
        Me.fpSpread1_Sheet1.Reset()
        Me.fpSpread1_Sheet1.SheetName = "Sheet1"
        '
        'button1
        '
        Me.button1.Location = New System.Drawing.Point(13, 410)
        Me.button1.Name = "button1"
        Me.button1.Size = New System.Drawing.Size(115, 37)
        Me.button1.TabIndex = 2
        Me.button1.Text = "清除数据"
        '
        'button2
        '
        Me.button2.Location = New System.Drawing.Point(253, 410)
        Me.button2.Name = "button2"
        Me.button2.Size = New System.Drawing.Size(135, 37)
        Me.button2.TabIndex = 3
        Me.button2.Text = "加载示例数据"
        '
        'button3
        '
        Me.button3.Location = New System.Drawing.Point(512, 410)
        Me.button3.Name = "button3"
        Me.button3.Size = New System.Drawing.Size(154, 37)
        Me.button3.TabIndex = 4
        Me.button3.Text = "打印"
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.Lavender
        Me.Panel1.Controls.Add(Me.lbDesc)
        Me.Panel1.Controls.Add(Me.Label2)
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
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label2.Font = New System.Drawing.Font("宋体", 14.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(0, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(95, 29)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "打印"
        '
        'Printing
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(6, 15)
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(594, 457)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.button3)
        Me.Controls.Add(Me.button2)
        Me.Controls.Add(Me.button1)
        Me.Controls.Add(Me.fpSpread1)
        Me.Name = "Printing"
        Me.Text = "打印"
        CType(Me.fpSpread1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.fpSpread1_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

#End Region

End Class
End Namespace
