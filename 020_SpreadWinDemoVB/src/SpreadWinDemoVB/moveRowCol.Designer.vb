Namespace SpreadWinDemoVB
Partial Class moveRowCol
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents FpSpread1 As FarPoint.Win.Spread.FpSpread
    Friend WithEvents SheetView1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents ckRowMove As System.Windows.Forms.CheckBox
    Private WithEvents Panel1 As System.Windows.Forms.Panel
    Private WithEvents lbDesc As System.Windows.Forms.Label
    Private WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents ckAllowMultiColumnMove As System.Windows.Forms.CheckBox
    Friend WithEvents ckAllowMultiRowMov As System.Windows.Forms.CheckBox
    Friend WithEvents ckColMove As System.Windows.Forms.CheckBox

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(moveRowCol))
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.ckRowMove = New System.Windows.Forms.CheckBox
        Me.ckColMove = New System.Windows.Forms.CheckBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.FpSpread1 = New FarPoint.Win.Spread.FpSpread
        Me.SheetView1 = New FarPoint.Win.Spread.SheetView
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.lbDesc = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.ckAllowMultiRowMov = New System.Windows.Forms.CheckBox
        Me.ckAllowMultiColumnMove = New System.Windows.Forms.CheckBox
        Me.GroupBox1.SuspendLayout()
        CType(Me.FpSpread1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SheetView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.ckRowMove)
        Me.GroupBox1.Controls.Add(Me.ckAllowMultiColumnMove)
        Me.GroupBox1.Controls.Add(Me.ckAllowMultiRowMov)
        Me.GroupBox1.Controls.Add(Me.ckColMove)
        Me.GroupBox1.ForeColor = System.Drawing.Color.Black
        Me.GroupBox1.Location = New System.Drawing.Point(607, 174)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(211, 157)
        Me.GroupBox1.TabIndex = 23
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "移动行/列"
        '
        'ckRowMove
        '
        Me.ckRowMove.Checked = True
        Me.ckRowMove.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ckRowMove.Location = New System.Drawing.Point(10, 28)
        Me.ckRowMove.Name = "ckRowMove"
        Me.ckRowMove.Size = New System.Drawing.Size(195, 27)
        Me.ckRowMove.TabIndex = 16
        Me.ckRowMove.Text = "允许行移动"
        '
        'ckColMove
        '
        Me.ckColMove.Checked = True
        Me.ckColMove.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ckColMove.Location = New System.Drawing.Point(10, 55)
        Me.ckColMove.Name = "ckColMove"
        Me.ckColMove.Size = New System.Drawing.Size(195, 28)
        Me.ckColMove.TabIndex = 17
        Me.ckColMove.Text = "允许列移动"
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("宋体", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(14, 130)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(759, 41)
        Me.Label2.TabIndex = 20
        Me.Label2.Text = resources.GetString("Label2.Text")
        '
        'FpSpread1
        '
        Me.FpSpread1.AccessibleDescription = ""
        Me.FpSpread1.Location = New System.Drawing.Point(14, 174)
        Me.FpSpread1.Name = "FpSpread1"
        Me.FpSpread1.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.SheetView1})
        Me.FpSpread1.Size = New System.Drawing.Size(586, 369)
        Me.FpSpread1.TabIndex = 21
        '
        'SheetView1
        '
        Me.SheetView1.Reset()
        Me.SheetView1.SheetName = "Sheet1"
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.Lavender
        Me.Panel1.Controls.Add(Me.lbDesc)
        Me.Panel1.Controls.Add(Me.Label3)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(884, 115)
        Me.Panel1.TabIndex = 24
        '
        'lbDesc
        '
        Me.lbDesc.Dock = System.Windows.Forms.DockStyle.Top
        Me.lbDesc.Font = New System.Drawing.Font("宋体", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbDesc.Location = New System.Drawing.Point(0, 30)
        Me.lbDesc.Name = "lbDesc"
        Me.lbDesc.Padding = New System.Windows.Forms.Padding(0, 5, 0, 0)
        Me.lbDesc.Size = New System.Drawing.Size(884, 88)
        Me.lbDesc.TabIndex = 6
        Me.lbDesc.Text = "你能够让用户拖拽行和列 "
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label3.Font = New System.Drawing.Font("宋体", 14.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(0, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(306, 30)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "移动行和列"
        '
        'ckAllowMultiRowMov
        '
        Me.ckAllowMultiRowMov.Checked = True
        Me.ckAllowMultiRowMov.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ckAllowMultiRowMov.Location = New System.Drawing.Point(10, 79)
        Me.ckAllowMultiRowMov.Name = "ckAllowMultiRowMov"
        Me.ckAllowMultiRowMov.Size = New System.Drawing.Size(195, 40)
        Me.ckAllowMultiRowMov.TabIndex = 17
        Me.ckAllowMultiRowMov.Text = "允许多行移动"
        '
        'ckAllowMultiColumnMove
        '
        Me.ckAllowMultiColumnMove.Checked = True
        Me.ckAllowMultiColumnMove.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ckAllowMultiColumnMove.Location = New System.Drawing.Point(10, 114)
        Me.ckAllowMultiColumnMove.Name = "ckAllowMultiColumnMove"
        Me.ckAllowMultiColumnMove.Size = New System.Drawing.Size(195, 28)
        Me.ckAllowMultiColumnMove.TabIndex = 17
        Me.ckAllowMultiColumnMove.Text = "允许多列移动"
        '
        'moveRowCol
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(6, 15)
        Me.ClientSize = New System.Drawing.Size(884, 563)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.FpSpread1)
        Me.Controls.Add(Me.GroupBox1)
        Me.Name = "moveRowCol"
        Me.Text = "moveRowCol"
        Me.GroupBox1.ResumeLayout(False)
        CType(Me.FpSpread1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SheetView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

#End Region

End Class
End Namespace
