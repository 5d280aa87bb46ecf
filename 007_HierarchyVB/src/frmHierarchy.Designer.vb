Partial Class frmHierarchy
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

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    Friend WithEvents pictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents groupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents chkImage As System.Windows.Forms.CheckBox
    Friend WithEvents tbrOpacity As System.Windows.Forms.TrackBar
    Friend WithEvents FpSpread1 As FarPoint.Win.Spread.FpSpread
    Friend WithEvents SheetView1 As FarPoint.Win.Spread.SheetView
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmHierarchy))
        Me.pictureBox1 = New System.Windows.Forms.PictureBox()
        Me.groupBox1 = New System.Windows.Forms.GroupBox()
        Me.chkImage = New System.Windows.Forms.CheckBox()
        Me.tbrOpacity = New System.Windows.Forms.TrackBar()
        Me.FpSpread1 = New FarPoint.Win.Spread.FpSpread()
        Me.SheetView1 = New FarPoint.Win.Spread.SheetView()
        Me.groupBox1.SuspendLayout()
        CType(Me.tbrOpacity, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FpSpread1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SheetView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'pictureBox1
        '
        Me.pictureBox1.Image = CType(resources.GetObject("pictureBox1.Image"), System.Drawing.Image)
        Me.pictureBox1.Location = New System.Drawing.Point(592, 384)
        Me.pictureBox1.Name = "pictureBox1"
        Me.pictureBox1.Size = New System.Drawing.Size(16, 24)
        Me.pictureBox1.TabIndex = 8
        Me.pictureBox1.TabStop = False
        Me.pictureBox1.Visible = False
        '
        'groupBox1
        '
        Me.groupBox1.Controls.Add(Me.chkImage)
        Me.groupBox1.Controls.Add(Me.tbrOpacity)
        Me.groupBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.groupBox1.Location = New System.Drawing.Point(608, 72)
        Me.groupBox1.Name = "groupBox1"
        Me.groupBox1.Size = New System.Drawing.Size(200, 112)
        Me.groupBox1.TabIndex = 7
        Me.groupBox1.TabStop = False
        Me.groupBox1.Text = "AlphaBlend"
        '
        'chkImage
        '
        Me.chkImage.Location = New System.Drawing.Point(16, 80)
        Me.chkImage.Name = "chkImage"
        Me.chkImage.Size = New System.Drawing.Size(152, 22)
        Me.chkImage.TabIndex = 5
        Me.chkImage.Text = "显示图片"
        '
        'tbrOpacity
        '
        Me.tbrOpacity.Location = New System.Drawing.Point(16, 24)
        Me.tbrOpacity.Name = "tbrOpacity"
        Me.tbrOpacity.Size = New System.Drawing.Size(152, 45)
        Me.tbrOpacity.TabIndex = 4
        '
        'FpSpread1
        '
        Me.FpSpread1.About = "BETA"
        Me.FpSpread1.Location = New System.Drawing.Point(8, 8)
        Me.FpSpread1.Name = "FpSpread1"
        Me.FpSpread1.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.SheetView1})
        Me.FpSpread1.Size = New System.Drawing.Size(576, 392)
        Me.FpSpread1.TabIndex = 10
        '
        'SheetView1
        '
        Me.SheetView1.Reset()
        Me.SheetView1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.SheetView1.SheetName = "Sheet1"
        Me.SheetView1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'frmHierarchy
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.BackColor = System.Drawing.Color.Silver
        Me.ClientSize = New System.Drawing.Size(816, 413)
        Me.Controls.Add(Me.FpSpread1)
        Me.Controls.Add(Me.pictureBox1)
        Me.Controls.Add(Me.groupBox1)
        Me.Name = "frmHierarchy"
        Me.Text = "分层和 alpha-blending"
        Me.groupBox1.ResumeLayout(False)
        CType(Me.tbrOpacity, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FpSpread1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SheetView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
End Class
