Namespace SpreadWinDemoVB
    Partial Public Class Borders
        Inherits System.Windows.Forms.Form

        Private WithEvents fpSpread1 As FarPoint.Win.Spread.FpSpread
        Private sheetView1 As FarPoint.Win.Spread.SheetView
        Private Panel1 As System.Windows.Forms.Panel
        Private Label1 As System.Windows.Forms.Label
        Private Label2 As System.Windows.Forms.Label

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
        Private components As System.ComponentModel.Container = Nothing

        'NOTE: The following procedure is required by the Windows Form Designer
        'It can be modified using the Windows Form Designer.  
        'Do not modify it using the code editor.
        Private Sub InitializeComponent()
            Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Borders))
            Me.fpSpread1 = New FarPoint.Win.Spread.FpSpread
            Me.sheetView1 = New FarPoint.Win.Spread.SheetView
            Me.Panel1 = New System.Windows.Forms.Panel
            Me.Label1 = New System.Windows.Forms.Label
            Me.Label2 = New System.Windows.Forms.Label
            CType(Me.fpSpread1, System.ComponentModel.ISupportInitialize).BeginInit()
            CType(Me.sheetView1, System.ComponentModel.ISupportInitialize).BeginInit()
            Me.Panel1.SuspendLayout()
            Me.SuspendLayout()
            '
            'fpSpread1
            '
            Me.fpSpread1.About = "4.0.2000.2005"
            Me.fpSpread1.AccessibleDescription = ""
            Me.fpSpread1.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.Never
            Me.fpSpread1.Location = New System.Drawing.Point(14, 122)
            Me.fpSpread1.Name = "fpSpread1"
            Me.fpSpread1.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.sheetView1})
            Me.fpSpread1.Size = New System.Drawing.Size(722, 408)
            Me.fpSpread1.TabIndex = 0
            Me.fpSpread1.VerticalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.Never
            '
            'sheetView1
            '
            Me.sheetView1.Reset()
            Me.sheetView1.SheetName = "Sheet1"
            'Formulas and custom names must be loaded with R1C1 reference style
            Me.sheetView1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
            Me.sheetView1.VisualStyles = FarPoint.Win.VisualStyles.On
            Me.sheetView1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
            '
            'Panel1
            '
            Me.Panel1.BackColor = System.Drawing.Color.Lavender
            Me.Panel1.Controls.Add(Me.Label1)
            Me.Panel1.Controls.Add(Me.Label2)
            Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
            Me.Panel1.Location = New System.Drawing.Point(0, 0)
            Me.Panel1.Name = "Panel1"
            Me.Panel1.Size = New System.Drawing.Size(894, 115)
            Me.Panel1.TabIndex = 5
            '
            'Label1
            '
            Me.Label1.AutoSize = True
            Me.Label1.Dock = System.Windows.Forms.DockStyle.Top
            Me.Label1.Font = New System.Drawing.Font("宋体", 14.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
            Me.Label1.Location = New System.Drawing.Point(0, 0)
            Me.Label1.Name = "Label1"
            Me.Label1.Size = New System.Drawing.Size(99, 29)
            Me.Label1.TabIndex = 1
            Me.Label1.Text = "边框"
            '
            'Label2
            '
            Me.Label2.Location = New System.Drawing.Point(14, 44)
            Me.Label2.Name = "Label2"
            Me.Label2.Size = New System.Drawing.Size(771, 58)
            Me.Label2.TabIndex = 2
            Me.Label2.Text = resources.GetString("Label2.Text")
            '
            'Borders
            '
            Me.AutoScaleBaseSize = New System.Drawing.Size(6, 15)
            Me.BackColor = System.Drawing.Color.White
            Me.ClientSize = New System.Drawing.Size(894, 582)
            Me.Controls.Add(Me.Panel1)
            Me.Controls.Add(Me.fpSpread1)
            Me.Name = "Borders"
            Me.Text = "边框"
            CType(Me.fpSpread1, System.ComponentModel.ISupportInitialize).EndInit()
            CType(Me.sheetView1, System.ComponentModel.ISupportInitialize).EndInit()
            Me.Panel1.ResumeLayout(False)
            Me.Panel1.PerformLayout()
            Me.ResumeLayout(False)

        End Sub

    End Class
End Namespace
