Partial Class custaddedit
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents ssCust As FarPoint.Win.Spread.FpSpread
    Friend WithEvents ssCust_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents btnSave As System.Windows.Forms.Button

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(custaddedit))
        Me.ssCust = New FarPoint.Win.Spread.FpSpread
        Me.ssCust_Sheet1 = New FarPoint.Win.Spread.SheetView
        Me.btnSave = New System.Windows.Forms.Button
        CType(Me.ssCust, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ssCust_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ssCust
        '
        Me.ssCust.About = "BETA"
        Me.ssCust.Location = New System.Drawing.Point(21, 18)
        Me.ssCust.Name = "ssCust"
        Me.ssCust.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.ssCust_Sheet1})
        Me.ssCust.Size = New System.Drawing.Size(462, 177)
        Me.ssCust.TabIndex = 0
        '
        'ssCust_Sheet1
        '
        Me.ssCust_Sheet1.Reset()
        Me.ssCust_Sheet1.SheetName = "Sheet1"
        '
        'btnSave
        '
        Me.btnSave.BackColor = System.Drawing.SystemColors.Control
        Me.btnSave.BackgroundImage = CType(resources.GetObject("btnSave.BackgroundImage"), System.Drawing.Image)
        Me.btnSave.Location = New System.Drawing.Point(378, 204)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(105, 27)
        Me.btnSave.TabIndex = 1
        Me.btnSave.Text = "保存客户"
        '
        'custaddedit
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(499, 258)
        Me.Controls.Add(Me.btnSave)
        Me.Controls.Add(Me.ssCust)
        Me.Name = "custaddedit"
        Me.Text = "custaddedit"
        CType(Me.ssCust, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ssCust_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
