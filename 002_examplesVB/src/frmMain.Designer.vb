Partial Class frmMain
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
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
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
    Friend WithEvents MenuItem37 As System.Windows.Forms.MenuItem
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
    Friend WithEvents MenuItem58 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem59 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem60 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem61 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem62 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem63 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem65 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem66 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem67 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem68 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem69 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem70 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem71 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem72 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem73 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem74 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem75 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem76 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem77 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem78 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem79 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem80 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem81 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem82 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem83 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem84 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem85 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem86 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem87 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem88 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem89 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem90 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem91 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem92 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem93 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem94 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem95 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem96 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem97 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem98 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem99 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem100 As System.Windows.Forms.MenuItem
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMain))
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.MainMenu1 = New System.Windows.Forms.MainMenu(Me.components)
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
        Me.MenuItem14 = New System.Windows.Forms.MenuItem
        Me.MenuItem15 = New System.Windows.Forms.MenuItem
        Me.MenuItem16 = New System.Windows.Forms.MenuItem
        Me.MenuItem17 = New System.Windows.Forms.MenuItem
        Me.MenuItem18 = New System.Windows.Forms.MenuItem
        Me.MenuItem19 = New System.Windows.Forms.MenuItem
        Me.MenuItem20 = New System.Windows.Forms.MenuItem
        Me.MenuItem21 = New System.Windows.Forms.MenuItem
        Me.MenuItem22 = New System.Windows.Forms.MenuItem
        Me.MenuItem23 = New System.Windows.Forms.MenuItem
        Me.MenuItem24 = New System.Windows.Forms.MenuItem
        Me.MenuItem25 = New System.Windows.Forms.MenuItem
        Me.MenuItem26 = New System.Windows.Forms.MenuItem
        Me.MenuItem27 = New System.Windows.Forms.MenuItem
        Me.MenuItem28 = New System.Windows.Forms.MenuItem
        Me.MenuItem29 = New System.Windows.Forms.MenuItem
        Me.MenuItem30 = New System.Windows.Forms.MenuItem
        Me.MenuItem31 = New System.Windows.Forms.MenuItem
        Me.MenuItem32 = New System.Windows.Forms.MenuItem
        Me.MenuItem33 = New System.Windows.Forms.MenuItem
        Me.MenuItem34 = New System.Windows.Forms.MenuItem
        Me.MenuItem35 = New System.Windows.Forms.MenuItem
        Me.MenuItem36 = New System.Windows.Forms.MenuItem
        Me.MenuItem37 = New System.Windows.Forms.MenuItem
        Me.MenuItem38 = New System.Windows.Forms.MenuItem
        Me.MenuItem39 = New System.Windows.Forms.MenuItem
        Me.MenuItem40 = New System.Windows.Forms.MenuItem
        Me.MenuItem41 = New System.Windows.Forms.MenuItem
        Me.MenuItem42 = New System.Windows.Forms.MenuItem
        Me.MenuItem43 = New System.Windows.Forms.MenuItem
        Me.MenuItem44 = New System.Windows.Forms.MenuItem
        Me.MenuItem45 = New System.Windows.Forms.MenuItem
        Me.MenuItem46 = New System.Windows.Forms.MenuItem
        Me.MenuItem47 = New System.Windows.Forms.MenuItem
        Me.MenuItem48 = New System.Windows.Forms.MenuItem
        Me.MenuItem49 = New System.Windows.Forms.MenuItem
        Me.MenuItem50 = New System.Windows.Forms.MenuItem
        Me.MenuItem51 = New System.Windows.Forms.MenuItem
        Me.MenuItem52 = New System.Windows.Forms.MenuItem
        Me.MenuItem53 = New System.Windows.Forms.MenuItem
        Me.MenuItem54 = New System.Windows.Forms.MenuItem
        Me.MenuItem55 = New System.Windows.Forms.MenuItem
        Me.MenuItem56 = New System.Windows.Forms.MenuItem
        Me.MenuItem57 = New System.Windows.Forms.MenuItem
        Me.MenuItem58 = New System.Windows.Forms.MenuItem
        Me.MenuItem59 = New System.Windows.Forms.MenuItem
        Me.MenuItem60 = New System.Windows.Forms.MenuItem
        Me.MenuItem61 = New System.Windows.Forms.MenuItem
        Me.MenuItem62 = New System.Windows.Forms.MenuItem
        Me.MenuItem63 = New System.Windows.Forms.MenuItem
        Me.MenuItem65 = New System.Windows.Forms.MenuItem
        Me.MenuItem66 = New System.Windows.Forms.MenuItem
        Me.MenuItem67 = New System.Windows.Forms.MenuItem
        Me.MenuItem68 = New System.Windows.Forms.MenuItem
        Me.MenuItem69 = New System.Windows.Forms.MenuItem
        Me.MenuItem70 = New System.Windows.Forms.MenuItem
        Me.MenuItem71 = New System.Windows.Forms.MenuItem
        Me.MenuItem72 = New System.Windows.Forms.MenuItem
        Me.MenuItem73 = New System.Windows.Forms.MenuItem
        Me.MenuItem74 = New System.Windows.Forms.MenuItem
        Me.MenuItem75 = New System.Windows.Forms.MenuItem
        Me.MenuItem76 = New System.Windows.Forms.MenuItem
        Me.MenuItem77 = New System.Windows.Forms.MenuItem
        Me.MenuItem78 = New System.Windows.Forms.MenuItem
        Me.MenuItem79 = New System.Windows.Forms.MenuItem
        Me.MenuItem80 = New System.Windows.Forms.MenuItem
        Me.MenuItem81 = New System.Windows.Forms.MenuItem
        Me.MenuItem82 = New System.Windows.Forms.MenuItem
        Me.MenuItem83 = New System.Windows.Forms.MenuItem
        Me.MenuItem84 = New System.Windows.Forms.MenuItem
        Me.MenuItem85 = New System.Windows.Forms.MenuItem
        Me.MenuItem86 = New System.Windows.Forms.MenuItem
        Me.MenuItem87 = New System.Windows.Forms.MenuItem
        Me.MenuItem88 = New System.Windows.Forms.MenuItem
        Me.MenuItem89 = New System.Windows.Forms.MenuItem
        Me.MenuItem90 = New System.Windows.Forms.MenuItem
        Me.MenuItem91 = New System.Windows.Forms.MenuItem
        Me.MenuItem92 = New System.Windows.Forms.MenuItem
        Me.MenuItem93 = New System.Windows.Forms.MenuItem
        Me.MenuItem94 = New System.Windows.Forms.MenuItem
        Me.MenuItem95 = New System.Windows.Forms.MenuItem
        Me.MenuItem96 = New System.Windows.Forms.MenuItem
        Me.MenuItem97 = New System.Windows.Forms.MenuItem
        Me.MenuItem98 = New System.Windows.Forms.MenuItem
        Me.MenuItem99 = New System.Windows.Forms.MenuItem
        Me.MenuItem100 = New System.Windows.Forms.MenuItem
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(0, 0)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(410, 353)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox1.TabIndex = 0
        Me.PictureBox1.TabStop = False
        '
        'MainMenu1
        '
        Me.MainMenu1.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItem1})
        '
        'MenuItem1
        '
        Me.MenuItem1.Index = 0
        Me.MenuItem1.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItem2, Me.MenuItem33, Me.MenuItem65, Me.MenuItem83})
        Me.MenuItem1.Text = "VB 示例"
        '
        'MenuItem2
        '
        Me.MenuItem2.Index = 0
        Me.MenuItem2.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItem3, Me.MenuItem4, Me.MenuItem5, Me.MenuItem6, Me.MenuItem7, Me.MenuItem8, Me.MenuItem9, Me.MenuItem10, Me.MenuItem11, Me.MenuItem12, Me.MenuItem13, Me.MenuItem14, Me.MenuItem15, Me.MenuItem16, Me.MenuItem17, Me.MenuItem18, Me.MenuItem19, Me.MenuItem20, Me.MenuItem21, Me.MenuItem22, Me.MenuItem23, Me.MenuItem24, Me.MenuItem25, Me.MenuItem26, Me.MenuItem27, Me.MenuItem28, Me.MenuItem29, Me.MenuItem30, Me.MenuItem31, Me.MenuItem32})
        Me.MenuItem2.Text = "A - D"
        '
        'MenuItem3
        '
        Me.MenuItem3.Index = 0
        Me.MenuItem3.Text = "AlternatingRow"
        '
        'MenuItem4
        '
        Me.MenuItem4.Index = 1
        Me.MenuItem4.Text = "AutoSize"
        '
        'MenuItem5
        '
        Me.MenuItem5.Index = 2
        Me.MenuItem5.Text = "BaseSheetAxisModel"
        '
        'MenuItem6
        '
        Me.MenuItem6.Index = 3
        Me.MenuItem6.Text = "BaseSheetDataModel"
        '
        'MenuItem7
        '
        Me.MenuItem7.Index = 4
        Me.MenuItem7.Text = "BaseSheetSelectionModel"
        '
        'MenuItem8
        '
        Me.MenuItem8.Index = 5
        Me.MenuItem8.Text = "BaseSheetSpanModel"
        '
        'MenuItem9
        '
        Me.MenuItem9.Index = 6
        Me.MenuItem9.Text = "BaseSheetStyleModel"
        '
        'MenuItem10
        '
        Me.MenuItem10.Index = 7
        Me.MenuItem10.Text = "ButtonCellType"
        '
        'MenuItem11
        '
        Me.MenuItem11.Index = 8
        Me.MenuItem11.Text = "Cell"
        '
        'MenuItem12
        '
        Me.MenuItem12.Index = 9
        Me.MenuItem12.Text = "CellRange"
        '
        'MenuItem13
        '
        Me.MenuItem13.Index = 10
        Me.MenuItem13.Text = "CharacterSet"
        '
        'MenuItem14
        '
        Me.MenuItem14.Index = 11
        Me.MenuItem14.Text = "CheckBoxCellType"
        '
        'MenuItem15
        '
        Me.MenuItem15.Index = 12
        Me.MenuItem15.Text = "Column"
        '
        'MenuItem16
        '
        Me.MenuItem16.Index = 13
        Me.MenuItem16.Text = "ColumnHeader"
        '
        'MenuItem17
        '
        Me.MenuItem17.Index = 14
        Me.MenuItem17.Text = "Columns"
        '
        'MenuItem18
        '
        Me.MenuItem18.Index = 15
        Me.MenuItem18.Text = "ComboBoxCellType"
        '
        'MenuItem19
        '
        Me.MenuItem19.Index = 16
        Me.MenuItem19.Text = "CurrencyCellType"
        '
        'MenuItem20
        '
        Me.MenuItem20.Index = 17
        Me.MenuItem20.Text = "CurrencyNegativeFormat"
        '
        'MenuItem21
        '
        Me.MenuItem21.Index = 18
        Me.MenuItem21.Text = "CurrencyPositiveFormat"
        '
        'MenuItem22
        '
        Me.MenuItem22.Index = 19
        Me.MenuItem22.Text = "CursorType"
        '
        'MenuItem23
        '
        Me.MenuItem23.Index = 20
        Me.MenuItem23.Text = "DateTimeCellType"
        '
        'MenuItem24
        '
        Me.MenuItem24.Index = 21
        Me.MenuItem24.Text = "DateTimeFormat"
        '
        'MenuItem25
        '
        Me.MenuItem25.Index = 22
        Me.MenuItem25.Text = "DefaultSheetAxisModel"
        '
        'MenuItem26
        '
        Me.MenuItem26.Index = 23
        Me.MenuItem26.Text = "DefaultSheetDataModel"
        '
        'MenuItem27
        '
        Me.MenuItem27.Index = 24
        Me.MenuItem27.Text = "DefaultSheetSelectionModel"
        '
        'MenuItem28
        '
        Me.MenuItem28.Index = 25
        Me.MenuItem28.Text = "DefaultSheetSpanModel"
        '
        'MenuItem29
        '
        Me.MenuItem29.Index = 26
        Me.MenuItem29.Text = "DefaultSheetStyleModel"
        '
        'MenuItem30
        '
        Me.MenuItem30.Index = 27
        Me.MenuItem30.Text = "DefaultSkins"
        '
        'MenuItem31
        '
        Me.MenuItem31.Index = 28
        Me.MenuItem31.Text = "DefaultStyleCollection"
        '
        'MenuItem32
        '
        Me.MenuItem32.Index = 29
        Me.MenuItem32.Text = "DocumentModels"
        '
        'MenuItem33
        '
        Me.MenuItem33.Index = 1
        Me.MenuItem33.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItem34, Me.MenuItem35, Me.MenuItem36, Me.MenuItem37, Me.MenuItem38, Me.MenuItem39, Me.MenuItem40, Me.MenuItem41, Me.MenuItem42, Me.MenuItem43, Me.MenuItem44, Me.MenuItem45, Me.MenuItem46, Me.MenuItem47, Me.MenuItem48, Me.MenuItem49, Me.MenuItem50, Me.MenuItem51, Me.MenuItem52, Me.MenuItem53, Me.MenuItem54, Me.MenuItem55, Me.MenuItem56, Me.MenuItem57, Me.MenuItem58, Me.MenuItem59, Me.MenuItem60, Me.MenuItem61, Me.MenuItem62, Me.MenuItem63})
        Me.MenuItem33.Text = "E - I"
        '
        'MenuItem34
        '
        Me.MenuItem34.Index = 0
        Me.MenuItem34.Text = "EditBaseCellType"
        '
        'MenuItem35
        '
        Me.MenuItem35.Index = 1
        Me.MenuItem35.Text = "EditEnterAction"
        '
        'MenuItem36
        '
        Me.MenuItem36.Index = 2
        Me.MenuItem36.Text = "Enumerations"
        '
        'MenuItem37
        '
        Me.MenuItem37.Index = 3
        Me.MenuItem37.Text = "FpSpread"
        '
        'MenuItem38
        '
        Me.MenuItem38.Index = 4
        Me.MenuItem38.Text = "FpSpreadEvents"
        '
        'MenuItem39
        '
        Me.MenuItem39.Index = 5
        Me.MenuItem39.Text = "GeneralCellType"
        '
        'MenuItem40
        '
        Me.MenuItem40.Index = 6
        Me.MenuItem40.Text = "GridLine"
        '
        'MenuItem41
        '
        Me.MenuItem41.Index = 7
        Me.MenuItem41.Text = "HeaderAutoText"
        '
        'MenuItem42
        '
        Me.MenuItem42.Index = 8
        Me.MenuItem42.Text = "HorizontalPosition"
        '
        'MenuItem43
        '
        Me.MenuItem43.Index = 9
        Me.MenuItem43.Text = "HyperlinkCellType"
        '
        'MenuItem44
        '
        Me.MenuItem44.Index = 10
        Me.MenuItem44.Text = "ICalculationSupport"
        '
        'MenuItem45
        '
        Me.MenuItem45.Index = 11
        Me.MenuItem45.Text = "IChildModelSupport"
        '
        'MenuItem46
        '
        Me.MenuItem46.Index = 12
        Me.MenuItem46.Text = "ICustomFunctionSupport"
        '
        'MenuItem47
        '
        Me.MenuItem47.Index = 13
        Me.MenuItem47.Text = "ICustomNameSupport"
        '
        'MenuItem48
        '
        Me.MenuItem48.Index = 14
        Me.MenuItem48.Text = "IDataSourceSupport"
        '
        'MenuItem49
        '
        Me.MenuItem49.Index = 15
        Me.MenuItem49.Text = "IDisjointSelections"
        '
        'MenuItem50
        '
        Me.MenuItem50.Index = 16
        Me.MenuItem50.Text = "IEditor"
        '
        'MenuItem51
        '
        Me.MenuItem51.Index = 17
        Me.MenuItem51.Text = "IExpressionSupport"
        '
        'MenuItem52
        '
        Me.MenuItem52.Index = 18
        Me.MenuItem52.Text = "IIterationSupport"
        '
        'MenuItem53
        '
        Me.MenuItem53.Index = 19
        Me.MenuItem53.Text = "INamedStyleSupport"
        '
        'MenuItem54
        '
        Me.MenuItem54.Index = 20
        Me.MenuItem54.Text = "INonEmptyCells"
        '
        'MenuItem55
        '
        Me.MenuItem55.Index = 21
        Me.MenuItem55.Text = "InputMap"
        '
        'MenuItem56
        '
        Me.MenuItem56.Index = 22
        Me.MenuItem56.Text = "IRangeSupport"
        '
        'MenuItem57
        '
        Me.MenuItem57.Index = 23
        Me.MenuItem57.Text = "IRenderer"
        '
        'MenuItem58
        '
        Me.MenuItem58.Index = 24
        Me.MenuItem58.Text = "ISheetAxisModel"
        '
        'MenuItem59
        '
        Me.MenuItem59.Index = 25
        Me.MenuItem59.Text = "ISheetDataModel"
        '
        'MenuItem60
        '
        Me.MenuItem60.Index = 26
        Me.MenuItem60.Text = "ISheetSelectionModel"
        '
        'MenuItem61
        '
        Me.MenuItem61.Index = 27
        Me.MenuItem61.Text = "ISheetSpanModel"
        '
        'MenuItem62
        '
        Me.MenuItem62.Index = 28
        Me.MenuItem62.Text = "ISheetStyleModel"
        '
        'MenuItem63
        '
        Me.MenuItem63.Index = 29
        Me.MenuItem63.Text = "ISubEditor"
        '
        'MenuItem65
        '
        Me.MenuItem65.Index = 2
        Me.MenuItem65.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItem66, Me.MenuItem67, Me.MenuItem68, Me.MenuItem69, Me.MenuItem70, Me.MenuItem71, Me.MenuItem72, Me.MenuItem73, Me.MenuItem74, Me.MenuItem75, Me.MenuItem76, Me.MenuItem77, Me.MenuItem78, Me.MenuItem79, Me.MenuItem80, Me.MenuItem81, Me.MenuItem82})
        Me.MenuItem65.Text = "J - R"
        '
        'MenuItem66
        '
        Me.MenuItem66.Index = 0
        Me.MenuItem66.Text = "LeadingZero"
        '
        'MenuItem67
        '
        Me.MenuItem67.Index = 1
        Me.MenuItem67.Text = "MaskCellType"
        '
        'MenuItem68
        '
        Me.MenuItem68.Index = 2
        Me.MenuItem68.Text = "MultiOptionCellType"
        '
        'MenuItem69
        '
        Me.MenuItem69.Index = 3
        Me.MenuItem69.Text = "NamedStyle"
        '
        'MenuItem70
        '
        Me.MenuItem70.Index = 4
        Me.MenuItem70.Text = "NamedStyleCollection"
        '
        'MenuItem71
        '
        Me.MenuItem71.Index = 5
        Me.MenuItem71.Text = "NegativeFormat"
        '
        'MenuItem72
        '
        Me.MenuItem72.Index = 6
        Me.MenuItem72.Text = "NumberCellType"
        '
        'MenuItem73
        '
        Me.MenuItem73.Index = 7
        Me.MenuItem73.Text = "OperationMode"
        '
        'MenuItem74
        '
        Me.MenuItem74.Index = 8
        Me.MenuItem74.Text = "OwnerPrint"
        '
        'MenuItem75
        '
        Me.MenuItem75.Index = 9
        Me.MenuItem75.Text = "PercentCellType"
        '
        'MenuItem76
        '
        Me.MenuItem76.Index = 10
        Me.MenuItem76.Text = "PercentFormat"
        '
        'MenuItem77
        '
        Me.MenuItem77.Index = 11
        Me.MenuItem77.Text = "ProcessTab"
        '
        'MenuItem78
        '
        Me.MenuItem78.Index = 12
        Me.MenuItem78.Text = "ProgressCellType"
        '
        'MenuItem79
        '
        Me.MenuItem79.Index = 13
        Me.MenuItem79.Text = "ResetNamedStyleProperty"
        '
        'MenuItem80
        '
        Me.MenuItem80.Index = 14
        Me.MenuItem80.Text = "Row"
        '
        'MenuItem81
        '
        Me.MenuItem81.Index = 15
        Me.MenuItem81.Text = "RowHeader"
        '
        'MenuItem82
        '
        Me.MenuItem82.Index = 16
        Me.MenuItem82.Text = "Rows"
        '
        'MenuItem83
        '
        Me.MenuItem83.Index = 3
        Me.MenuItem83.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItem84, Me.MenuItem85, Me.MenuItem86, Me.MenuItem87, Me.MenuItem88, Me.MenuItem89, Me.MenuItem90, Me.MenuItem91, Me.MenuItem92, Me.MenuItem93, Me.MenuItem94, Me.MenuItem95, Me.MenuItem96, Me.MenuItem97, Me.MenuItem98, Me.MenuItem99, Me.MenuItem100})
        Me.MenuItem83.Text = "S - Z"
        '
        'MenuItem84
        '
        Me.MenuItem84.Index = 0
        Me.MenuItem84.Text = "ScrollBarPolicy"
        '
        'MenuItem85
        '
        Me.MenuItem85.Index = 1
        Me.MenuItem85.Text = "ScrollBarTrackPolicy"
        '
        'MenuItem86
        '
        Me.MenuItem86.Index = 2
        Me.MenuItem86.Text = "ScrollTipPolicy"
        '
        'MenuItem87
        '
        Me.MenuItem87.Index = 3
        Me.MenuItem87.Text = "SelectionBlockOptions"
        '
        'MenuItem88
        '
        Me.MenuItem88.Index = 4
        Me.MenuItem88.Text = "SelectionStyles"
        '
        'MenuItem89
        '
        Me.MenuItem89.Index = 5
        Me.MenuItem89.Text = "SetActionKey"
        '
        'MenuItem90
        '
        Me.MenuItem90.Index = 6
        Me.MenuItem90.Text = "SheetAxisProperty"
        '
        'MenuItem91
        '
        Me.MenuItem91.Index = 7
        Me.MenuItem91.Text = "SheetSkin"
        '
        'MenuItem92
        '
        Me.MenuItem92.Index = 8
        Me.MenuItem92.Text = "SheetStyleProperty"
        '
        'MenuItem93
        '
        Me.MenuItem93.Index = 9
        Me.MenuItem93.Text = "SheetView"
        '
        'MenuItem94
        '
        Me.MenuItem94.Index = 10
        Me.MenuItem94.Text = "SheetViewCollection"
        '
        'MenuItem95
        '
        Me.MenuItem95.Index = 11
        Me.MenuItem95.Text = "SliderCellType"
        '
        'MenuItem96
        '
        Me.MenuItem96.Index = 12
        Me.MenuItem96.Text = "SplitBoxAlignmentPolicy"
        '
        'MenuItem97
        '
        Me.MenuItem97.Index = 13
        Me.MenuItem97.Text = "SpreadView"
        '
        'MenuItem98
        '
        Me.MenuItem98.Index = 14
        Me.MenuItem98.Text = "TabStripPolicy"
        '
        'MenuItem99
        '
        Me.MenuItem99.Index = 15
        Me.MenuItem99.Text = "TextCellType"
        '
        'MenuItem100
        '
        Me.MenuItem100.Index = 16
        Me.MenuItem100.Text = "TextSelection"
        '
        'frmMain
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(6, 15)
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(376, 361)
        Me.Controls.Add(Me.PictureBox1)
        Me.Menu = Me.MainMenu1
        Me.Name = "frmMain"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Spread For Windows Forms VB 示例"
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
