Namespace SpreadWinDemoVB
	Partial Class Form1
		Inherits System.Windows.Forms.Form
		Private WithEvents mainMenu1 As System.Windows.Forms.MainMenu
		Private WithEvents menuItem1 As System.Windows.Forms.MenuItem
		Private WithEvents menuItem2 As System.Windows.Forms.MenuItem
		Private WithEvents menuItem3 As System.Windows.Forms.MenuItem
		Private WithEvents menuItem4 As System.Windows.Forms.MenuItem
		Private WithEvents menuItem5 As System.Windows.Forms.MenuItem
		Private WithEvents menuItem6 As System.Windows.Forms.MenuItem
		Private WithEvents menuItem7 As System.Windows.Forms.MenuItem
		Private WithEvents menuItem8 As System.Windows.Forms.MenuItem
		Private WithEvents menuItem9 As System.Windows.Forms.MenuItem
		Private WithEvents menuItem11 As System.Windows.Forms.MenuItem
		Private WithEvents menuItem12 As System.Windows.Forms.MenuItem
		Private WithEvents menuItem13 As System.Windows.Forms.MenuItem
		Private WithEvents menuItem14 As System.Windows.Forms.MenuItem
		Private WithEvents menuItem15 As System.Windows.Forms.MenuItem
		Private WithEvents menuItem16 As System.Windows.Forms.MenuItem
		Private WithEvents menuItem17 As System.Windows.Forms.MenuItem
		Private WithEvents menuItem18 As System.Windows.Forms.MenuItem
		Private WithEvents menuItem19 As System.Windows.Forms.MenuItem
		Private WithEvents menuItem20 As System.Windows.Forms.MenuItem
		Private WithEvents statusBar1 As System.Windows.Forms.StatusBar
		Private WithEvents menuItem10 As System.Windows.Forms.MenuItem
		Private WithEvents menuItem21 As System.Windows.Forms.MenuItem
		Private WithEvents menuItem22 As System.Windows.Forms.MenuItem
		Private WithEvents menuItem23 As System.Windows.Forms.MenuItem
		Private WithEvents menuItem24 As System.Windows.Forms.MenuItem
		Private WithEvents menuItem25 As System.Windows.Forms.MenuItem
		Private WithEvents menuItem26 As System.Windows.Forms.MenuItem
		Friend WithEvents MenuItem27 As System.Windows.Forms.MenuItem
		Friend WithEvents MenuItem28 As System.Windows.Forms.MenuItem
		Friend WithEvents MenuItem29 As System.Windows.Forms.MenuItem
		Friend WithEvents MenuItem30 As System.Windows.Forms.MenuItem
		Friend WithEvents MenuItem31 As System.Windows.Forms.MenuItem
		Friend WithEvents MenuItem32 As System.Windows.Forms.MenuItem
		Friend WithEvents MenuItem33 As System.Windows.Forms.MenuItem
		Friend WithEvents MenuItem34 As System.Windows.Forms.MenuItem
		Friend WithEvents MenuItem35 As System.Windows.Forms.MenuItem
		Friend WithEvents MenuItem36 As System.Windows.Forms.MenuItem
		Friend WithEvents MenuItem37 As System.Windows.Forms.MenuItem
		Friend WithEvents MenuItem38 As System.Windows.Forms.MenuItem
		Friend WithEvents MenuItem39 As System.Windows.Forms.MenuItem
		Friend WithEvents MenuItem40 As System.Windows.Forms.MenuItem
		Friend WithEvents MenuItem41 As System.Windows.Forms.MenuItem
		Friend WithEvents MenuItem42 As System.Windows.Forms.MenuItem
		Friend WithEvents MenuItem43 As System.Windows.Forms.MenuItem
		Friend WithEvents MenuItem44 As System.Windows.Forms.MenuItem
		''' <summary>
		''' Required designer variable.
		''' </summary>
		Private components As System.ComponentModel.IContainer

		''' <summary>
		''' Clean up any resources being used.
		''' </summary>
		Protected Overrides Sub Dispose( disposing As Boolean )
			If disposing AndAlso (Not components Is Nothing) Then
				components.Dispose()
			End If
			MyBase.Dispose(disposing)
		End Sub


		#Region "Windows Form Designer generated code"
		''' <summary>
		''' Required method for Designer support - do not modify
		''' the contents of this method with the code editor.
		''' </summary>
		Private Sub InitializeComponent()
			Me.components = New System.ComponentModel.Container()
			Me.mainMenu1 = New System.Windows.Forms.MainMenu(Me.components)
			Me.menuItem1 = New System.Windows.Forms.MenuItem()
			Me.menuItem3 = New System.Windows.Forms.MenuItem()
			Me.menuItem2 = New System.Windows.Forms.MenuItem()
			Me.menuItem22 = New System.Windows.Forms.MenuItem()
			Me.menuItem4 = New System.Windows.Forms.MenuItem()
			Me.MenuItem33 = New System.Windows.Forms.MenuItem()
			Me.menuItem5 = New System.Windows.Forms.MenuItem()
			Me.MenuItem27 = New System.Windows.Forms.MenuItem()
			Me.menuItem6 = New System.Windows.Forms.MenuItem()
			Me.MenuItem28 = New System.Windows.Forms.MenuItem()
			Me.MenuItem29 = New System.Windows.Forms.MenuItem()
			Me.menuItem24 = New System.Windows.Forms.MenuItem()
			Me.MenuItem30 = New System.Windows.Forms.MenuItem()
			Me.menuItem7 = New System.Windows.Forms.MenuItem()
			Me.menuItem8 = New System.Windows.Forms.MenuItem()
			Me.menuItem25 = New System.Windows.Forms.MenuItem()
			Me.MenuItem31 = New System.Windows.Forms.MenuItem()
			Me.menuItem9 = New System.Windows.Forms.MenuItem()
			Me.menuItem23 = New System.Windows.Forms.MenuItem()
			Me.menuItem10 = New System.Windows.Forms.MenuItem()
			Me.menuItem11 = New System.Windows.Forms.MenuItem()
			Me.menuItem12 = New System.Windows.Forms.MenuItem()
			Me.menuItem13 = New System.Windows.Forms.MenuItem()
			Me.MenuItem32 = New System.Windows.Forms.MenuItem()
			Me.menuItem14 = New System.Windows.Forms.MenuItem()
			Me.menuItem15 = New System.Windows.Forms.MenuItem()
			Me.menuItem16 = New System.Windows.Forms.MenuItem()
			Me.menuItem26 = New System.Windows.Forms.MenuItem()
			Me.MenuItem34 = New System.Windows.Forms.MenuItem()
			Me.MenuItem35 = New System.Windows.Forms.MenuItem()
			Me.menuItem17 = New System.Windows.Forms.MenuItem()
			Me.menuItem18 = New System.Windows.Forms.MenuItem()
			Me.menuItem19 = New System.Windows.Forms.MenuItem()
			Me.MenuItem39 = New System.Windows.Forms.MenuItem()
			Me.MenuItem36 = New System.Windows.Forms.MenuItem()
			Me.menuItem21 = New System.Windows.Forms.MenuItem()
			Me.MenuItem37 = New System.Windows.Forms.MenuItem()
			Me.MenuItem38 = New System.Windows.Forms.MenuItem()
			Me.menuItem20 = New System.Windows.Forms.MenuItem()
			Me.statusBar1 = New System.Windows.Forms.StatusBar()
			Me.MenuItem40 = New System.Windows.Forms.MenuItem()
			Me.MenuItem41 = New System.Windows.Forms.MenuItem()
			Me.MenuItem42 = New System.Windows.Forms.MenuItem()
			Me.MenuItem43 = New System.Windows.Forms.MenuItem()
			Me.MenuItem44 = New System.Windows.Forms.MenuItem()
			Me.SuspendLayout()
			' 
			' mainMenu1
			' 
			Me.mainMenu1.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.menuItem1, Me.menuItem2})
			' 
			' menuItem1
			' 
			Me.menuItem1.Index = 0
			Me.menuItem1.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.menuItem3})
			Me.menuItem1.Text = "文件"
			' 
			' menuItem3
			' 
			Me.menuItem3.Index = 0
			Me.menuItem3.Text = "退出"
			' 
			' menuItem2
			' 
			Me.menuItem2.Index = 1
			Me.menuItem2.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.menuItem22, Me.menuItem4, Me.MenuItem33, Me.menuItem5, Me.MenuItem27, Me.menuItem6, Me.MenuItem28, Me.MenuItem29, Me.menuItem24, Me.MenuItem30, Me.menuItem7, Me.menuItem8, Me.menuItem25, Me.MenuItem31, Me.menuItem9, Me.menuItem23, Me.menuItem10, Me.menuItem11, Me.menuItem12, Me.menuItem13, Me.MenuItem32, Me.menuItem14, Me.menuItem15, Me.menuItem16, Me.menuItem26, Me.MenuItem34, _
			 Me.MenuItem35, Me.menuItem17, Me.menuItem18, Me.menuItem19, Me.MenuItem39, Me.MenuItem36, Me.menuItem21, Me.MenuItem37, Me.MenuItem38, Me.menuItem20, Me.MenuItem40, Me.MenuItem41, Me.MenuItem42, Me.MenuItem43, Me.MenuItem44})
			Me.menuItem2.Text = "示例"
			' 
			' menuItem22
			' 
			Me.menuItem22.Index = 0
			Me.menuItem22.Text = "自动完成"
			' 
			' menuItem4
			' 
			Me.menuItem4.Index = 1
			Me.menuItem4.Text = "边框"
			' 
			' MenuItem33
			' 
			Me.MenuItem33.Index = 2
			Me.MenuItem33.Text = "单元格批注"
			' 
			' menuItem5
			' 
			Me.menuItem5.Index = 3
			Me.menuItem5.Text = "单元格类型"
			' 
			' MenuItem27
			' 
			Me.MenuItem27.Index = 4
			Me.MenuItem27.Text = "条件格式化"
			' 
			' menuItem6
			' 
			Me.menuItem6.Index = 5
			Me.menuItem6.Text = "数据邦定"
			' 
			' MenuItem28
			' 
			Me.MenuItem28.Index = 6
			Me.MenuItem28.Text = "拖放"
			' 
			' MenuItem29
			' 
			Me.MenuItem29.Index = 7
			Me.MenuItem29.Text = "拖拽填充"
			' 
			' menuItem24
			' 
			Me.menuItem24.Index = 8
			Me.menuItem24.Text = "过滤"
			' 
			' MenuItem30
			' 
			Me.MenuItem30.Index = 9
			Me.MenuItem30.Text = "高级过滤"
			' 
			' menuItem7
			' 
			Me.menuItem7.Index = 10
			Me.menuItem7.Text = "字体和颜色"
			' 
			' menuItem8
			' 
			Me.menuItem8.Index = 11
			Me.menuItem8.Text = "公式"
			' 
			' menuItem25
			' 
			Me.menuItem25.Index = 12
			Me.menuItem25.Text = "公式条"
			' 
			' MenuItem31
			' 
			Me.MenuItem31.Index = 13
			Me.MenuItem31.Text = "冻结行/列"
			' 
			' menuItem9
			' 
			Me.menuItem9.Index = 14
			Me.menuItem9.Text = "获取值"
			' 
			' menuItem23
			' 
			Me.menuItem23.Index = 15
			Me.menuItem23.Text = "Excel分组"
			' 
			' menuItem10
			' 
			Me.menuItem10.Index = 16
			Me.menuItem10.Text = "分组"
			' 
			' menuItem11
			' 
			Me.menuItem11.Index = 17
			Me.menuItem11.Text = "分层"
			' 
			' menuItem12
			' 
			Me.menuItem12.Index = 18
			Me.menuItem12.Text = "导入导出"
			' 
			' menuItem13
			' 
			Me.menuItem13.Index = 19
			Me.menuItem13.Text = "合并"
			' 
			' MenuItem32
			' 
			Me.MenuItem32.Index = 20
			Me.MenuItem32.Text = "移动行/列"
			' 
			' menuItem14
			' 
			Me.menuItem14.Index = 21
			Me.menuItem14.Text = "多页眉"
			' 
			' menuItem15
			' 
			Me.menuItem15.Index = 22
			Me.menuItem15.Text = "操作模式"
			' 
			' menuItem16
			' 
			Me.menuItem16.Index = 23
			Me.menuItem16.Text = "打印"
			' 
			' menuItem26
			' 
			Me.menuItem26.Index = 24
			Me.menuItem26.Text = "打印 到 PDF"
			' 
			' MenuItem34
			' 
			Me.MenuItem34.Index = 25
			Me.MenuItem34.Text = "查找"
			' 
			' MenuItem35
			' 
			Me.MenuItem35.Index = 26
			Me.MenuItem35.Text = "形状"
			' 
			' menuItem17
			' 
			Me.menuItem17.Index = 27
			Me.menuItem17.Text = "表"
			' 
			' menuItem18
			' 
			Me.menuItem18.Index = 28
			Me.menuItem18.Text = "排序"
			' 
			' menuItem19
			' 
			Me.menuItem19.Index = 29
			Me.menuItem19.Text = "跨度"
			' 
			' MenuItem39
			' 
			Me.MenuItem39.Index = 30
			Me.MenuItem39.Text = "Spread皮肤"
			' 
			' MenuItem36
			' 
			Me.MenuItem36.Index = 31
			Me.MenuItem36.Text = "子编辑器"
			' 
			' menuItem21
			' 
			Me.menuItem21.Index = 32
			Me.menuItem21.Text = "撤消"
			' 
			' MenuItem37
			' 
			Me.MenuItem37.Index = 33
			Me.MenuItem37.Text = "视图"
			' 
			' MenuItem38
			' 
			Me.MenuItem38.Index = 34
			Me.MenuItem38.Text = "XML 导出"
			' 
			' menuItem20
			' 
			Me.menuItem20.Index = 35
			Me.menuItem20.Text = "缩放"
			' 
			' statusBar1
			' 
			Me.statusBar1.Location = New System.Drawing.Point(0, 570)
			Me.statusBar1.Name = "statusBar1"
			Me.statusBar1.Size = New System.Drawing.Size(808, 22)
			Me.statusBar1.TabIndex = 1
			Me.statusBar1.Text = "就绪"
			' 
			' MenuItem40
			' 
			Me.MenuItem40.Index = 36
			Me.MenuItem40.Text = "滚动"
			' 
			' MenuItem41
			' 
			Me.MenuItem41.Index = 37
			Me.MenuItem41.Text = "预览行"
			' 
			' MenuItem42
			' 
			Me.MenuItem42.Index = 38
			Me.MenuItem42.Text = "标题和子标题"
			' 
			' MenuItem43
			' 
			Me.MenuItem43.Index = 39
			Me.MenuItem43.Text = "列分组脚"
			' 
			' MenuItem44
			' 
			Me.MenuItem44.Index = 40
			Me.MenuItem44.Text = "单元格边距"
			' 
			' Form1
			' 
			Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
			Me.ClientSize = New System.Drawing.Size(808, 592)
			Me.Controls.Add(Me.statusBar1)
			Me.IsMdiContainer = True
			Me.Menu = Me.mainMenu1
			Me.Name = "Form1"
			Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
			Me.Text = "Spread for Windows Forms 演示"
			Me.ResumeLayout(False)

		End Sub
		#End Region
	End Class
End Namespace
