Partial Class enterorder
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents ssOrder As FarPoint.Win.Spread.FpSpread
    Friend WithEvents ssOrder_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents ssItems As FarPoint.Win.Spread.FpSpread
    Friend WithEvents ssItems_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents ssTotals As FarPoint.Win.Spread.FpSpread
    Friend WithEvents ssTotals_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents btnInvoice As System.Windows.Forms.Button

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.ssOrder = New FarPoint.Win.Spread.FpSpread
        Me.ssOrder_Sheet1 = New FarPoint.Win.Spread.SheetView
        Me.ssItems = New FarPoint.Win.Spread.FpSpread
        Me.ssItems_Sheet1 = New FarPoint.Win.Spread.SheetView
        Me.ssTotals = New FarPoint.Win.Spread.FpSpread
        Me.ssTotals_Sheet1 = New FarPoint.Win.Spread.SheetView
        Me.btnSave = New System.Windows.Forms.Button
        Me.btnInvoice = New System.Windows.Forms.Button
        CType(Me.ssOrder, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ssOrder_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ssItems, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ssItems_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ssTotals, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ssTotals_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ssOrder
        '
        Me.ssOrder.Location = New System.Drawing.Point(8, 8)
        Me.ssOrder.Name = "ssOrder"
        Me.ssOrder.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.ssOrder_Sheet1})
        Me.ssOrder.Size = New System.Drawing.Size(648, 228)
        Me.ssOrder.TabIndex = 0
        '
        'ssOrder_Sheet1
        '
        Me.ssOrder_Sheet1.Reset()
        Me.ssOrder_Sheet1.SheetName = "Sheet1"
        '
        'ssItems
        '
        Me.ssItems.Location = New System.Drawing.Point(8, 242)
        Me.ssItems.Name = "ssItems"
        Me.ssItems.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.ssItems_Sheet1})
        Me.ssItems.Size = New System.Drawing.Size(442, 130)
        Me.ssItems.TabIndex = 1
        '
        'ssItems_Sheet1
        '
        Me.ssItems_Sheet1.Reset()
        Me.ssItems_Sheet1.SheetName = "Sheet1"
        '
        'ssTotals
        '
        Me.ssTotals.Location = New System.Drawing.Point(456, 242)
        Me.ssTotals.Name = "ssTotals"
        Me.ssTotals.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.ssTotals_Sheet1})
        Me.ssTotals.Size = New System.Drawing.Size(200, 100)
        Me.ssTotals.TabIndex = 2
        '
        'ssTotals_Sheet1
        '
        Me.ssTotals_Sheet1.Reset()
        Me.ssTotals_Sheet1.SheetName = "Sheet1"
        '
        'btnSave
        '
        Me.btnSave.BackColor = System.Drawing.SystemColors.Control
        Me.btnSave.Location = New System.Drawing.Point(8, 378)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(105, 27)
        Me.btnSave.TabIndex = 3
        Me.btnSave.Text = "保存订单"
        '
        'btnInvoice
        '
        Me.btnInvoice.BackColor = System.Drawing.SystemColors.Control
        Me.btnInvoice.Location = New System.Drawing.Point(121, 378)
        Me.btnInvoice.Name = "btnInvoice"
        Me.btnInvoice.Size = New System.Drawing.Size(105, 27)
        Me.btnInvoice.TabIndex = 4
        Me.btnInvoice.Text = "打印发票"
        '
        'enterorder
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.AutoScroll = True
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(664, 412)
        Me.Controls.Add(Me.btnInvoice)
        Me.Controls.Add(Me.btnSave)
        Me.Controls.Add(Me.ssTotals)
        Me.Controls.Add(Me.ssItems)
        Me.Controls.Add(Me.ssOrder)
        Me.Name = "enterorder"
        Me.Text = "输入订单"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        CType(Me.ssOrder, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ssOrder_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ssItems, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ssItems_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ssTotals, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ssTotals_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
