Imports FarPoint.Win.Spread

Namespace SpreadWinDemoVB
Partial Class AutoComplete
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(AutoComplete))
        Me.fpSpread1 = New FarPoint.Win.Spread.FpSpread
        Me.SheetView1 = New FarPoint.Win.Spread.SheetView
        Me.Label6 = New System.Windows.Forms.Label
        Me.lbCustom = New System.Windows.Forms.ListBox
        Me.cbColumn = New System.Windows.Forms.ComboBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.cbAutoCompleteMode = New System.Windows.Forms.ComboBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.cbAutofillSource = New System.Windows.Forms.ComboBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.lbDesc = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        CType(Me.fpSpread1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SheetView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'fpSpread1
        '
        Me.fpSpread1.About = "4.0.2000.2005"
        Me.fpSpread1.AccessibleDescription = ""
        Me.fpSpread1.Location = New System.Drawing.Point(9, 139)
        Me.fpSpread1.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.fpSpread1.Name = "fpSpread1"
        Me.fpSpread1.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.SheetView1})
        Me.fpSpread1.Size = New System.Drawing.Size(799, 249)
        Me.fpSpread1.TabIndex = 6
        '
        'SheetView1
        '
        Me.SheetView1.Reset()
        Me.SheetView1.SheetName = "Sheet1"
        '  	Formulas and custom names must be loaded with R1C1 reference style
        Me.SheetView1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.SheetView1.PrintInfo.ZoomFactor = 1.0!
        Me.SheetView1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(619, 402)
        Me.Label6.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(145, 17)
        Me.Label6.TabIndex = 15
        Me.Label6.Text = "自定义源项目:"
        '
        'lbCustom
        '
        Me.lbCustom.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.lbCustom.FormattingEnabled = True
        Me.lbCustom.ItemHeight = 16
        Me.lbCustom.Location = New System.Drawing.Point(623, 422)
        Me.lbCustom.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.lbCustom.Name = "lbCustom"
        Me.lbCustom.Size = New System.Drawing.Size(185, 116)
        Me.lbCustom.TabIndex = 16
        '
        'cbColumn
        '
        Me.cbColumn.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbColumn.FormattingEnabled = True
        Me.cbColumn.Location = New System.Drawing.Point(167, 471)
        Me.cbColumn.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.cbColumn.Name = "cbColumn"
        Me.cbColumn.Size = New System.Drawing.Size(172, 24)
        Me.cbColumn.TabIndex = 22
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(44, 471)
        Me.Label5.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(114, 17)
        Me.Label5.TabIndex = 21
        Me.Label5.Text = "应用到列:"
        '
        'cbAutoCompleteMode
        '
        Me.cbAutoCompleteMode.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbAutoCompleteMode.FormattingEnabled = True
        Me.cbAutoCompleteMode.Location = New System.Drawing.Point(165, 426)
        Me.cbAutoCompleteMode.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.cbAutoCompleteMode.Name = "cbAutoCompleteMode"
        Me.cbAutoCompleteMode.Size = New System.Drawing.Size(236, 24)
        Me.cbAutoCompleteMode.TabIndex = 20
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(16, 430)
        Me.Label4.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(139, 17)
        Me.Label4.TabIndex = 19
        Me.Label4.Text = "自动完成模式:"
        '
        'cbAutofillSource
        '
        Me.cbAutofillSource.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbAutofillSource.FormattingEnabled = True
        Me.cbAutofillSource.Location = New System.Drawing.Point(165, 393)
        Me.cbAutofillSource.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.cbAutofillSource.Name = "cbAutofillSource"
        Me.cbAutofillSource.Size = New System.Drawing.Size(328, 24)
        Me.cbAutofillSource.TabIndex = 18
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(16, 396)
        Me.Label3.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(141, 17)
        Me.Label3.TabIndex = 17
        Me.Label3.Text = "自动填充数据源:"
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.Lavender
        Me.Panel1.Controls.Add(Me.lbDesc)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(868, 123)
        Me.Panel1.TabIndex = 23
        '
        'lbDesc
        '
        Me.lbDesc.Dock = System.Windows.Forms.DockStyle.Top
        Me.lbDesc.Font = New System.Drawing.Font("宋体", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbDesc.Location = New System.Drawing.Point(0, 29)
        Me.lbDesc.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lbDesc.Name = "lbDesc"
        Me.lbDesc.Padding = New System.Windows.Forms.Padding(0, 6, 0, 0)
        Me.lbDesc.Size = New System.Drawing.Size(868, 94)
        Me.lbDesc.TabIndex = 6
        Me.lbDesc.Text = resources.GetString("lbDesc.Text")
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label1.Font = New System.Drawing.Font("宋体", 14.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(0, 0)
        Me.Label1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(172, 29)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "自动完成"
        '
        'AutoComplete
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(868, 667)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.cbColumn)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.cbAutoCompleteMode)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.cbAutofillSource)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.lbCustom)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.fpSpread1)
        Me.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.Name = "AutoComplete"
        Me.Text = "autoComplete"
        CType(Me.fpSpread1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SheetView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Private WithEvents cbColumn As System.Windows.Forms.ComboBox
    Private WithEvents cbAutoCompleteMode As System.Windows.Forms.ComboBox
    Private WithEvents cbAutofillSource As System.Windows.Forms.ComboBox
    Private fpSpread1 As FarPoint.Win.Spread.FpSpread
    Private SheetView1 As FarPoint.Win.Spread.SheetView
    Private Label6 As System.Windows.Forms.Label
    Private lbCustom As System.Windows.Forms.ListBox
    Private Label5 As System.Windows.Forms.Label
    Private Label4 As System.Windows.Forms.Label
    Private Label3 As System.Windows.Forms.Label
    Private Panel1 As System.Windows.Forms.Panel
    Private lbDesc As System.Windows.Forms.Label
    Private Label1 As System.Windows.Forms.Label
End Class
End Namespace
