Namespace SpreadWinDemoVB
Partial Public Class getvalues
	Inherits System.Windows.Forms.Form
	Private WithEvents button1 As System.Windows.Forms.Button
	Private WithEvents fpSpread1 As FarPoint.Win.Spread.FpSpread
	Private fpSpread1_Sheet1 As FarPoint.Win.Spread.SheetView
	Private WithEvents fpSpread2 As FarPoint.Win.Spread.FpSpread
	Private fpSpread2_Sheet1 As FarPoint.Win.Spread.SheetView
	Private WithEvents Panel1 As System.Windows.Forms.Panel
	Private WithEvents lbDesc As System.Windows.Forms.Label
	Private WithEvents Label2 As System.Windows.Forms.Label
    '''<summary>
    '''Required designer variable.
    '''</summary>
    Private components As System.ComponentModel.Container = Nothing

    '''<summary>
    '''Clean up any resources being used.
    '''</summary>
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

#Region "Windows Form Designer generated code"
    '''<summary>
    '''Required method for Designer support - do not modify
    '''the contents of this method with the code editor.
    '''</summary>
    Private Sub InitializeComponent()
        Me.button1 = New System.Windows.Forms.Button
        Me.fpSpread1 = New FarPoint.Win.Spread.FpSpread
        Me.fpSpread1_Sheet1 = New FarPoint.Win.Spread.SheetView
        Me.fpSpread2 = New FarPoint.Win.Spread.FpSpread
        Me.fpSpread2_Sheet1 = New FarPoint.Win.Spread.SheetView
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.lbDesc = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        CType(Me.fpSpread1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.fpSpread1_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.fpSpread2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.fpSpread2_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'button1
        '
        Me.button1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.button1.Location = New System.Drawing.Point(663, 117)
        Me.button1.Name = "button1"
        Me.button1.Size = New System.Drawing.Size(90, 26)
        Me.button1.TabIndex = 3
        Me.button1.Text = "更新"
        '
        'fpSpread1
        '
        Me.fpSpread1.About = "4.0.2000.2005"
        Me.fpSpread1.AccessibleDescription = ""
        Me.fpSpread1.Location = New System.Drawing.Point(14, 150)
        Me.fpSpread1.Name = "fpSpread1"
        Me.fpSpread1.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.fpSpread1_Sheet1})
        Me.fpSpread1.Size = New System.Drawing.Size(659, 395)
        Me.fpSpread1.TabIndex = 6
        '
        'fpSpread1_Sheet1
        '
        Me.fpSpread1_Sheet1.Reset()
        Me.fpSpread1_Sheet1.SheetName = "Sheet1"
        '
        'fpSpread2
        '
        Me.fpSpread2.About = "4.0.2000.2005"
        Me.fpSpread2.AccessibleDescription = ""
        Me.fpSpread2.Location = New System.Drawing.Point(668, 150)
        Me.fpSpread2.Name = "fpSpread2"
        Me.fpSpread2.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.fpSpread2_Sheet1})
        Me.fpSpread2.Size = New System.Drawing.Size(240, 395)
        Me.fpSpread2.TabIndex = 5
        '
        'fpSpread2_Sheet1
        '
        Me.fpSpread2_Sheet1.Reset()
        Me.fpSpread2_Sheet1.SheetName = "Sheet1"
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.Lavender
        Me.Panel1.Controls.Add(Me.lbDesc)
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(768, 115)
        Me.Panel1.TabIndex = 24
        '
        'lbDesc
        '
        Me.lbDesc.Dock = System.Windows.Forms.DockStyle.Top
        Me.lbDesc.Font = New System.Drawing.Font("宋体", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbDesc.Location = New System.Drawing.Point(0, 29)
        Me.lbDesc.Name = "lbDesc"
        Me.lbDesc.Padding = New System.Windows.Forms.Padding(0, 5, 0, 0)
        Me.lbDesc.Size = New System.Drawing.Size(768, 88)
        Me.lbDesc.TabIndex = 6
        Me.lbDesc.Text = "Spread 可以很方便的从绑定和非绑定数据源获取数据。在下面添加数据，并按更新按钮。数据将会同时出现在右边的 Spread 中。"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label2.Font = New System.Drawing.Font("宋体", 14.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(0, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(111, 29)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "未绑定"
        '
        'getvalues
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(6, 15)
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(768, 508)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.fpSpread1)
        Me.Controls.Add(Me.fpSpread2)
        Me.Controls.Add(Me.button1)
        Me.Name = "getvalues"
        Me.Text = "getvalues"
        CType(Me.fpSpread1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.fpSpread1_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.fpSpread2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.fpSpread2_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
#End Region

End Class
End Namespace
