Partial Class fpOrderEntry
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
  Friend WithEvents Panel1 As System.Windows.Forms.Panel
  Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents btnReceivables As System.Windows.Forms.Button
    Friend WithEvents btnEditCust As System.Windows.Forms.Button
    Friend WithEvents btnEditOrder As System.Windows.Forms.Button
    Friend WithEvents btnFindOrder As System.Windows.Forms.Button
    Friend WithEvents btnEnterOrder As System.Windows.Forms.Button
    Friend WithEvents lbSpacer As System.Windows.Forms.Label
    Friend WithEvents lbFrmDesc As System.Windows.Forms.Label
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents StatusBar1 As System.Windows.Forms.StatusBar
    Friend WithEvents MainMenu1 As System.Windows.Forms.MainMenu
    Friend WithEvents MenuItem1 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem2 As System.Windows.Forms.MenuItem
    Friend WithEvents btnReports As System.Windows.Forms.Button
    Friend WithEvents btnHome As System.Windows.Forms.Button
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(fpOrderEntry))
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.lbFrmDesc = New System.Windows.Forms.Label
        Me.lbSpacer = New System.Windows.Forms.Label
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.btnReports = New System.Windows.Forms.Button
        Me.btnReceivables = New System.Windows.Forms.Button
        Me.btnEditCust = New System.Windows.Forms.Button
        Me.btnEditOrder = New System.Windows.Forms.Button
        Me.btnFindOrder = New System.Windows.Forms.Button
        Me.btnEnterOrder = New System.Windows.Forms.Button
        Me.StatusBar1 = New System.Windows.Forms.StatusBar
        Me.MainMenu1 = New System.Windows.Forms.MainMenu
        Me.MenuItem1 = New System.Windows.Forms.MenuItem
        Me.MenuItem2 = New System.Windows.Forms.MenuItem
        Me.btnHome = New System.Windows.Forms.Button
        Me.Panel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.BackgroundImage = CType(resources.GetObject("Panel1.BackgroundImage"), System.Drawing.Image)
        Me.Panel1.Controls.Add(Me.lbFrmDesc)
        Me.Panel1.Controls.Add(Me.lbSpacer)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(790, 24)
        Me.Panel1.TabIndex = 3
        '
        'lbFrmDesc
        '
        Me.lbFrmDesc.BackColor = System.Drawing.Color.Transparent
        Me.lbFrmDesc.Dock = System.Windows.Forms.DockStyle.Right
        Me.lbFrmDesc.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbFrmDesc.ForeColor = System.Drawing.Color.White
        Me.lbFrmDesc.Location = New System.Drawing.Point(505, 0)
        Me.lbFrmDesc.Name = "lbFrmDesc"
        Me.lbFrmDesc.Size = New System.Drawing.Size(258, 24)
        Me.lbFrmDesc.TabIndex = 1
        Me.lbFrmDesc.Text = "欢迎!"
        Me.lbFrmDesc.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbSpacer
        '
        Me.lbSpacer.BackColor = System.Drawing.Color.Transparent
        Me.lbSpacer.Dock = System.Windows.Forms.DockStyle.Right
        Me.lbSpacer.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbSpacer.ForeColor = System.Drawing.Color.White
        Me.lbSpacer.ImageList = Me.ImageList1
        Me.lbSpacer.Location = New System.Drawing.Point(763, 0)
        Me.lbSpacer.Name = "lbSpacer"
        Me.lbSpacer.Size = New System.Drawing.Size(27, 24)
        Me.lbSpacer.TabIndex = 0
        Me.lbSpacer.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ImageList1
        '
        Me.ImageList1.ImageSize = New System.Drawing.Size(16, 16)
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        '
        'Panel2
        '
        Me.Panel2.BackgroundImage = CType(resources.GetObject("Panel2.BackgroundImage"), System.Drawing.Image)
        Me.Panel2.Controls.Add(Me.btnHome)
        Me.Panel2.Controls.Add(Me.btnReports)
        Me.Panel2.Controls.Add(Me.btnReceivables)
        Me.Panel2.Controls.Add(Me.btnEditCust)
        Me.Panel2.Controls.Add(Me.btnEditOrder)
        Me.Panel2.Controls.Add(Me.btnFindOrder)
        Me.Panel2.Controls.Add(Me.btnEnterOrder)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel2.Location = New System.Drawing.Point(0, 24)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(114, 450)
        Me.Panel2.TabIndex = 4
        '
        'btnReports
        '
        Me.btnReports.BackColor = System.Drawing.SystemColors.Control
        Me.btnReports.BackgroundImage = CType(resources.GetObject("btnReports.BackgroundImage"), System.Drawing.Image)
        Me.btnReports.Font = New System.Drawing.Font("Papyrus", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnReports.Location = New System.Drawing.Point(2, 200)
        Me.btnReports.Name = "btnReports"
        Me.btnReports.Size = New System.Drawing.Size(110, 24)
        Me.btnReports.TabIndex = 13
        Me.btnReports.Text = "报告"
        '
        'btnReceivables
        '
        Me.btnReceivables.BackColor = System.Drawing.SystemColors.Control
        Me.btnReceivables.BackgroundImage = CType(resources.GetObject("btnReceivables.BackgroundImage"), System.Drawing.Image)
        Me.btnReceivables.Font = New System.Drawing.Font("Papyrus", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnReceivables.Location = New System.Drawing.Point(2, 168)
        Me.btnReceivables.Name = "btnReceivables"
        Me.btnReceivables.Size = New System.Drawing.Size(110, 24)
        Me.btnReceivables.TabIndex = 12
        Me.btnReceivables.Text = "分期收入"
        '
        'btnEditCust
        '
        Me.btnEditCust.BackColor = System.Drawing.SystemColors.Control
        Me.btnEditCust.BackgroundImage = CType(resources.GetObject("btnEditCust.BackgroundImage"), System.Drawing.Image)
        Me.btnEditCust.Font = New System.Drawing.Font("Papyrus", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnEditCust.Location = New System.Drawing.Point(2, 120)
        Me.btnEditCust.Name = "btnEditCust"
        Me.btnEditCust.Size = New System.Drawing.Size(110, 24)
        Me.btnEditCust.TabIndex = 11
        Me.btnEditCust.Text = "添加/编辑客户"
        '
        'btnEditOrder
        '
        Me.btnEditOrder.BackColor = System.Drawing.SystemColors.Control
        Me.btnEditOrder.BackgroundImage = CType(resources.GetObject("btnEditOrder.BackgroundImage"), System.Drawing.Image)
        Me.btnEditOrder.Font = New System.Drawing.Font("Papyrus", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnEditOrder.Location = New System.Drawing.Point(2, 88)
        Me.btnEditOrder.Name = "btnEditOrder"
        Me.btnEditOrder.Size = New System.Drawing.Size(110, 24)
        Me.btnEditOrder.TabIndex = 10
        Me.btnEditOrder.Text = "编辑订单"
        '
        'btnFindOrder
        '
        Me.btnFindOrder.BackColor = System.Drawing.SystemColors.Control
        Me.btnFindOrder.BackgroundImage = CType(resources.GetObject("btnFindOrder.BackgroundImage"), System.Drawing.Image)
        Me.btnFindOrder.Font = New System.Drawing.Font("Papyrus", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnFindOrder.Location = New System.Drawing.Point(2, 56)
        Me.btnFindOrder.Name = "btnFindOrder"
        Me.btnFindOrder.Size = New System.Drawing.Size(110, 24)
        Me.btnFindOrder.TabIndex = 9
        Me.btnFindOrder.Text = "查找订单"
        '
        'btnEnterOrder
        '
        Me.btnEnterOrder.BackColor = System.Drawing.SystemColors.Control
        Me.btnEnterOrder.BackgroundImage = CType(resources.GetObject("btnEnterOrder.BackgroundImage"), System.Drawing.Image)
        Me.btnEnterOrder.Font = New System.Drawing.Font("Papyrus", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnEnterOrder.Location = New System.Drawing.Point(2, 24)
        Me.btnEnterOrder.Name = "btnEnterOrder"
        Me.btnEnterOrder.Size = New System.Drawing.Size(110, 24)
        Me.btnEnterOrder.TabIndex = 8
        Me.btnEnterOrder.Text = "输入订单"
        '
        'StatusBar1
        '
        Me.StatusBar1.Location = New System.Drawing.Point(114, 452)
        Me.StatusBar1.Name = "StatusBar1"
        Me.StatusBar1.Size = New System.Drawing.Size(676, 22)
        Me.StatusBar1.TabIndex = 6
        '
        'MainMenu1
        '
        Me.MainMenu1.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItem1})
        '
        'MenuItem1
        '
        Me.MenuItem1.Index = 0
        Me.MenuItem1.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItem2})
        Me.MenuItem1.Text = "文件(&F)"
        '
        'MenuItem2
        '
        Me.MenuItem2.Index = 0
        Me.MenuItem2.Text = "退出(&X)"
        '
        'btnHome
        '
        Me.btnHome.BackColor = System.Drawing.SystemColors.Control
        Me.btnHome.BackgroundImage = CType(resources.GetObject("btnHome.BackgroundImage"), System.Drawing.Image)
        Me.btnHome.Font = New System.Drawing.Font("Papyrus", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnHome.Location = New System.Drawing.Point(2, 426)
        Me.btnHome.Name = "btnHome"
        Me.btnHome.Size = New System.Drawing.Size(110, 24)
        Me.btnHome.TabIndex = 14
        Me.btnHome.Text = "主页"
        '
        'fpOrderEntry
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(790, 474)
        Me.Controls.Add(Me.StatusBar1)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel1)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.IsMdiContainer = True
        Me.Menu = Me.MainMenu1
        Me.Name = "fpOrderEntry"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "fpOrderEntry"
        Me.Panel1.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
