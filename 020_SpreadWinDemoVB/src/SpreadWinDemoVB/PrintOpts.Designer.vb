Namespace SpreadWinDemoVB
Partial Class PrintOpts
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

    Private WithEvents rbAll As System.Windows.Forms.RadioButton
    Private WithEvents rbSelection As System.Windows.Forms.RadioButton
    Private WithEvents lbRange As System.Windows.Forms.Label
    Private WithEvents ckGrid As System.Windows.Forms.CheckBox
    Private WithEvents ckColumnHeader As System.Windows.Forms.CheckBox
    Private WithEvents ckRowHeader As System.Windows.Forms.CheckBox
    Private WithEvents ckLandscape As System.Windows.Forms.CheckBox
    Private WithEvents btnHeaderFooter As System.Windows.Forms.Button
    Private WithEvents btnPreview As System.Windows.Forms.Button
    Private WithEvents btnPrint As System.Windows.Forms.Button
    Private WithEvents btnClose As System.Windows.Forms.Button

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.Container = Nothing

    Private Sub InitializeComponent()
        Me.rbAll = New System.Windows.Forms.RadioButton
        Me.rbSelection = New System.Windows.Forms.RadioButton
        Me.lbRange = New System.Windows.Forms.Label
        Me.ckGrid = New System.Windows.Forms.CheckBox
        Me.ckColumnHeader = New System.Windows.Forms.CheckBox
        Me.ckRowHeader = New System.Windows.Forms.CheckBox
        Me.ckLandscape = New System.Windows.Forms.CheckBox
        Me.btnHeaderFooter = New System.Windows.Forms.Button
        Me.btnPreview = New System.Windows.Forms.Button
        Me.btnPrint = New System.Windows.Forms.Button
        Me.btnClose = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'rbAll
        '
        Me.rbAll.Location = New System.Drawing.Point(16, 12)
        Me.rbAll.Name = "rbAll"
        Me.rbAll.Size = New System.Drawing.Size(120, 22)
        Me.rbAll.TabIndex = 0
        Me.rbAll.Text = "整个表"
        '
        'rbSelection
        '
        Me.rbSelection.Location = New System.Drawing.Point(16, 38)
        Me.rbSelection.Name = "rbSelection"
        Me.rbSelection.Size = New System.Drawing.Size(120, 22)
        Me.rbSelection.TabIndex = 1
        Me.rbSelection.Text = "选定区域"
        '
        'lbRange
        '
        Me.lbRange.Location = New System.Drawing.Point(140, 40)
        Me.lbRange.Name = "lbRange"
        Me.lbRange.Size = New System.Drawing.Size(130, 20)
        Me.lbRange.TabIndex = 2
        '
        'ckGrid
        '
        Me.ckGrid.Location = New System.Drawing.Point(16, 72)
        Me.ckGrid.Name = "ckGrid"
        Me.ckGrid.Size = New System.Drawing.Size(250, 22)
        Me.ckGrid.TabIndex = 3
        Me.ckGrid.Text = "网格线"
        '
        'ckColumnHeader
        '
        Me.ckColumnHeader.Location = New System.Drawing.Point(16, 98)
        Me.ckColumnHeader.Name = "ckColumnHeader"
        Me.ckColumnHeader.Size = New System.Drawing.Size(250, 22)
        Me.ckColumnHeader.TabIndex = 4
        Me.ckColumnHeader.Text = "列标题"
        '
        'ckRowHeader
        '
        Me.ckRowHeader.Location = New System.Drawing.Point(16, 124)
        Me.ckRowHeader.Name = "ckRowHeader"
        Me.ckRowHeader.Size = New System.Drawing.Size(250, 22)
        Me.ckRowHeader.TabIndex = 5
        Me.ckRowHeader.Text = "行标题"
        '
        'ckLandscape
        '
        Me.ckLandscape.Location = New System.Drawing.Point(16, 150)
        Me.ckLandscape.Name = "ckLandscape"
        Me.ckLandscape.Size = New System.Drawing.Size(250, 22)
        Me.ckLandscape.TabIndex = 6
        Me.ckLandscape.Text = "横向"
        '
        'btnHeaderFooter
        '
        Me.btnHeaderFooter.Location = New System.Drawing.Point(16, 186)
        Me.btnHeaderFooter.Name = "btnHeaderFooter"
        Me.btnHeaderFooter.Size = New System.Drawing.Size(250, 30)
        Me.btnHeaderFooter.TabIndex = 7
        Me.btnHeaderFooter.Text = "页眉/页脚..."
        '
        'btnPreview
        '
        Me.btnPreview.Location = New System.Drawing.Point(16, 228)
        Me.btnPreview.Name = "btnPreview"
        Me.btnPreview.Size = New System.Drawing.Size(80, 30)
        Me.btnPreview.TabIndex = 8
        Me.btnPreview.Text = "预览"
        '
        'btnPrint
        '
        Me.btnPrint.Location = New System.Drawing.Point(101, 228)
        Me.btnPrint.Name = "btnPrint"
        Me.btnPrint.Size = New System.Drawing.Size(80, 30)
        Me.btnPrint.TabIndex = 9
        Me.btnPrint.Text = "打印"
        '
        'btnClose
        '
        Me.btnClose.Location = New System.Drawing.Point(186, 228)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(80, 30)
        Me.btnClose.TabIndex = 10
        Me.btnClose.Text = "关闭"
        '
        'PrintOpts
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(6, 15)
        Me.ClientSize = New System.Drawing.Size(284, 272)
        Me.Controls.Add(Me.rbAll)
        Me.Controls.Add(Me.rbSelection)
        Me.Controls.Add(Me.lbRange)
        Me.Controls.Add(Me.ckGrid)
        Me.Controls.Add(Me.ckColumnHeader)
        Me.Controls.Add(Me.ckRowHeader)
        Me.Controls.Add(Me.ckLandscape)
        Me.Controls.Add(Me.btnHeaderFooter)
        Me.Controls.Add(Me.btnPreview)
        Me.Controls.Add(Me.btnPrint)
        Me.Controls.Add(Me.btnClose)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "PrintOpts"
        Me.ShowInTaskbar = False
        Me.Text = "打印"
        Me.ResumeLayout(False)

    End Sub

#End Region

End Class
End Namespace
