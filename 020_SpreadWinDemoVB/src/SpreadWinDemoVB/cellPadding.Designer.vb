Namespace SpreadWinDemoVB
Partial Public Class cellPadding
    Inherits System.Windows.Forms.Form
    Private components As System.ComponentModel.IContainer = Nothing
    Friend FpSpread1 As FarPoint.Win.Spread.FpSpread
    Friend SheetView1 As FarPoint.Win.Spread.SheetView
    Private panel1 As System.Windows.Forms.Panel
    Friend Label2 As System.Windows.Forms.Label
    Friend Label1 As System.Windows.Forms.Label
    Private groupBox1 As System.Windows.Forms.GroupBox
    Private nrBottom As System.Windows.Forms.NumericUpDown
    Private nrRight As System.Windows.Forms.NumericUpDown
    Private nrLeft As System.Windows.Forms.NumericUpDown
    Private nrTop As System.Windows.Forms.NumericUpDown
    Private label7 As System.Windows.Forms.Label
    Private label6 As System.Windows.Forms.Label
    Private label4 As System.Windows.Forms.Label
    Private label5 As System.Windows.Forms.Label

    ''' <summary>
    ''' 清理所有正在使用的资源。
    ''' </summary>
    ''' <param name="disposing">如果应释放托管资源，为 true；否则为 false。</param>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso (Not components Is Nothing) Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    #Region "Windows 窗体设计器生成的代码"

    '''<summary>
    '''设计器支持所需的方法 - 不要使用代码编辑器修改
    '''此方法的内容。
    '''</summary>
    Private Sub InitializeComponent()
        Me.FpSpread1 = New FarPoint.Win.Spread.FpSpread()
        Me.SheetView1 = New FarPoint.Win.Spread.SheetView()
        Me.panel1 = New System.Windows.Forms.Panel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.groupBox1 = New System.Windows.Forms.GroupBox()
        Me.label5 = New System.Windows.Forms.Label()
        Me.nrBottom = New System.Windows.Forms.NumericUpDown()
        Me.nrRight = New System.Windows.Forms.NumericUpDown()
        Me.nrLeft = New System.Windows.Forms.NumericUpDown()
        Me.nrTop = New System.Windows.Forms.NumericUpDown()
        Me.label7 = New System.Windows.Forms.Label()
        Me.label6 = New System.Windows.Forms.Label()
        Me.label4 = New System.Windows.Forms.Label()
        CType(Me.FpSpread1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SheetView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.panel1.SuspendLayout()
        Me.groupBox1.SuspendLayout()
        CType(Me.nrBottom, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nrRight, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nrLeft, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nrTop, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        ' 
        ' FpSpread1
        ' 
        Me.FpSpread1.AccessibleDescription = ""
        Me.FpSpread1.Location = New System.Drawing.Point(25, 147)
        Me.FpSpread1.Margin = New System.Windows.Forms.Padding(2)
        Me.FpSpread1.Name = "FpSpread1"
        Me.FpSpread1.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.SheetView1})
        Me.FpSpread1.Size = New System.Drawing.Size(665, 338)
        Me.FpSpread1.TabIndex = 27
        ' 
        ' SheetView1
        ' 
        Me.SheetView1.Reset()
        Me.SheetView1.SheetName = "Sheet1"
        ' 
        ' panel1
        ' 
        Me.panel1.BackColor = System.Drawing.Color.Lavender
        Me.panel1.Controls.Add(Me.Label1)
        Me.panel1.Controls.Add(Me.Label2)
        Me.panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.panel1.Location = New System.Drawing.Point(0, 0)
        Me.panel1.Margin = New System.Windows.Forms.Padding(2)
        Me.panel1.Name = "panel1"
        Me.panel1.Size = New System.Drawing.Size(891, 128)
        Me.panel1.TabIndex = 28
        ' 
        ' Label1
        ' 
        Me.Label1.Font = New System.Drawing.Font("宋体", 13.8F, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(42, 7)
        Me.Label1.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(216, 23)
        Me.Label1.TabIndex = 25
        Me.Label1.Text = "单元格边框"
        ' 
        ' Label2
        ' 
        Me.Label2.Font = New System.Drawing.Font("宋体", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(44, 46)
        Me.Label2.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(568, 32)
        Me.Label2.TabIndex = 24
        Me.Label2.Text = "您可以为每个单元格单独设置内边距，选择一个单元格，设置查看效果。"
        ' 
        ' groupBox1
        ' 
        Me.groupBox1.Controls.Add(Me.label5)
        Me.groupBox1.Controls.Add(Me.nrBottom)
        Me.groupBox1.Controls.Add(Me.nrRight)
        Me.groupBox1.Controls.Add(Me.nrLeft)
        Me.groupBox1.Controls.Add(Me.nrTop)
        Me.groupBox1.Controls.Add(Me.label7)
        Me.groupBox1.Controls.Add(Me.label6)
        Me.groupBox1.Controls.Add(Me.label4)
        Me.groupBox1.Location = New System.Drawing.Point(713, 147)
        Me.groupBox1.Name = "groupBox1"
        Me.groupBox1.Size = New System.Drawing.Size(153, 153)
        Me.groupBox1.TabIndex = 29
        Me.groupBox1.TabStop = False
        Me.groupBox1.Text = "设置活动单元格的边距"
        ' 
        ' label5
        ' 
        Me.label5.AutoSize = True
        Me.label5.Location = New System.Drawing.Point(8, 119)
        Me.label5.Name = "label5"
        Me.label5.Size = New System.Drawing.Size(43, 13)
        Me.label5.TabIndex = 10
        Me.label5.Text = "下:"
        ' 
        ' nrBottom
        ' 
        Me.nrBottom.Location = New System.Drawing.Point(57, 117)
        Me.nrBottom.Maximum = New Decimal(New Integer() {9999, 0, 0, 0})
        Me.nrBottom.Name = "nrBottom"
        Me.nrBottom.Size = New System.Drawing.Size(55, 20)
        Me.nrBottom.TabIndex = 9
        AddHandler Me.nrBottom.ValueChanged, AddressOf Me.nrBottom_ValueChanged
        ' 
        ' nrRight
        ' 
        Me.nrRight.Location = New System.Drawing.Point(57, 87)
        Me.nrRight.Maximum = New Decimal(New Integer() {9999, 0, 0, 0})
        Me.nrRight.Name = "nrRight"
        Me.nrRight.Size = New System.Drawing.Size(55, 20)
        Me.nrRight.TabIndex = 8
        AddHandler Me.nrRight.ValueChanged, AddressOf Me.nrRight_ValueChanged
        ' 
        ' nrLeft
        ' 
        Me.nrLeft.Location = New System.Drawing.Point(57, 56)
        Me.nrLeft.Maximum = New Decimal(New Integer() {9999, 0, 0, 0})
        Me.nrLeft.Name = "nrLeft"
        Me.nrLeft.Size = New System.Drawing.Size(55, 20)
        Me.nrLeft.TabIndex = 7
        AddHandler Me.nrLeft.ValueChanged, AddressOf Me.nrLeft_ValueChanged
        ' 
        ' nrTop
        ' 
        Me.nrTop.Location = New System.Drawing.Point(57, 24)
        Me.nrTop.Maximum = New Decimal(New Integer() {9999, 0, 0, 0})
        Me.nrTop.Name = "nrTop"
        Me.nrTop.Size = New System.Drawing.Size(55, 20)
        Me.nrTop.TabIndex = 6
        AddHandler Me.nrTop.ValueChanged, AddressOf Me.nrTop_ValueChanged
        ' 
        ' label7
        ' 
        Me.label7.AutoSize = True
        Me.label7.Location = New System.Drawing.Point(8, 89)
        Me.label7.Name = "label7"
        Me.label7.Size = New System.Drawing.Size(35, 13)
        Me.label7.TabIndex = 5
        Me.label7.Text = "右:"
        ' 
        ' label6
        ' 
        Me.label6.AutoSize = True
        Me.label6.Location = New System.Drawing.Point(8, 57)
        Me.label6.Name = "label6"
        Me.label6.Size = New System.Drawing.Size(28, 13)
        Me.label6.TabIndex = 4
        Me.label6.Text = "左:"
        ' 
        ' label4
        ' 
        Me.label4.AutoSize = True
        Me.label4.Location = New System.Drawing.Point(7, 26)
        Me.label4.Name = "label4"
        Me.label4.Size = New System.Drawing.Size(29, 13)
        Me.label4.TabIndex = 2
        Me.label4.Text = "上:"
        ' 
        ' cellPadding
        ' 
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6F, 13F)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(891, 496)
        Me.Controls.Add(Me.groupBox1)
        Me.Controls.Add(Me.panel1)
        Me.Controls.Add(Me.FpSpread1)
        Me.Margin = New System.Windows.Forms.Padding(2)
        Me.Name = "cellPadding"
        Me.Text = "单元格边框"
        AddHandler Me.Load, AddressOf Me.cellPadding_Load
        CType(Me.FpSpread1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SheetView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.panel1.ResumeLayout(False)
        Me.groupBox1.ResumeLayout(False)
        Me.groupBox1.PerformLayout()
        CType(Me.nrBottom, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nrRight, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nrLeft, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nrTop, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    #End Region
End Class
End Namespace
