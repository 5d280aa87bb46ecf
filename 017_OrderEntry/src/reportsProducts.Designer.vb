Partial Public Class reportsProducts
    Inherits System.Windows.Forms.Form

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

    Friend WithEvents ssReport As FarPoint.Win.Spread.FpSpread
    Friend WithEvents ssReport_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents lbText As System.Windows.Forms.Label
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.ssReport = New FarPoint.Win.Spread.FpSpread()
        Me.ssReport_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.lbText = New System.Windows.Forms.Label()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        CType(Me.ssReport, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ssReport_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ssReport
        '
        Me.ssReport.About = "BETA"
        Me.ssReport.Location = New System.Drawing.Point(21, 64)
        Me.ssReport.Name = "ssReport"
        Me.ssReport.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.ssReport_Sheet1})
        Me.ssReport.Size = New System.Drawing.Size(635, 309)
        Me.ssReport.TabIndex = 0
        '
        'ssReport_Sheet1
        '
        Me.ssReport_Sheet1.Reset()
        Me.ssReport_Sheet1.SheetName = "Sheet1"
        '
        'lbText
        '
        Me.lbText.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbText.Location = New System.Drawing.Point(27, 12)
        Me.lbText.Name = "lbText"
        Me.lbText.Size = New System.Drawing.Size(637, 52)
        Me.lbText.TabIndex = 1
        Me.lbText.Text = "Label1"
        '
        'reportsProducts
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(682, 393)
        Me.Controls.Add(Me.lbText)
        Me.Controls.Add(Me.ssReport)
        Me.Name = "reportsProducts"
        Me.Text = "报告"
        CType(Me.ssReport, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ssReport_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
