Partial Class NSCForm
Inherits System.Windows.Forms.Form

Public Sub New()
	MyBase.New()
	InitializeComponent()
End Sub

Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
	If disposing AndAlso components IsNot Nothing Then
		components.Dispose()
	End If
	MyBase.Dispose(disposing)
End Sub

Private components As System.ComponentModel.IContainer
#Region "Windows Form Designer generated code"
'NOTE: The following procedure is required by the Windows Form Designer
'It can be modified using the Windows Form Designer.  
'Do not modify it using the code editor.
<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
       Me.ListBox1 = New System.Windows.Forms.ListBox
       Me.MainMenu1 = New System.Windows.Forms.MainMenu
       Me.MenuItem1 = New System.Windows.Forms.MenuItem
       Me.MenuItem2 = New System.Windows.Forms.MenuItem
       Me.MenuItem6 = New System.Windows.Forms.MenuItem
       Me.MenuItem7 = New System.Windows.Forms.MenuItem
       Me.MenuItem8 = New System.Windows.Forms.MenuItem
       Me.MenuItem9 = New System.Windows.Forms.MenuItem
       Me.MenuItem10 = New System.Windows.Forms.MenuItem
       Me.MenuItem11 = New System.Windows.Forms.MenuItem
       Me.MenuItem12 = New System.Windows.Forms.MenuItem
       Me.MenuItem13 = New System.Windows.Forms.MenuItem
       Me.MenuItem14 = New System.Windows.Forms.MenuItem
       Me.MenuItem15 = New System.Windows.Forms.MenuItem
       Me.MenuItem16 = New System.Windows.Forms.MenuItem
       Me.MenuItem17 = New System.Windows.Forms.MenuItem
       Me.MenuItem18 = New System.Windows.Forms.MenuItem
       Me.MenuItem19 = New System.Windows.Forms.MenuItem
       Me.MenuItem20 = New System.Windows.Forms.MenuItem
       Me.MenuItem21 = New System.Windows.Forms.MenuItem
       Me.MenuItem3 = New System.Windows.Forms.MenuItem
       Me.MenuItem22 = New System.Windows.Forms.MenuItem
       Me.MenuItem23 = New System.Windows.Forms.MenuItem
       Me.MenuItem24 = New System.Windows.Forms.MenuItem
       Me.MenuItem25 = New System.Windows.Forms.MenuItem
       Me.MenuItem26 = New System.Windows.Forms.MenuItem
       Me.MenuItem27 = New System.Windows.Forms.MenuItem
       Me.MenuItem28 = New System.Windows.Forms.MenuItem
       Me.MenuItem4 = New System.Windows.Forms.MenuItem
       Me.MenuItem29 = New System.Windows.Forms.MenuItem
       Me.MenuItem5 = New System.Windows.Forms.MenuItem
       Me.MenuItem30 = New System.Windows.Forms.MenuItem
       Me.MenuItem31 = New System.Windows.Forms.MenuItem
       Me.FpSpread1 = New FarPoint.Win.Spread.FpSpread
       Me.FpSpread1_Sheet1 = New FarPoint.Win.Spread.SheetView
       Me.Label1 = New System.Windows.Forms.Label
       CType(Me.FpSpread1, System.ComponentModel.ISupportInitialize).BeginInit()
       CType(Me.FpSpread1_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
       Me.SuspendLayout()
       '
       'ListBox1
       '
       Me.ListBox1.Location = New System.Drawing.Point(408, 16)
       Me.ListBox1.Name = "ListBox1"
       Me.ListBox1.Size = New System.Drawing.Size(152, 108)
       Me.ListBox1.TabIndex = 0
       '
       'MainMenu1
       '
       Me.MainMenu1.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItem1, Me.MenuItem31})
       '
       'MenuItem1
       '
       Me.MenuItem1.Index = 0
       Me.MenuItem1.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItem2, Me.MenuItem3, Me.MenuItem4, Me.MenuItem5})
       Me.MenuItem1.Text = "NamedStyleCollection"
       '
       'MenuItem2
       '
       Me.MenuItem2.Index = 0
       Me.MenuItem2.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItem6, Me.MenuItem7, Me.MenuItem8, Me.MenuItem9, Me.MenuItem10, Me.MenuItem11, Me.MenuItem12, Me.MenuItem13, Me.MenuItem14, Me.MenuItem15, Me.MenuItem16, Me.MenuItem17, Me.MenuItem18, Me.MenuItem19, Me.MenuItem20, Me.MenuItem21})
       Me.MenuItem2.Text = "方法"
       '
       'MenuItem6
       '
       Me.MenuItem6.Index = 0
       Me.MenuItem6.Text = "Add(NamedStyle)"
       '
       'MenuItem7
       '
       Me.MenuItem7.Index = 1
       Me.MenuItem7.Text = "Add(String,String)"
       '
       'MenuItem8
       '
       Me.MenuItem8.Index = 2
       Me.MenuItem8.Text = "AddRange"
       '
       'MenuItem9
       '
       Me.MenuItem9.Index = 3
       Me.MenuItem9.Text = "Clear"
       '
       'MenuItem10
       '
       Me.MenuItem10.Index = 4
       Me.MenuItem10.Text = "Compose"
       '
       'MenuItem11
       '
       Me.MenuItem11.Index = 5
       Me.MenuItem11.Text = "Contains"
       '
       'MenuItem12
       '
       Me.MenuItem12.Index = 6
       Me.MenuItem12.Text = "CopyTo(Array,Int32)"
       '
       'MenuItem13
       '
       Me.MenuItem13.Index = 7
       Me.MenuItem13.Text = "CopyTo(NamedStyle,Int32)"
       '
       'MenuItem14
       '
       Me.MenuItem14.Index = 8
       Me.MenuItem14.Text = "Deserialize"
       '
       'MenuItem15
       '
       Me.MenuItem15.Index = 9
       Me.MenuItem15.Text = "Find"
       '
       'MenuItem16
       '
       Me.MenuItem16.Index = 10
       Me.MenuItem16.Text = "GetEnumerator"
       '
       'MenuItem17
       '
       Me.MenuItem17.Index = 11
       Me.MenuItem17.Text = "IndexOf"
       '
       'MenuItem18
       '
       Me.MenuItem18.Index = 12
       Me.MenuItem18.Text = "Insert"
       '
       'MenuItem19
       '
       Me.MenuItem19.Index = 13
       Me.MenuItem19.Text = "Remove"
       '
       'MenuItem20
       '
       Me.MenuItem20.Index = 14
       Me.MenuItem20.Text = "RemoveAt"
       '
       'MenuItem21
       '
       Me.MenuItem21.Index = 15
       Me.MenuItem21.Text = "Serialize"
       '
       'MenuItem3
       '
       Me.MenuItem3.Index = 1
       Me.MenuItem3.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItem22, Me.MenuItem23, Me.MenuItem24, Me.MenuItem25, Me.MenuItem26, Me.MenuItem27, Me.MenuItem28})
       Me.MenuItem3.Text = "属性"
       '
       'MenuItem22
       '
       Me.MenuItem22.Index = 0
       Me.MenuItem22.Text = "CanSerializeXml"
       '
       'MenuItem23
       '
       Me.MenuItem23.Index = 1
       Me.MenuItem23.Text = "Count"
       '
       'MenuItem24
       '
       Me.MenuItem24.Index = 2
       Me.MenuItem24.Text = "IsFixedSize"
       '
       'MenuItem25
       '
       Me.MenuItem25.Index = 3
       Me.MenuItem25.Text = "IsReadOnly"
       '
       'MenuItem26
       '
       Me.MenuItem26.Index = 4
       Me.MenuItem26.Text = "IsSynchronized"
       '
       'MenuItem27
       '
       Me.MenuItem27.Index = 5
       Me.MenuItem27.Text = "Item"
       '
       'MenuItem28
       '
       Me.MenuItem28.Index = 6
       Me.MenuItem28.Text = "SyncRoot"
       '
       'MenuItem4
       '
       Me.MenuItem4.Index = 2
       Me.MenuItem4.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItem29})
       Me.MenuItem4.Text = "域"
       '
       'MenuItem29
       '
       Me.MenuItem29.Index = 0
       Me.MenuItem29.Text = "DefaultStyles"
       '
       'MenuItem5
       '
       Me.MenuItem5.Index = 3
       Me.MenuItem5.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItem30})
       Me.MenuItem5.Text = "事件"
       '
       'MenuItem30
       '
       Me.MenuItem30.Index = 0
       Me.MenuItem30.Text = "Changed"
       '
       'MenuItem31
       '
       Me.MenuItem31.Index = 1
       Me.MenuItem31.Text = "恢复"
       '
       'FpSpread1
       '
       Me.FpSpread1.Location = New System.Drawing.Point(32, 16)
       Me.FpSpread1.Name = "FpSpread1"
       Me.FpSpread1.RetainSelectionBlock = True
       Me.FpSpread1.Sheets.Add(Me.FpSpread1_Sheet1)
       Me.FpSpread1.Size = New System.Drawing.Size(328, 240)
       Me.FpSpread1.TabIndex = 1
       Me.FpSpread1.TabStripRatio = 0.5
       '
       'FpSpread1_Sheet1
       '
       Me.FpSpread1_Sheet1.SheetName = "Sheet1"
       '
       'Label1
       '
       Me.Label1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
       Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
       Me.Label1.ForeColor = System.Drawing.Color.Crimson
       Me.Label1.Location = New System.Drawing.Point(32, 272)
       Me.Label1.Name = "Label1"
       Me.Label1.Size = New System.Drawing.Size(328, 80)
       Me.Label1.TabIndex = 2
       '
       'NSCForm
       '
       Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
       Me.ClientSize = New System.Drawing.Size(600, 389)
       Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.Label1, Me.FpSpread1, Me.ListBox1})
       Me.Menu = Me.MainMenu1
       Me.Name = "Form1"
       Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
       Me.Text = "VB - NamedStyleCollection"
       CType(Me.FpSpread1, System.ComponentModel.ISupportInitialize).EndInit()
       CType(Me.FpSpread1_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
       Me.ResumeLayout(False)

   End Sub
   Friend WithEvents ListBox1 As System.Windows.Forms.ListBox
Friend WithEvents MainMenu1 As System.Windows.Forms.MainMenu
Friend WithEvents MenuItem1 As System.Windows.Forms.MenuItem
Friend WithEvents MenuItem2 As System.Windows.Forms.MenuItem
Friend WithEvents MenuItem3 As System.Windows.Forms.MenuItem
Friend WithEvents MenuItem4 As System.Windows.Forms.MenuItem
Friend WithEvents MenuItem5 As System.Windows.Forms.MenuItem
Friend WithEvents MenuItem6 As System.Windows.Forms.MenuItem
Friend WithEvents MenuItem7 As System.Windows.Forms.MenuItem
Friend WithEvents MenuItem8 As System.Windows.Forms.MenuItem
Friend WithEvents MenuItem9 As System.Windows.Forms.MenuItem
Friend WithEvents MenuItem10 As System.Windows.Forms.MenuItem
Friend WithEvents MenuItem11 As System.Windows.Forms.MenuItem
Friend WithEvents MenuItem12 As System.Windows.Forms.MenuItem
Friend WithEvents MenuItem13 As System.Windows.Forms.MenuItem
Friend WithEvents MenuItem14 As System.Windows.Forms.MenuItem
Friend WithEvents MenuItem15 As System.Windows.Forms.MenuItem
Friend WithEvents MenuItem16 As System.Windows.Forms.MenuItem
Friend WithEvents MenuItem17 As System.Windows.Forms.MenuItem
Friend WithEvents MenuItem18 As System.Windows.Forms.MenuItem
Friend WithEvents MenuItem19 As System.Windows.Forms.MenuItem
Friend WithEvents MenuItem20 As System.Windows.Forms.MenuItem
Friend WithEvents MenuItem21 As System.Windows.Forms.MenuItem
Friend WithEvents MenuItem22 As System.Windows.Forms.MenuItem
Friend WithEvents MenuItem23 As System.Windows.Forms.MenuItem
Friend WithEvents MenuItem24 As System.Windows.Forms.MenuItem
Friend WithEvents MenuItem25 As System.Windows.Forms.MenuItem
Friend WithEvents MenuItem26 As System.Windows.Forms.MenuItem
Friend WithEvents MenuItem27 As System.Windows.Forms.MenuItem
Friend WithEvents MenuItem28 As System.Windows.Forms.MenuItem
Friend WithEvents MenuItem29 As System.Windows.Forms.MenuItem
Friend WithEvents MenuItem30 As System.Windows.Forms.MenuItem
Friend WithEvents MenuItem31 As System.Windows.Forms.MenuItem
Friend WithEvents FpSpread1 As FarPoint.Win.Spread.FpSpread
Friend WithEvents FpSpread1_Sheet1 As FarPoint.Win.Spread.SheetView
Friend WithEvents Label1 As System.Windows.Forms.Label

#End Region

End Class
