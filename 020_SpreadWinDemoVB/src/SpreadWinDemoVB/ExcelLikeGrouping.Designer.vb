Namespace SpreadWinDemoVB
Partial Public Class ExcelLikeGrouping
Inherits System.Windows.Forms.Form
    Private components As System.ComponentModel.IContainer = Nothing

    Protected Overloads Overrides Sub Dispose(disposing As Boolean)
        If disposing AndAlso (components IsNot Nothing) Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

#Region "Windows Form Designer generated code"

    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ExcelLikeGrouping))
        Me.fpSpread1 = New FarPoint.Win.Spread.FpSpread()
        Me.fpSpread1_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.button1 = New System.Windows.Forms.Button()
        Me.button2 = New System.Windows.Forms.Button()
        CType(Me.fpSpread1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.fpSpread1_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'fpSpread1
        '
        Me.fpSpread1.About = "4.0.2000.2005"
        Me.fpSpread1.AccessibleDescription = ""
        Me.fpSpread1.Location = New System.Drawing.Point(12, 130)
        Me.fpSpread1.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.fpSpread1.Name = "fpSpread1"
        Me.fpSpread1.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.fpSpread1_Sheet1})
        Me.fpSpread1.Size = New System.Drawing.Size(1013, 418)
        Me.fpSpread1.TabIndex = 7
        '
        'fpSpread1_Sheet1
        '
        Me.fpSpread1_Sheet1.Reset()
        Me.fpSpread1_Sheet1.SheetName = "Sheet1"
        Me.fpSpread1_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        ' Formulas and custom names must be loaded with R1C1 reference style
        Me.fpSpread1_Sheet1.PrintInfo.ZoomFactor = 1.0!
        Me.fpSpread1_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.Lavender
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(1043, 123)
        Me.Panel1.TabIndex = 4
        '
        'Label2
        '
        Me.Label2.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label2.Font = New System.Drawing.Font("宋体", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(0, 29)
        Me.Label2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Padding = New System.Windows.Forms.Padding(0, 6, 0, 0)
        Me.Label2.Size = New System.Drawing.Size(1043, 66)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = resources.GetString("Label2.Text")
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label1.Font = New System.Drawing.Font("宋体", 14.25!, System.Drawing.FontStyle.Underline)
        Me.Label1.Location = New System.Drawing.Point(0, 0)
        Me.Label1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(334, 29)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "大纲 (Excel-风格) 分组"
        '
        'button1
        '
        Me.button1.Location = New System.Drawing.Point(43, 572)
        Me.button1.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.button1.Name = "button1"
        Me.button1.Size = New System.Drawing.Size(100, 28)
        Me.button1.TabIndex = 8
        Me.button1.Text = "展开全部"
        Me.button1.UseVisualStyleBackColor = True
        '
        'button2
        '
        Me.button2.Location = New System.Drawing.Point(152, 571)
        Me.button2.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.button2.Name = "button2"
        Me.button2.Size = New System.Drawing.Size(100, 28)
        Me.button2.TabIndex = 9
        Me.button2.Text = "收起所有"
        Me.button2.UseVisualStyleBackColor = True
        '
        'ExcelLikeGrouping
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(1043, 913)
        Me.Controls.Add(Me.button2)
        Me.Controls.Add(Me.button1)
        Me.Controls.Add(Me.fpSpread1)
        Me.Controls.Add(Me.Panel1)
        Me.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.Name = "ExcelLikeGrouping"
        Me.Text = "Excel 风格分组"
        CType(Me.fpSpread1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.fpSpread1_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

#End Region

Private fpSpread1 As FarPoint.Win.Spread.FpSpread
Private fpSpread1_Sheet1 As FarPoint.Win.Spread.SheetView
Private Panel1 As System.Windows.Forms.Panel
Private Label1 As System.Windows.Forms.Label
Private WithEvents button1 As System.Windows.Forms.Button
Private WithEvents button2 As System.Windows.Forms.Button
Private Label2 As System.Windows.Forms.Label
End Class
End Namespace
