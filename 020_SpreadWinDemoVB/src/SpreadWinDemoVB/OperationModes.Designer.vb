Namespace SpreadWinDemoVB
Partial Class OperationModes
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
    Private WithEvents Panel1 As System.Windows.Forms.Panel
    Private WithEvents Label2 As System.Windows.Forms.Label
    Private WithEvents Label1 As System.Windows.Forms.Label
    Private WithEvents cbMode As System.Windows.Forms.ComboBox

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.Container = Nothing

    Private Sub InitializeComponent()
        Me.fpSpread1 = New FarPoint.Win.Spread.FpSpread
        Me.fpSpread1_Sheet1 = New FarPoint.Win.Spread.SheetView
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.cbMode = New System.Windows.Forms.ComboBox
        CType(Me.fpSpread1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.fpSpread1_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'fpSpread1
        '
        Me.fpSpread1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.fpSpread1.Location = New System.Drawing.Point(14, 90)
        Me.fpSpread1.Name = "fpSpread1"
        Me.fpSpread1.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.fpSpread1_Sheet1})
        Me.fpSpread1.Size = New System.Drawing.Size(653, 355)
        Me.fpSpread1.TabIndex = 1
        '
        'fpSpread1_Sheet1
        '
        Me.fpSpread1_Sheet1.Reset()
        Me.fpSpread1_Sheet1.SheetName = "Customers"
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.Lavender
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(681, 40)
        Me.Panel1.TabIndex = 24
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label2.Font = New System.Drawing.Font("宋体", 14.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Name = "Label2"
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "操作模式"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(14, 56)
        Me.Label1.Name = "Label1"
        Me.Label1.TabIndex = 3
        Me.Label1.Text = "操作模式:"
        '
        'cbMode
        '
        Me.cbMode.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbMode.Location = New System.Drawing.Point(110, 52)
        Me.cbMode.Name = "cbMode"
        Me.cbMode.Size = New System.Drawing.Size(180, 23)
        Me.cbMode.TabIndex = 4
        '
        'OperationModes
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(6, 15)
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(681, 457)
        Me.Controls.Add(Me.fpSpread1)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.cbMode)
        Me.Controls.Add(Me.Panel1)
        Me.Name = "OperationModes"
        Me.Text = "操作模式"
        CType(Me.fpSpread1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.fpSpread1_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

#End Region

End Class
End Namespace
