Partial Class TextCellForm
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
    Friend WithEvents MenuItem15 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem16 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem17 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem18 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem19 As System.Windows.Forms.MenuItem
    Friend WithEvents FpSpread1 As FarPoint.Win.Spread.FpSpread
    Friend WithEvents SheetView1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents MenuItem20 As System.Windows.Forms.MenuItem

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        MainMenu1 = New System.Windows.Forms.MainMenu()
        MenuItem1 = New System.Windows.Forms.MenuItem()
        MenuItem2 = New System.Windows.Forms.MenuItem()
        MenuItem3 = New System.Windows.Forms.MenuItem()
        MenuItem4 = New System.Windows.Forms.MenuItem()
        MenuItem5 = New System.Windows.Forms.MenuItem()
        MenuItem6 = New System.Windows.Forms.MenuItem()
        MenuItem7 = New System.Windows.Forms.MenuItem()
        MenuItem8 = New System.Windows.Forms.MenuItem()
        MenuItem9 = New System.Windows.Forms.MenuItem()
        MenuItem10 = New System.Windows.Forms.MenuItem()
        MenuItem11 = New System.Windows.Forms.MenuItem()
        MenuItem15 = New System.Windows.Forms.MenuItem()
        MenuItem16 = New System.Windows.Forms.MenuItem()
        MenuItem17 = New System.Windows.Forms.MenuItem()
        MenuItem18 = New System.Windows.Forms.MenuItem()
        MenuItem19 = New System.Windows.Forms.MenuItem()
        MenuItem20 = New System.Windows.Forms.MenuItem()
        FpSpread1 = New FarPoint.Win.Spread.FpSpread()
        SheetView1 = New FarPoint.Win.Spread.SheetView()
        CType(FpSpread1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(SheetView1, System.ComponentModel.ISupportInitialize).BeginInit()
        SuspendLayout()
        ' 
        ' MainMenu1
        ' 
        MainMenu1.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {MenuItem1, MenuItem20})
        ' 
        ' MenuItem1
        ' 
        MenuItem1.Index = 0
        MenuItem1.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {MenuItem2, MenuItem3, MenuItem4, MenuItem5, MenuItem6, MenuItem7, MenuItem8, MenuItem9, MenuItem10, MenuItem11, MenuItem15, MenuItem16, MenuItem17, MenuItem18, MenuItem19})
        MenuItem1.Text = "TextCellType"
        ' 
        ' MenuItem2
        ' 
        MenuItem2.Index = 0
        MenuItem2.Text = "AcceptsArrowKeys"
        ' 
        ' MenuItem3
        ' 
        MenuItem3.Index = 1
        MenuItem3.Text = "BackgroundImage"
        ' 
        ' MenuItem4
        ' 
        MenuItem4.Index = 2
        MenuItem4.Text = "CharacterCasing"
        ' 
        ' MenuItem5
        ' 
        MenuItem5.Index = 3
        MenuItem5.Text = "CharacterSet"
        ' 
        ' MenuItem6
        ' 
        MenuItem6.Index = 4
        MenuItem6.Text = "HotkeyPrefix"
        ' 
        ' MenuItem7
        ' 
        MenuItem7.Index = 5
        MenuItem7.Text = "MaxLength"
        ' 
        ' MenuItem8
        ' 
        MenuItem8.Index = 6
        MenuItem8.Text = "Multiline"
        ' 
        ' MenuItem9
        ' 
        MenuItem9.Index = 7
        MenuItem9.Text = "PasswordChar"
        ' 
        ' MenuItem10
        ' 
        MenuItem10.Index = 8
        MenuItem10.Text = "ReadOnly"
        ' 
        ' MenuItem11
        ' 
        MenuItem11.Index = 9
        MenuItem11.Text = "ScrollBars"
        ' 
        ' MenuItem15
        ' 
        MenuItem15.Index = 10
        MenuItem15.Text = "Static"
        ' 
        ' MenuItem16
        ' 
        MenuItem16.Index = 11
        MenuItem16.Text = "StringTrim"
        ' 
        ' MenuItem17
        ' 
        MenuItem17.Index = 12
        MenuItem17.Text = "SubEditor"
        ' 
        ' MenuItem18
        ' 
        MenuItem18.Index = 13
        MenuItem18.Text = "TextOrientation"
        ' 
        ' MenuItem19
        ' 
        MenuItem19.Index = 14
        MenuItem19.Text = "WordWrap"
        ' 
        ' MenuItem20
        ' 
        MenuItem20.Index = 1
        MenuItem20.Text = "恢复"
        ' 
        ' FpSpread1
        ' 
        FpSpread1.Location = New System.Drawing.Point(56, 24)
        FpSpread1.Name = "FpSpread1"
        FpSpread1.RetainSelectionBlock = True
        FpSpread1.Sheets.Add(SheetView1)
        FpSpread1.Size = New System.Drawing.Size(360, 272)
        FpSpread1.TabIndex = 0
        FpSpread1.TabStripRatio = 0.5
        ' 
        ' SheetView1
        ' 
        SheetView1.SheetName = "Sheet1"
        ' 
        ' TextCellForm
        ' 
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(480, 405)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {FpSpread1})
        Menu = MainMenu1
        Me.Name = "Form1"
        StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "VB - TextCellType"
        CType(FpSpread1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(SheetView1, System.ComponentModel.ISupportInitialize).EndInit()
        ResumeLayout(False)
    End Sub

End Class
