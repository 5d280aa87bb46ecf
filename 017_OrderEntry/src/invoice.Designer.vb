Partial Class invoice
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents ssInvoice As FarPoint.Win.Spread.FpSpread
    Friend WithEvents ssInvoice_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.ssInvoice = New FarPoint.Win.Spread.FpSpread
        Me.ssInvoice_Sheet1 = New FarPoint.Win.Spread.SheetView
        Me.Button1 = New System.Windows.Forms.Button
        Me.Button2 = New System.Windows.Forms.Button
        CType(Me.ssInvoice, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ssInvoice_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ssInvoice
        '
        Me.ssInvoice.About = "BETA"
        Me.ssInvoice.Location = New System.Drawing.Point(3, 0)
        Me.ssInvoice.Name = "ssInvoice"
        Me.ssInvoice.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.ssInvoice_Sheet1})
        Me.ssInvoice.Size = New System.Drawing.Size(669, 390)
        Me.ssInvoice.TabIndex = 0
        '
        'ssInvoice_Sheet1
        '
        Me.ssInvoice_Sheet1.Reset()
        Me.ssInvoice_Sheet1.SheetName = "Sheet1"
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(3, 394)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(105, 27)
        Me.Button1.TabIndex = 1
        Me.Button1.Text = "预览"
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(114, 394)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(105, 27)
        Me.Button2.TabIndex = 2
        Me.Button2.Text = "打印"
        '
        'invoice
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(672, 422)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.ssInvoice)
        Me.Name = "invoice"
        Me.Text = "打印折扣"
        CType(Me.ssInvoice, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ssInvoice_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
