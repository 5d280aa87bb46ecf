Partial Class DSDMForm
    Inherits System.Windows.Forms.Form

    'Windows 窗体设计器要求以下过程
    'Windows 窗体设计器可以修改它。
    '不要使用代码编辑器修改它。
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub


    Private components As System.ComponentModel.IContainer

    Friend WithEvents ListBox1 As System.Windows.Forms.ListBox
    Friend WithEvents SheetView1 As FarPoint.Win.Spread.SheetView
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
    Friend WithEvents MenuItem32 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem33 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem34 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem35 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem36 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem38 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem39 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem40 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem41 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem42 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem43 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem44 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem45 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem46 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem47 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem48 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem49 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem50 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem51 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem52 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem53 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem54 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem55 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem56 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem57 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem59 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem60 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem61 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem63 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem64 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem65 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem66 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem67 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem68 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem70 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem69 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem71 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem72 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem73 As System.Windows.Forms.MenuItem
    Friend WithEvents SheetView2 As FarPoint.Win.Spread.SheetView
    Friend WithEvents MenuItem74 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem78 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem79 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem80 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem81 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem75 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem76 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem77 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem83 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem82 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem84 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem85 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem37 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem86 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem87 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem88 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem89 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem58 As System.Windows.Forms.MenuItem
    Friend WithEvents FpSpread1 As FarPoint.Win.Spread.FpSpread
    Friend WithEvents FpSpread1_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents FpSpread2 As FarPoint.Win.Spread.FpSpread
    Friend WithEvents FpSpread2_Sheet1 As FarPoint.Win.Spread.SheetView

    '注意: 以下过程是 Windows 窗体设计器所必需的
    '可以使用 Windows 窗体设计器修改它。  
    '不要使用代码编辑器修改它。
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.ListBox1 = New System.Windows.Forms.ListBox
        Me.MainMenu1 = New System.Windows.Forms.MainMenu
        Me.MenuItem1 = New System.Windows.Forms.MenuItem
        Me.MenuItem2 = New System.Windows.Forms.MenuItem
        Me.MenuItem3 = New System.Windows.Forms.MenuItem
        Me.MenuItem4 = New System.Windows.Forms.MenuItem
        Me.MenuItem5 = New System.Windows.Forms.MenuItem
        Me.MenuItem6 = New System.Windows.Forms.MenuItem
        Me.MenuItem7 = New System.Windows.Forms.MenuItem
        Me.MenuItem8 = New System.Windows.Forms.MenuItem
        Me.MenuItem9 = New System.Windows.Forms.MenuItem
        Me.MenuItem10 = New System.Windows.Forms.MenuItem
        Me.MenuItem11 = New System.Windows.Forms.MenuItem
        Me.MenuItem12 = New System.Windows.Forms.MenuItem
        Me.MenuItem13 = New System.Windows.Forms.MenuItem
        Me.MenuItem75 = New System.Windows.Forms.MenuItem
        Me.MenuItem76 = New System.Windows.Forms.MenuItem
        Me.MenuItem14 = New System.Windows.Forms.MenuItem
        Me.MenuItem15 = New System.Windows.Forms.MenuItem
        Me.MenuItem16 = New System.Windows.Forms.MenuItem
        Me.MenuItem79 = New System.Windows.Forms.MenuItem
        Me.MenuItem80 = New System.Windows.Forms.MenuItem
        Me.MenuItem81 = New System.Windows.Forms.MenuItem
        Me.MenuItem77 = New System.Windows.Forms.MenuItem
        Me.MenuItem17 = New System.Windows.Forms.MenuItem
        Me.MenuItem18 = New System.Windows.Forms.MenuItem
        Me.MenuItem19 = New System.Windows.Forms.MenuItem
        Me.MenuItem20 = New System.Windows.Forms.MenuItem
        Me.MenuItem21 = New System.Windows.Forms.MenuItem
        Me.MenuItem24 = New System.Windows.Forms.MenuItem
        Me.MenuItem25 = New System.Windows.Forms.MenuItem
        Me.MenuItem26 = New System.Windows.Forms.MenuItem
        Me.MenuItem83 = New System.Windows.Forms.MenuItem
        Me.MenuItem22 = New System.Windows.Forms.MenuItem
        Me.MenuItem23 = New System.Windows.Forms.MenuItem
        Me.MenuItem82 = New System.Windows.Forms.MenuItem
        Me.MenuItem84 = New System.Windows.Forms.MenuItem
        Me.MenuItem27 = New System.Windows.Forms.MenuItem
        Me.MenuItem28 = New System.Windows.Forms.MenuItem
        Me.MenuItem29 = New System.Windows.Forms.MenuItem
        Me.MenuItem30 = New System.Windows.Forms.MenuItem
        Me.MenuItem31 = New System.Windows.Forms.MenuItem
        Me.MenuItem32 = New System.Windows.Forms.MenuItem
        Me.MenuItem33 = New System.Windows.Forms.MenuItem
        Me.MenuItem85 = New System.Windows.Forms.MenuItem
        Me.MenuItem34 = New System.Windows.Forms.MenuItem
        Me.MenuItem35 = New System.Windows.Forms.MenuItem
        Me.MenuItem36 = New System.Windows.Forms.MenuItem
        Me.MenuItem38 = New System.Windows.Forms.MenuItem
        Me.MenuItem39 = New System.Windows.Forms.MenuItem
        Me.MenuItem37 = New System.Windows.Forms.MenuItem
        Me.MenuItem40 = New System.Windows.Forms.MenuItem
        Me.MenuItem41 = New System.Windows.Forms.MenuItem
        Me.MenuItem42 = New System.Windows.Forms.MenuItem
        Me.MenuItem43 = New System.Windows.Forms.MenuItem
        Me.MenuItem86 = New System.Windows.Forms.MenuItem
        Me.MenuItem44 = New System.Windows.Forms.MenuItem
        Me.MenuItem45 = New System.Windows.Forms.MenuItem
        Me.MenuItem46 = New System.Windows.Forms.MenuItem
        Me.MenuItem47 = New System.Windows.Forms.MenuItem
        Me.MenuItem48 = New System.Windows.Forms.MenuItem
        Me.MenuItem49 = New System.Windows.Forms.MenuItem
        Me.MenuItem50 = New System.Windows.Forms.MenuItem
        Me.MenuItem87 = New System.Windows.Forms.MenuItem
        Me.MenuItem51 = New System.Windows.Forms.MenuItem
        Me.MenuItem52 = New System.Windows.Forms.MenuItem
        Me.MenuItem53 = New System.Windows.Forms.MenuItem
        Me.MenuItem88 = New System.Windows.Forms.MenuItem
        Me.MenuItem54 = New System.Windows.Forms.MenuItem
        Me.MenuItem89 = New System.Windows.Forms.MenuItem
        Me.MenuItem55 = New System.Windows.Forms.MenuItem
        Me.MenuItem56 = New System.Windows.Forms.MenuItem
        Me.MenuItem57 = New System.Windows.Forms.MenuItem
        Me.MenuItem59 = New System.Windows.Forms.MenuItem
        Me.MenuItem60 = New System.Windows.Forms.MenuItem
        Me.MenuItem61 = New System.Windows.Forms.MenuItem
        Me.MenuItem63 = New System.Windows.Forms.MenuItem
        Me.MenuItem64 = New System.Windows.Forms.MenuItem
        Me.MenuItem65 = New System.Windows.Forms.MenuItem
        Me.MenuItem66 = New System.Windows.Forms.MenuItem
        Me.MenuItem67 = New System.Windows.Forms.MenuItem
        Me.MenuItem68 = New System.Windows.Forms.MenuItem
        Me.MenuItem70 = New System.Windows.Forms.MenuItem
        Me.MenuItem69 = New System.Windows.Forms.MenuItem
        Me.MenuItem58 = New System.Windows.Forms.MenuItem
        Me.MenuItem71 = New System.Windows.Forms.MenuItem
        Me.MenuItem72 = New System.Windows.Forms.MenuItem
        Me.MenuItem73 = New System.Windows.Forms.MenuItem
        Me.MenuItem74 = New System.Windows.Forms.MenuItem
        Me.MenuItem78 = New System.Windows.Forms.MenuItem
        Me.FpSpread1 = New FarPoint.Win.Spread.FpSpread
        Me.FpSpread1_Sheet1 = New FarPoint.Win.Spread.SheetView
        Me.FpSpread2 = New FarPoint.Win.Spread.FpSpread
        Me.FpSpread2_Sheet1 = New FarPoint.Win.Spread.SheetView
        CType(Me.FpSpread1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FpSpread1_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FpSpread2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FpSpread2_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ListBox1
        '
        Me.ListBox1.Location = New System.Drawing.Point(408, 24)
        Me.ListBox1.Name = "ListBox1"
        Me.ListBox1.Size = New System.Drawing.Size(168, 95)
        Me.ListBox1.TabIndex = 1
        '
        'MainMenu1
        '
        Me.MainMenu1.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItem1, Me.MenuItem9, Me.MenuItem60, Me.MenuItem78})
        '
        'MenuItem1
        '
        Me.MenuItem1.Index = 0
        Me.MenuItem1.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItem2, Me.MenuItem3, Me.MenuItem4, Me.MenuItem5, Me.MenuItem6, Me.MenuItem7, Me.MenuItem8})
        Me.MenuItem1.Text = "DefaultSheetDataModel 构造函数"
        '
        'MenuItem2
        '
        Me.MenuItem2.Index = 0
        Me.MenuItem2.Text = "Empty"
        '
        'MenuItem3
        '
        Me.MenuItem3.Index = 1
        Me.MenuItem3.Text = "DataSet"
        '
        'MenuItem4
        '
        Me.MenuItem4.Index = 2
        Me.MenuItem4.Text = "DataSet,String"
        '
        'MenuItem5
        '
        Me.MenuItem5.Index = 3
        Me.MenuItem5.Text = "DataTable"
        '
        'MenuItem6
        '
        Me.MenuItem6.Index = 4
        Me.MenuItem6.Text = "IList,Type"
        '
        'MenuItem7
        '
        Me.MenuItem7.Index = 5
        Me.MenuItem7.Text = "IListSource,Type"
        '
        'MenuItem8
        '
        Me.MenuItem8.Index = 6
        Me.MenuItem8.Text = "Int32,Int32"
        '
        'MenuItem9
        '
        Me.MenuItem9.Index = 1
        Me.MenuItem9.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItem10, Me.MenuItem11, Me.MenuItem12, Me.MenuItem13, Me.MenuItem75, Me.MenuItem76, Me.MenuItem14, Me.MenuItem15, Me.MenuItem16, Me.MenuItem79, Me.MenuItem77, Me.MenuItem17, Me.MenuItem18, Me.MenuItem19, Me.MenuItem20, Me.MenuItem21, Me.MenuItem24, Me.MenuItem25, Me.MenuItem26, Me.MenuItem83, Me.MenuItem22, Me.MenuItem23, Me.MenuItem82, Me.MenuItem84, Me.MenuItem27, Me.MenuItem28, Me.MenuItem29, Me.MenuItem30, Me.MenuItem31, Me.MenuItem32, Me.MenuItem33, Me.MenuItem85, Me.MenuItem34, Me.MenuItem35, Me.MenuItem36, Me.MenuItem38, Me.MenuItem39, Me.MenuItem37, Me.MenuItem40, Me.MenuItem41, Me.MenuItem42, Me.MenuItem43, Me.MenuItem86, Me.MenuItem44, Me.MenuItem45, Me.MenuItem46, Me.MenuItem47, Me.MenuItem48, Me.MenuItem49, Me.MenuItem50, Me.MenuItem87, Me.MenuItem51, Me.MenuItem52, Me.MenuItem53, Me.MenuItem88, Me.MenuItem54, Me.MenuItem89, Me.MenuItem55, Me.MenuItem56, Me.MenuItem57, Me.MenuItem59})
        Me.MenuItem9.Text = "DefaultSheetDataModel 方法"
        '
        'MenuItem10
        '
        Me.MenuItem10.Index = 0
        Me.MenuItem10.Text = "AddColumn"
        '
        'MenuItem11
        '
        Me.MenuItem11.Index = 1
        Me.MenuItem11.Text = "AddColumn(Int32)"
        '
        'MenuItem12
        '
        Me.MenuItem12.Index = 2
        Me.MenuItem12.Text = "AddColumns"
        '
        'MenuItem13
        '
        Me.MenuItem13.Index = 3
        Me.MenuItem13.Text = "AddCustomFunction"
        '
        'MenuItem75
        '
        Me.MenuItem75.Index = 4
        Me.MenuItem75.Text = "AddCustomName(String,Expression)"
        '
        'MenuItem76
        '
        Me.MenuItem76.Index = 5
        Me.MenuItem76.Text = "AddCustomName(String,String,Int32,Int32)"
        '
        'MenuItem14
        '
        Me.MenuItem14.Index = 6
        Me.MenuItem14.Text = "AddRow"
        '
        'MenuItem15
        '
        Me.MenuItem15.Index = 7
        Me.MenuItem15.Text = "AddRow(Int32)"
        '
        'MenuItem16
        '
        Me.MenuItem16.Index = 8
        Me.MenuItem16.Text = "AddRows"
        '
        'MenuItem79
        '
        Me.MenuItem79.Index = 9
        Me.MenuItem79.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItem80, Me.MenuItem81})
        Me.MenuItem79.Text = "AddRowToDataSource"
        '
        'MenuItem80
        '
        Me.MenuItem80.Index = 0
        Me.MenuItem80.Text = "SetupData"
        '
        'MenuItem81
        '
        Me.MenuItem81.Index = 1
        Me.MenuItem81.Text = "AddRowToData"
        '
        'MenuItem77
        '
        Me.MenuItem77.Index = 10
        Me.MenuItem77.Text = "AddUnboundRows"
        '
        'MenuItem17
        '
        Me.MenuItem17.Index = 11
        Me.MenuItem17.Text = "Clear"
        '
        'MenuItem18
        '
        Me.MenuItem18.Index = 12
        Me.MenuItem18.Text = "ClearData"
        '
        'MenuItem19
        '
        Me.MenuItem19.Index = 13
        Me.MenuItem19.Text = "ClearFormulas"
        '
        'MenuItem20
        '
        Me.MenuItem20.Index = 14
        Me.MenuItem20.Text = "Copy"
        '
        'MenuItem21
        '
        Me.MenuItem21.Index = 15
        Me.MenuItem21.Text = "Deserialize"
        '
        'MenuItem24
        '
        Me.MenuItem24.Index = 16
        Me.MenuItem24.Text = "GetArray"
        '
        'MenuItem25
        '
        Me.MenuItem25.Index = 17
        Me.MenuItem25.Text = "GetChildDataModel"
        '
        'MenuItem26
        '
        Me.MenuItem26.Index = 18
        Me.MenuItem26.Text = "GetChildRelation"
        '
        'MenuItem83
        '
        Me.MenuItem83.Index = 19
        Me.MenuItem83.Text = "GetCustomFunction"
        '
        'MenuItem22
        '
        Me.MenuItem22.Index = 20
        Me.MenuItem22.Text = "GetCustomFunctionEnumerator"
        '
        'MenuItem23
        '
        Me.MenuItem23.Index = 21
        Me.MenuItem23.Text = "GetCustomName(String)"
        '
        'MenuItem82
        '
        Me.MenuItem82.Index = 22
        Me.MenuItem82.Text = "GetCustomName(String,Int32,Int32)"
        '
        'MenuItem84
        '
        Me.MenuItem84.Index = 23
        Me.MenuItem84.Text = "GetCustomNameEnumerator"
        '
        'MenuItem27
        '
        Me.MenuItem27.Index = 24
        Me.MenuItem27.Text = "GetDataColumnFromModelColumn"
        '
        'MenuItem28
        '
        Me.MenuItem28.Index = 25
        Me.MenuItem28.Text = "GetDataColumnName"
        '
        'MenuItem29
        '
        Me.MenuItem29.Index = 26
        Me.MenuItem29.Text = "GetDataRow"
        '
        'MenuItem30
        '
        Me.MenuItem30.Index = 27
        Me.MenuItem30.Text = "GetDataRowFromModelRow"
        '
        'MenuItem31
        '
        Me.MenuItem31.Index = 28
        Me.MenuItem31.Text = "GetDataTable"
        '
        'MenuItem32
        '
        Me.MenuItem32.Index = 29
        Me.MenuItem32.Text = "GetDataView"
        '
        'MenuItem33
        '
        Me.MenuItem33.Index = 30
        Me.MenuItem33.Text = "GetDataView(Boolean)"
        '
        'MenuItem85
        '
        Me.MenuItem85.Index = 31
        Me.MenuItem85.Text = "GetExpression"
        '
        'MenuItem34
        '
        Me.MenuItem34.Index = 32
        Me.MenuItem34.Text = "Get/SetFormula"
        '
        'MenuItem35
        '
        Me.MenuItem35.Index = 33
        Me.MenuItem35.Text = "GetModelColumnFromDataColumn"
        '
        'MenuItem36
        '
        Me.MenuItem36.Index = 34
        Me.MenuItem36.Text = "GetModelRowFromDataRow"
        '
        'MenuItem38
        '
        Me.MenuItem38.Index = 35
        Me.MenuItem38.Text = "Get/SetNote"
        '
        'MenuItem39
        '
        Me.MenuItem39.Index = 36
        Me.MenuItem39.Text = "Get/SetTag"
        '
        'MenuItem37
        '
        Me.MenuItem37.Index = 37
        Me.MenuItem37.Text = "GetUnboundValue"
        '
        'MenuItem40
        '
        Me.MenuItem40.Index = 38
        Me.MenuItem40.Text = "GetValue"
        '
        'MenuItem41
        '
        Me.MenuItem41.Index = 39
        Me.MenuItem41.Text = "IsColumnBound"
        '
        'MenuItem42
        '
        Me.MenuItem42.Index = 40
        Me.MenuItem42.Text = "IsEditable"
        '
        'MenuItem43
        '
        Me.MenuItem43.Index = 41
        Me.MenuItem43.Text = "IsEmpty"
        '
        'MenuItem86
        '
        Me.MenuItem86.Index = 42
        Me.MenuItem86.Text = "IsRowBound"
        '
        'MenuItem44
        '
        Me.MenuItem44.Index = 43
        Me.MenuItem44.Text = "IsRowUsed"
        '
        'MenuItem45
        '
        Me.MenuItem45.Index = 44
        Me.MenuItem45.Text = "Move"
        '
        'MenuItem46
        '
        Me.MenuItem46.Index = 45
        Me.MenuItem46.Text = "Recalculate"
        '
        'MenuItem47
        '
        Me.MenuItem47.Index = 46
        Me.MenuItem47.Text = "RecalculateAll"
        '
        'MenuItem48
        '
        Me.MenuItem48.Index = 47
        Me.MenuItem48.Text = "RemoveColumn"
        '
        'MenuItem49
        '
        Me.MenuItem49.Index = 48
        Me.MenuItem49.Text = "RemoveColumns"
        '
        'MenuItem50
        '
        Me.MenuItem50.Index = 49
        Me.MenuItem50.Text = "RemoveCustomFunction"
        '
        'MenuItem87
        '
        Me.MenuItem87.Index = 50
        Me.MenuItem87.Text = "RemoveCustomName"
        '
        'MenuItem51
        '
        Me.MenuItem51.Index = 51
        Me.MenuItem51.Text = "RemoveRow"
        '
        'MenuItem52
        '
        Me.MenuItem52.Index = 52
        Me.MenuItem52.Text = "RemoveRows"
        '
        'MenuItem53
        '
        Me.MenuItem53.Index = 53
        Me.MenuItem53.Text = "Serialize(XmlTextWriter)"
        '
        'MenuItem88
        '
        Me.MenuItem88.Index = 54
        Me.MenuItem88.Text = "Serialize(XmlTextWriter,Boolean)"
        '
        'MenuItem54
        '
        Me.MenuItem54.Index = 55
        Me.MenuItem54.Text = "SetArray"
        '
        'MenuItem89
        '
        Me.MenuItem89.Index = 56
        Me.MenuItem89.Text = "SetExpression"
        '
        'MenuItem55
        '
        Me.MenuItem55.Index = 57
        Me.MenuItem55.Text = "SetModelDataColumn(Int32,Int32)"
        '
        'MenuItem56
        '
        Me.MenuItem56.Index = 58
        Me.MenuItem56.Text = "SetModelDataColumn(Int32,String)"
        '
        'MenuItem57
        '
        Me.MenuItem57.Index = 59
        Me.MenuItem57.Text = "SetValue(Int32,Int32,Object)"
        '
        'MenuItem59
        '
        Me.MenuItem59.Index = 60
        Me.MenuItem59.Text = "Swap"
        '
        'MenuItem60
        '
        Me.MenuItem60.Index = 2
        Me.MenuItem60.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItem61, Me.MenuItem63, Me.MenuItem64, Me.MenuItem65, Me.MenuItem66, Me.MenuItem67, Me.MenuItem68, Me.MenuItem70, Me.MenuItem69, Me.MenuItem58, Me.MenuItem71, Me.MenuItem72, Me.MenuItem73, Me.MenuItem74})
        Me.MenuItem60.Text = "DefaultSheetDataModel 属性"
        '
        'MenuItem61
        '
        Me.MenuItem61.Index = 0
        Me.MenuItem61.Text = "AutoCalculation"
        '
        'MenuItem63
        '
        Me.MenuItem63.Index = 1
        Me.MenuItem63.Text = "AutoGenerateColumns"
        '
        'MenuItem64
        '
        Me.MenuItem64.Index = 2
        Me.MenuItem64.Text = "CanSerializeXml"
        '
        'MenuItem65
        '
        Me.MenuItem65.Index = 3
        Me.MenuItem65.Text = "ChildRelationCount"
        '
        'MenuItem66
        '
        Me.MenuItem66.Index = 4
        Me.MenuItem66.Text = "ColumnCount"
        '
        'MenuItem67
        '
        Me.MenuItem67.Index = 5
        Me.MenuItem67.Text = "DataMember"
        '
        'MenuItem68
        '
        Me.MenuItem68.Index = 6
        Me.MenuItem68.Text = "DataSource"
        '
        'MenuItem70
        '
        Me.MenuItem70.Index = 7
        Me.MenuItem70.Text = "ItemType"
        '
        'MenuItem69
        '
        Me.MenuItem69.Index = 8
        Me.MenuItem69.Text = "Iteration/MaximumIterations"
        '
        'MenuItem58
        '
        Me.MenuItem58.Index = 9
        Me.MenuItem58.Text = "MaximumChange"
        '
        'MenuItem71
        '
        Me.MenuItem71.Index = 10
        Me.MenuItem71.Text = "NonEmptyColumnCount"
        '
        'MenuItem72
        '
        Me.MenuItem72.Index = 11
        Me.MenuItem72.Text = "NonEmptyRowCount"
        '
        'MenuItem73
        '
        Me.MenuItem73.Index = 12
        Me.MenuItem73.Text = "Parent"
        '
        'MenuItem74
        '
        Me.MenuItem74.Index = 13
        Me.MenuItem74.Text = "ReferenceStyle"
        '
        'MenuItem78
        '
        Me.MenuItem78.Index = 3
        Me.MenuItem78.Text = "恢复"
        '
        'FpSpread1
        '
        Me.FpSpread1.Location = New System.Drawing.Point(48, 24)
        Me.FpSpread1.Name = "FpSpread1"
        Me.FpSpread1.RetainSelectionBlock = True
        Me.FpSpread1.Sheets.Add(Me.FpSpread1_Sheet1)
        Me.FpSpread1.Size = New System.Drawing.Size(296, 192)
        Me.FpSpread1.TabIndex = 2
        Me.FpSpread1.TabStripRatio = 0.5
        '
        'FpSpread1_Sheet1
        '
        Me.FpSpread1_Sheet1.SheetName = "Sheet1"
        '
        'FpSpread2
        '
        Me.FpSpread2.Location = New System.Drawing.Point(48, 248)
        Me.FpSpread2.Name = "FpSpread2"
        Me.FpSpread2.RetainSelectionBlock = True
        Me.FpSpread2.Sheets.Add(Me.FpSpread2_Sheet1)
        Me.FpSpread2.Size = New System.Drawing.Size(296, 128)
        Me.FpSpread2.TabIndex = 3
        Me.FpSpread2.TabStripRatio = 0.5
        '
        'FpSpread2_Sheet1
        '
        Me.FpSpread2_Sheet1.SheetName = "Sheet1"
        '
        'DSDMForm
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(712, 491)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.FpSpread2, Me.FpSpread1, Me.ListBox1})
        Me.Menu = Me.MainMenu1
        Me.Name = "Form1"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "VB - DataModel"
        CType(Me.FpSpread1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FpSpread1_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FpSpread2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FpSpread2_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
