Partial Class Form1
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
    Friend WithEvents fpWineList As FarPoint.Win.Spread.FpSpread
    Friend WithEvents fpWineList_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents fpMainCategories As FarPoint.Win.Spread.FpSpread
    Friend WithEvents fpMainCategories_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents fpSubCategories As FarPoint.Win.Spread.FpSpread
    Friend WithEvents fpSubCategories_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents fpRegions As FarPoint.Win.Spread.FpSpread
    Friend WithEvents fpRegions_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents fpCart As FarPoint.Win.Spread.FpSpread
    Friend WithEvents fpCart_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents lbCart As System.Windows.Forms.Label
    Friend WithEvents PictureBox4 As System.Windows.Forms.PictureBox
    Friend WithEvents fpHeader As FarPoint.Win.Spread.FpSpread
    Friend WithEvents fpHeader_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents fpSideBar As FarPoint.Win.Spread.FpSpread
    Friend WithEvents fpSideBar_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents fpNav As FarPoint.Win.Spread.FpSpread
    Friend WithEvents fpNav_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents lbInfo As System.Windows.Forms.Label
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.fpWineList = New FarPoint.Win.Spread.FpSpread
        Me.fpWineList_Sheet1 = New FarPoint.Win.Spread.SheetView
        Me.fpMainCategories = New FarPoint.Win.Spread.FpSpread
        Me.fpMainCategories_Sheet1 = New FarPoint.Win.Spread.SheetView
        Me.fpSubCategories = New FarPoint.Win.Spread.FpSpread
        Me.fpSubCategories_Sheet1 = New FarPoint.Win.Spread.SheetView
        Me.fpRegions = New FarPoint.Win.Spread.FpSpread
        Me.fpRegions_Sheet1 = New FarPoint.Win.Spread.SheetView
        Me.fpCart = New FarPoint.Win.Spread.FpSpread
        Me.fpCart_Sheet1 = New FarPoint.Win.Spread.SheetView
        Me.lbCart = New System.Windows.Forms.Label
        Me.PictureBox4 = New System.Windows.Forms.PictureBox
        Me.fpHeader = New FarPoint.Win.Spread.FpSpread
        Me.fpHeader_Sheet1 = New FarPoint.Win.Spread.SheetView
        Me.fpSideBar = New FarPoint.Win.Spread.FpSpread
        Me.fpSideBar_Sheet1 = New FarPoint.Win.Spread.SheetView
        Me.fpNav = New FarPoint.Win.Spread.FpSpread
        Me.fpNav_Sheet1 = New FarPoint.Win.Spread.SheetView
        Me.lbInfo = New System.Windows.Forms.Label
        CType(Me.fpWineList, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.fpWineList_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.fpMainCategories, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.fpMainCategories_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.fpSubCategories, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.fpSubCategories_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.fpRegions, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.fpRegions_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.fpCart, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.fpCart_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.fpHeader, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.fpHeader_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.fpSideBar, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.fpSideBar_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.fpNav, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.fpNav_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'fpWineList
        '
        Me.fpWineList.AccessibleDescription = ""
        Me.fpWineList.Location = New System.Drawing.Point(88, 362)
        Me.fpWineList.Name = "fpWineList"
        Me.fpWineList.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.fpWineList_Sheet1})
        Me.fpWineList.Size = New System.Drawing.Size(576, 223)
        Me.fpWineList.TabIndex = 8
        Me.fpWineList.Visible = False
        '
        'fpWineList_Sheet1
        '
        Me.fpWineList_Sheet1.Reset()
        Me.fpWineList_Sheet1.SheetName = "Sheet1"
        '
        'fpMainCategories
        '
        Me.fpMainCategories.AccessibleDescription = ""
        Me.fpMainCategories.BackColor = System.Drawing.Color.Transparent
        Me.fpMainCategories.Location = New System.Drawing.Point(104, 96)
        Me.fpMainCategories.Name = "fpMainCategories"
        Me.fpMainCategories.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.fpMainCategories_Sheet1})
        Me.fpMainCategories.Size = New System.Drawing.Size(190, 234)
        Me.fpMainCategories.TabIndex = 5
        '
        'fpMainCategories_Sheet1
        '
        Me.fpMainCategories_Sheet1.Reset()
        Me.fpMainCategories_Sheet1.SheetName = "Sheet1"
        '
        'fpSubCategories
        '
        Me.fpSubCategories.AccessibleDescription = ""
        Me.fpSubCategories.Location = New System.Drawing.Point(299, 96)
        Me.fpSubCategories.Name = "fpSubCategories"
        Me.fpSubCategories.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.fpSubCategories_Sheet1})
        Me.fpSubCategories.Size = New System.Drawing.Size(309, 234)
        Me.fpSubCategories.TabIndex = 6
        Me.fpSubCategories.Visible = False
        '
        'fpSubCategories_Sheet1
        '
        Me.fpSubCategories_Sheet1.Reset()
        Me.fpSubCategories_Sheet1.SheetName = "Sheet1"
        '
        'fpRegions
        '
        Me.fpRegions.AccessibleDescription = ""
        Me.fpRegions.Location = New System.Drawing.Point(614, 96)
        Me.fpRegions.Name = "fpRegions"
        Me.fpRegions.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.fpRegions_Sheet1})
        Me.fpRegions.Size = New System.Drawing.Size(229, 234)
        Me.fpRegions.TabIndex = 7
        Me.fpRegions.Visible = False
        '
        'fpRegions_Sheet1
        '
        Me.fpRegions_Sheet1.Reset()
        Me.fpRegions_Sheet1.SheetName = "Sheet1"
        '
        'fpCart
        '
        Me.fpCart.AccessibleDescription = ""
        Me.fpCart.BackColor = System.Drawing.Color.Transparent
        Me.fpCart.Location = New System.Drawing.Point(88, 607)
        Me.fpCart.Name = "fpCart"
        Me.fpCart.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.fpCart_Sheet1})
        Me.fpCart.Size = New System.Drawing.Size(440, 96)
        Me.fpCart.TabIndex = 13
        Me.fpCart.Visible = False
        Me.fpCart.VisualStyles = FarPoint.Win.VisualStyles.On
        '
        'fpCart_Sheet1
        '
        Me.fpCart_Sheet1.Reset()
        Me.fpCart_Sheet1.SheetName = "Sheet1"
        '
        'lbCart
        '
        Me.lbCart.Location = New System.Drawing.Point(85, 588)
        Me.lbCart.Name = "lbCart"
        Me.lbCart.Size = New System.Drawing.Size(232, 16)
        Me.lbCart.TabIndex = 14
        Me.lbCart.Text = "你已经选择了下面的葡萄酒:"
        Me.lbCart.Visible = False
        '
        'PictureBox4
        '
        Me.PictureBox4.Location = New System.Drawing.Point(87, 892)
        Me.PictureBox4.Name = "PictureBox4"
        Me.PictureBox4.Size = New System.Drawing.Size(616, 15)
        Me.PictureBox4.TabIndex = 16
        Me.PictureBox4.TabStop = False
        '
        'fpHeader
        '
        Me.fpHeader.AccessibleDescription = ""
        Me.fpHeader.BackColor = System.Drawing.Color.Transparent
        Me.fpHeader.Location = New System.Drawing.Point(0, 0)
        Me.fpHeader.Name = "fpHeader"
        Me.fpHeader.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.fpHeader_Sheet1})
        Me.fpHeader.Size = New System.Drawing.Size(843, 80)
        Me.fpHeader.TabIndex = 18
        '
        'fpHeader_Sheet1
        '
        Me.fpHeader_Sheet1.Reset()
        Me.fpHeader_Sheet1.SheetName = "Sheet1"
        '
        'fpSideBar
        '
        Me.fpSideBar.AccessibleDescription = ""
        Me.fpSideBar.BackColor = System.Drawing.Color.Transparent
        Me.fpSideBar.Location = New System.Drawing.Point(0, 75)
        Me.fpSideBar.Name = "fpSideBar"
        Me.fpSideBar.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.fpSideBar_Sheet1})
        Me.fpSideBar.Size = New System.Drawing.Size(96, 272)
        Me.fpSideBar.TabIndex = 19
        '
        'fpSideBar_Sheet1
        '
        Me.fpSideBar_Sheet1.Reset()
        Me.fpSideBar_Sheet1.SheetName = "Sheet1"
        '
        'fpNav
        '
        Me.fpNav.AccessibleDescription = ""
        Me.fpNav.BackColor = System.Drawing.Color.Transparent
        Me.fpNav.Location = New System.Drawing.Point(536, 607)
        Me.fpNav.Name = "fpNav"
        Me.fpNav.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.fpNav_Sheet1})
        Me.fpNav.Size = New System.Drawing.Size(151, 107)
        Me.fpNav.TabIndex = 20
        Me.fpNav.Visible = False
        Me.fpNav.VisualStyles = FarPoint.Win.VisualStyles.On
        '
        'fpNav_Sheet1
        '
        Me.fpNav_Sheet1.Reset()
        Me.fpNav_Sheet1.SheetName = "Sheet1"
        '
        'lbInfo
        '
        Me.lbInfo.Location = New System.Drawing.Point(102, 343)
        Me.lbInfo.Name = "lbInfo"
        Me.lbInfo.Size = New System.Drawing.Size(576, 16)
        Me.lbInfo.TabIndex = 21
        Me.lbInfo.Text = "选择复选框添加到购物车，鼠标悬停到单元格的红色批注点上查看详细信息。"
        Me.lbInfo.Visible = False
        '
        'Form1
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(879, 742)
        Me.Controls.Add(Me.lbInfo)
        Me.Controls.Add(Me.PictureBox4)
        Me.Controls.Add(Me.lbCart)
        Me.Controls.Add(Me.fpWineList)
        Me.Controls.Add(Me.fpMainCategories)
        Me.Controls.Add(Me.fpSubCategories)
        Me.Controls.Add(Me.fpRegions)
        Me.Controls.Add(Me.fpCart)
        Me.Controls.Add(Me.fpHeader)
        Me.Controls.Add(Me.fpSideBar)
        Me.Controls.Add(Me.fpNav)
        Me.Name = "Form1"
        Me.Text = "欢迎来到 anai-nalu"
        CType(Me.fpWineList, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.fpWineList_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.fpMainCategories, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.fpMainCategories_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.fpSubCategories, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.fpSubCategories_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.fpRegions, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.fpRegions_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.fpCart, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.fpCart_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.fpHeader, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.fpHeader_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.fpSideBar, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.fpSideBar_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.fpNav, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.fpNav_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
