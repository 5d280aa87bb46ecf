Partial Public Class FindCust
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

  Friend WithEvents ssSearch_Sheet1 As FarPoint.Win.Spread.SheetView
  Friend WithEvents ssSearch As FarPoint.Win.Spread.FpSpread
  Friend WithEvents ssCust As FarPoint.Win.Spread.FpSpread
  Friend WithEvents ssCust_Sheet1 As FarPoint.Win.Spread.SheetView
  Friend WithEvents btnFind As System.Windows.Forms.Button
  Friend WithEvents btnAddCust As System.Windows.Forms.Button
  Friend WithEvents Label1 As System.Windows.Forms.Label
  Friend WithEvents Label2 As System.Windows.Forms.Label
  'NOTE: The following procedure is required by the Windows Form Designer
  'It can be modified using the Windows Form Designer.  
  'Do not modify it using the code editor.
  <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
    Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(FindCust))
    Me.ssCust = New FarPoint.Win.Spread.FpSpread
    Me.ssCust_Sheet1 = New FarPoint.Win.Spread.SheetView
    Me.btnFind = New System.Windows.Forms.Button
    Me.ssSearch_Sheet1 = New FarPoint.Win.Spread.SheetView
    Me.ssSearch = New FarPoint.Win.Spread.FpSpread
    Me.btnAddCust = New System.Windows.Forms.Button
    Me.Label1 = New System.Windows.Forms.Label
    Me.Label2 = New System.Windows.Forms.Label
    CType(Me.ssCust, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.ssCust_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.ssSearch_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.ssSearch, System.ComponentModel.ISupportInitialize).BeginInit()
    Me.SuspendLayout()
    '
    'ssCust
    '
    Me.ssCust.About = "BETA"
    Me.ssCust.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.ssCust.Location = New System.Drawing.Point(16, 176)
    Me.ssCust.Name = "ssCust"
    Me.ssCust.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.ssCust_Sheet1})
    Me.ssCust.Size = New System.Drawing.Size(528, 162)
    Me.ssCust.TabIndex = 0
    '
    'ssCust_Sheet1
    '
    Me.ssCust_Sheet1.Reset()
    Me.ssCust_Sheet1.SheetName = "Sheet1"
    '
    'btnFind
    '
    Me.btnFind.BackColor = System.Drawing.SystemColors.Control
    Me.btnFind.BackgroundImage = CType(resources.GetObject("btnFind.BackgroundImage"), System.Drawing.Image)
    Me.btnFind.Location = New System.Drawing.Point(456, 40)
    Me.btnFind.Name = "btnFind"
    Me.btnFind.Size = New System.Drawing.Size(93, 30)
    Me.btnFind.TabIndex = 1
    Me.btnFind.Text = "查找客户"
    '
    'ssSearch_Sheet1
    '
    Me.ssSearch_Sheet1.Reset()
    Me.ssSearch_Sheet1.SheetName = "Sheet1"
    '
    'ssSearch
    '
    Me.ssSearch.About = "BETA"
    Me.ssSearch.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.ssSearch.Location = New System.Drawing.Point(24, 40)
    Me.ssSearch.Name = "ssSearch"
    Me.ssSearch.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.ssSearch_Sheet1})
    Me.ssSearch.Size = New System.Drawing.Size(405, 102)
    Me.ssSearch.TabIndex = 2
    '
    'btnAddCust
    '
    Me.btnAddCust.BackColor = System.Drawing.SystemColors.Control
    Me.btnAddCust.BackgroundImage = CType(resources.GetObject("btnAddCust.BackgroundImage"), System.Drawing.Image)
    Me.btnAddCust.Location = New System.Drawing.Point(456, 88)
    Me.btnAddCust.Name = "btnAddCust"
    Me.btnAddCust.Size = New System.Drawing.Size(93, 30)
    Me.btnAddCust.TabIndex = 4
    Me.btnAddCust.Text = "添加 客户"
    '
    'Label1
    '
    Me.Label1.Font = New System.Drawing.Font("Papyrus", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Label1.Location = New System.Drawing.Point(24, 8)
    Me.Label1.Name = "Label1"
    Me.Label1.AutoSize = True
    Me.Label1.TabIndex = 5
    Me.Label1.Text = "Label1"
    '
    'Label2
    '
    Me.Label2.Font = New System.Drawing.Font("Papyrus", 11.0!)
    Me.Label2.Location = New System.Drawing.Point(24, 152)
    Me.Label2.Name = "Label2"
    Me.Label2.AutoSize = True
    Me.Label2.TabIndex = 6
    Me.Label2.Text = "Label2"
    '
    'FindCust
    '
    Me.AutoScaleBaseSize = New System.Drawing.Size(6, 13)
    Me.ClientSize = New System.Drawing.Size(604, 369)
    Me.Controls.Add(Me.Label2)
    Me.Controls.Add(Me.Label1)
    Me.Controls.Add(Me.btnAddCust)
    Me.Controls.Add(Me.ssSearch)
    Me.Controls.Add(Me.btnFind)
    Me.Controls.Add(Me.ssCust)
    Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Name = "FindCust"
    Me.Text = "查找客户"
    CType(Me.ssCust, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.ssCust_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.ssSearch_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.ssSearch, System.ComponentModel.ISupportInitialize).EndInit()
    Me.ResumeLayout(False)

  End Sub

End Class
