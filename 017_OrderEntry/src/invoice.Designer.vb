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

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.ssInvoice = New FarPoint.Win.Spread.FpSpread
        Me.ssInvoice_Sheet1 = New FarPoint.Win.Spread.SheetView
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
        Me.ssInvoice.Size = New System.Drawing.Size(669, 424)
        Me.ssInvoice.TabIndex = 0
        '
        'ssInvoice_Sheet1
        '
        Me.ssInvoice_Sheet1.Reset()
        Me.ssInvoice_Sheet1.SheetName = "Sheet1"
        '
        'invoice
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(672, 422)
        Me.Controls.Add(Me.ssInvoice)
        Me.Name = "invoice"
        Me.Text = "打印折扣"
        CType(Me.ssInvoice, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ssInvoice_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
