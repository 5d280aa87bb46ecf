' Sets up a form whose spreadsheet control holds four sheets: a selection-style picker, editor
' cell types, a data-bound sheet printed with a custom layout, and a batting table driven by
' relative and custom formulas. Form1_Load sets the sheet count and names, then runs one Init
' routine per sheet. Handlers are attached and removed as the active sheet changes, so combo,
' click and menu behaviour belongs only to the sheet in view. Two fields carry state between
' calls: sortedCol is the highlighted sort column of sheet 3, and row is the print cursor that
' PrintPage advances across pages and resets when a print job ends.
Option Explicit

Imports System.Drawing.Printing
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.Model
Imports FarPoint.Win.Spread.CellType
Imports Microsoft.Win32

Partial Public Class Form1

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
    End Sub

    ''' <summary>
    ''' The sheet count must be set first, because every later call indexes Sheets(0) through
    ''' Sheets(3).
    ''' </summary>
    Private Sub Form1_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        FpSpread1.Sheets.Count = 4
        Me.FpSpread1.Sheets(0).SheetName = "SelectionRenderer"
        Me.FpSpread1.Sheets(1).SheetName = "Celltypes"
        Me.FpSpread1.Sheets(2).SheetName = "Printing"
        Me.FpSpread1.Sheets(3).SheetName = "CustomFormulas"

        ' Sheet 0's combo handler is subscribed here for the starting sheet. Leaving sheet 0
        ' removes it, and returning re-adds it in the sheet-change handlers.
        AddHandler FpSpread1.ComboCloseUp, AddressOf ChooseSelectionRenderer

        ' The form starts with no menu. The print and preview menu is attached only while the
        ' printing sheet is active.
        Me.Menu = Nothing

        ' Resets the print cursor so the first printed page starts at data record 0.
        row = 0

        InitSelectionRendererSheet()
        InitCellTypeSheet()
        InitPrintingSheet()
        InitCustomFormulas()
    End Sub


#Region "custom formulas"
    ''' <summary>
    ''' Builds a batting table on sheet 3. Zero-based row 3 holds the headers, rows 4–15 hold one
    ''' player each and row 17 holds totals. Columns 2–13 are entered counts, except column 8, which
    ''' like columns 14–16 is computed by formula.
    ''' </summary>
    Private Sub InitCustomFormulas()
        ' R1C1 must be in force before the formulas below are set, because they use relative
        ' offsets: RC[-4] in column 8 means column 4 of the same row.
        Me.FpSpread1.Sheets(3).ReferenceStyle = Model.ReferenceStyle.R1C1

        Dim setFont As New Font("Book Antiqua", 9, FontStyle.Bold Or FontStyle.Underline)
        Dim setFontData As New Font("Book Antiqua", 9, FontStyle.Bold)

        Me.FpSpread1.Sheets(3).HorizontalGridLine = New GridLine(GridLineType.None)
        Me.FpSpread1.Sheets(3).VerticalGridLine = New GridLine(GridLineType.None)

        Me.FpSpread1.Sheets(3).ColumnCount = 17
        Me.FpSpread1.Sheets(3).RowCount = 18

        ' Rows 0, 2 and 16 become 5-unit navy bands. They frame the title and separate the header
        ' and totals from the player rows.
        Me.FpSpread1.Sheets(3).Rows(0).Height = 5
        Me.FpSpread1.Sheets(3).Rows(2).Height = 5
        Me.FpSpread1.Sheets(3).Rows(16).Height = 5

        Me.FpSpread1.Sheets(3).Rows(0).BackColor = Color.Navy
        Me.FpSpread1.Sheets(3).Rows(2).BackColor = Color.Navy
        Me.FpSpread1.Sheets(3).Rows(16).BackColor = Color.Navy

        Me.FpSpread1.Sheets(3).Cells(1, 1).Text = "Yankees"
        ' The title spans columns 1–16, so centring places it across the whole table.
        Me.FpSpread1.Sheets(3).Cells(1, 1).ColumnSpan = 16
        Me.FpSpread1.Sheets(3).Cells(1, 1).HorizontalAlignment = CellHorizontalAlignment.Center

        Me.FpSpread1.Sheets(3).Cells(3, 2).Text = "AB"
        Me.FpSpread1.Sheets(3).Cells(3, 3).Text = "R"
        Me.FpSpread1.Sheets(3).Cells(3, 4).Text = "H"
        Me.FpSpread1.Sheets(3).Cells(3, 5).Text = "2B"
        Me.FpSpread1.Sheets(3).Cells(3, 6).Text = "3B"
        Me.FpSpread1.Sheets(3).Cells(3, 7).Text = "HR"

        Me.FpSpread1.Sheets(3).Cells(3, 8).Text = "TB"
        Me.FpSpread1.Sheets(3).Cells(3, 8).Note = "This cell contains a custom formula. The TBFunctionInfo class handles this function and is added to Spread via the AddCustomFunction method. To see the code view Form1."


        ' The custom TB function is registered on this sheet before any formula names it, so the
        ' formulas in rows 4–15 and the totals row resolve to it.
        Dim newFunc As FarPoint.CalcEngine.FunctionInfo = New TBFunctionInfo
        Me.FpSpread1.Sheets(3).AddCustomFunction(newFunc)

        ' One formula is set over rows 4–15. Because its references are relative, each row passes
        ' its own columns 4–7 (H, 2B, 3B, HR) to TB.
        Me.FpSpread1.Sheets(3).Cells(4, 8, 15, 8).Formula = "TB(RC[-4], RC[-3], RC[-2], RC[-1])"

        Me.FpSpread1.Sheets(3).Cells(3, 9).Text = "RBI"
        Me.FpSpread1.Sheets(3).Cells(3, 10).Text = "BB"
        Me.FpSpread1.Sheets(3).Cells(3, 11).Text = "SO"
        Me.FpSpread1.Sheets(3).Cells(3, 12).Text = "SB"
        Me.FpSpread1.Sheets(3).Cells(3, 13).Text = "CS"
        Me.FpSpread1.Sheets(3).Cells(3, 14).Text = "BA"

        ' Batting average is H / AB (columns 4 and 2). For the values first entered in row 4, 128
        ' / 451 ≈ 0.2838, which the number cell type below shows as 0.284.
        Me.FpSpread1.Sheets(3).Cells(4, 14, 15, 14).Formula = "RC[-10]/RC[-12]"

        Me.FpSpread1.Sheets(3).Cells(3, 15).Text = "OBP"

        ' OBP is (H + BB) / (AB + BB), using columns 4, 10, 2 and 10. The values first entered in
        ' row 4 give (128+26)/(451+26) = 154/477 ≈ 0.323.
        Me.FpSpread1.Sheets(3).Cells(4, 15, 15, 15).Formula = "(RC[-11]+RC[-5])/(RC[-13]+RC[-5])"

        Me.FpSpread1.Sheets(3).Cells(3, 16).Text = "SLG"

        ' SLG is TB / AB (columns 8 and 2), so it depends on the TB formula in the same row.
        Me.FpSpread1.Sheets(3).Cells(4, 16, 15, 16).Formula = "RC[-8]/RC[-14]"

        Me.FpSpread1.Sheets(3).Columns(2, 13).Width = 35

        ' Shows three decimals with a leading zero. It is applied to the three ratio columns from
        ' row 4 down to the totals row 17.
        Dim numType As New NumberCellType
        numType.LeadingZero = LeadingZero.Yes
        numType.DecimalPlaces = 3

        Me.FpSpread1.Sheets(3).Rows(3).HorizontalAlignment = CellHorizontalAlignment.Center
        Me.FpSpread1.Sheets(3).Columns(14, 16).Width = 55
        Me.FpSpread1.Sheets(3).Cells(4, 14, 17, 16).CellType = numType

        ' Column 0 is squeezed to a 2-unit left margin.
        Me.FpSpread1.Sheets(3).Columns(0).Width = 2

        Me.FpSpread1.Sheets(3).Cells(3, 2, 3, 16).Font = setFont
        Me.FpSpread1.Sheets(3).Columns(1).Font = setFontData

        Me.FpSpread1.Sheets(3).Cells(4, 1).Text = "A. Soriano"
        Me.FpSpread1.Sheets(3).Cells(5, 1).Text = "D. Jeter"
        Me.FpSpread1.Sheets(3).Cells(6, 1).Text = "J. Giambi"
        Me.FpSpread1.Sheets(3).Cells(7, 1).Text = "B. Williams"
        Me.FpSpread1.Sheets(3).Cells(8, 1).Text = "H. Matsui"
        Me.FpSpread1.Sheets(3).Cells(9, 1).Text = "R. Ventura"
        Me.FpSpread1.Sheets(3).Cells(10, 1).Text = "J. Posada"
        Me.FpSpread1.Sheets(3).Cells(11, 1).Text = "R. Mondesi"
        Me.FpSpread1.Sheets(3).Cells(12, 1).Text = "N. Johnson"
        Me.FpSpread1.Sheets(3).Cells(13, 1).Text = "R. Sierra"
        Me.FpSpread1.Sheets(3).Cells(14, 1).Text = "T. Zeile"
        Me.FpSpread1.Sheets(3).Cells(15, 1).Text = "E. Wilson"

        Me.FpSpread1.Sheets(3).Cells(17, 1).Text = "合计"

        ' In R1C1 the row numbers in R5C:R16C are one-based, so each total covers zero-based rows
        ' 4–15, the twelve player rows, in the formula's own column.
        Me.FpSpread1.Sheets(3).Cells(17, 2).Formula = "Sum(R5C:R16C)"
        Me.FpSpread1.Sheets(3).Cells(17, 3).Formula = "Sum(R5C:R16C)"
        Me.FpSpread1.Sheets(3).Cells(17, 4).Formula = "Sum(R5C:R16C)"
        Me.FpSpread1.Sheets(3).Cells(17, 5).Formula = "Sum(R5C:R16C)"
        Me.FpSpread1.Sheets(3).Cells(17, 6).Formula = "Sum(R5C:R16C)"
        Me.FpSpread1.Sheets(3).Cells(17, 7).Formula = "Sum(R5C:R16C)"
        ' TB in the totals row is computed from the summed H, 2B, 3B and HR of row 17 rather than
        ' summed. Columns 14–16 likewise divide summed counts, giving team ratios rather than sums
        ' of player ratios.
        Me.FpSpread1.Sheets(3).Cells(17, 8).Formula = "TB(RC[-4], RC[-3], RC[-2], RC[-1])"
        Me.FpSpread1.Sheets(3).Cells(17, 9).Formula = "Sum(R5C:R16C)"
        Me.FpSpread1.Sheets(3).Cells(17, 10).Formula = "Sum(R5C:R16C)"
        Me.FpSpread1.Sheets(3).Cells(17, 11).Formula = "Sum(R5C:R16C)"
        Me.FpSpread1.Sheets(3).Cells(17, 12).Formula = "Sum(R5C:R16C)"
        Me.FpSpread1.Sheets(3).Cells(17, 13).Formula = "Sum(R5C:R16C)"
        Me.FpSpread1.Sheets(3).Cells(17, 14).Formula = "RC[-10]/RC[-12]"
        Me.FpSpread1.Sheets(3).Cells(17, 15).Formula = "(RC[-11]+RC[-5])/(RC[-13]+RC[-5])"
        Me.FpSpread1.Sheets(3).Cells(17, 16).Formula = "RC[-8]/RC[-14]"

        ' Column 1 is sized to its widest entry only after all names and the totals label are
        ' placed.
        Me.FpSpread1.Sheets(3).Columns(1).Width = Me.FpSpread1.Sheets(3).GetPreferredColumnWidth(1)

        ' Raw counts for each player. Column 8 is skipped in every row because it holds the TB
        ' formula.
        Me.FpSpread1.Sheets(3).Cells(4, 2).Value = 451
        Me.FpSpread1.Sheets(3).Cells(4, 3).Value = 78
        Me.FpSpread1.Sheets(3).Cells(4, 4).Value = 128
        Me.FpSpread1.Sheets(3).Cells(4, 5).Value = 19
        Me.FpSpread1.Sheets(3).Cells(4, 6).Value = 4
        Me.FpSpread1.Sheets(3).Cells(4, 7).Value = 24
        Me.FpSpread1.Sheets(3).Cells(4, 9).Value = 59
        Me.FpSpread1.Sheets(3).Cells(4, 10).Value = 26
        Me.FpSpread1.Sheets(3).Cells(4, 11).Value = 86
        Me.FpSpread1.Sheets(3).Cells(4, 12).Value = 27
        Me.FpSpread1.Sheets(3).Cells(4, 13).Value = 4

        Me.FpSpread1.Sheets(3).Cells(5, 2).Value = 269
        Me.FpSpread1.Sheets(3).Cells(5, 3).Value = 50
        Me.FpSpread1.Sheets(3).Cells(5, 4).Value = 86
        Me.FpSpread1.Sheets(3).Cells(5, 5).Value = 16
        Me.FpSpread1.Sheets(3).Cells(5, 6).Value = 2
        Me.FpSpread1.Sheets(3).Cells(5, 7).Value = 6
        Me.FpSpread1.Sheets(3).Cells(5, 9).Value = 30
        Me.FpSpread1.Sheets(3).Cells(5, 10).Value = 26
        Me.FpSpread1.Sheets(3).Cells(5, 11).Value = 53
        Me.FpSpread1.Sheets(3).Cells(5, 12).Value = 6
        Me.FpSpread1.Sheets(3).Cells(5, 13).Value = 2

        Me.FpSpread1.Sheets(3).Cells(6, 2).Value = 350
        Me.FpSpread1.Sheets(3).Cells(6, 3).Value = 63
        Me.FpSpread1.Sheets(3).Cells(6, 4).Value = 91
        Me.FpSpread1.Sheets(3).Cells(6, 5).Value = 12
        Me.FpSpread1.Sheets(3).Cells(6, 6).Value = 0
        Me.FpSpread1.Sheets(3).Cells(6, 7).Value = 29
        Me.FpSpread1.Sheets(3).Cells(6, 9).Value = 80
        Me.FpSpread1.Sheets(3).Cells(6, 10).Value = 86
        Me.FpSpread1.Sheets(3).Cells(6, 11).Value = 92
        Me.FpSpread1.Sheets(3).Cells(6, 12).Value = 1
        Me.FpSpread1.Sheets(3).Cells(6, 13).Value = 0

        Me.FpSpread1.Sheets(3).Cells(7, 2).Value = 234
        Me.FpSpread1.Sheets(3).Cells(7, 3).Value = 38
        Me.FpSpread1.Sheets(3).Cells(7, 4).Value = 63
        Me.FpSpread1.Sheets(3).Cells(7, 5).Value = 8
        Me.FpSpread1.Sheets(3).Cells(7, 6).Value = 1
        Me.FpSpread1.Sheets(3).Cells(7, 7).Value = 7
        Me.FpSpread1.Sheets(3).Cells(7, 9).Value = 35
        Me.FpSpread1.Sheets(3).Cells(7, 10).Value = 38
        Me.FpSpread1.Sheets(3).Cells(7, 11).Value = 25
        Me.FpSpread1.Sheets(3).Cells(7, 12).Value = 3
        Me.FpSpread1.Sheets(3).Cells(7, 13).Value = 0

        Me.FpSpread1.Sheets(3).Cells(8, 2).Value = 420
        Me.FpSpread1.Sheets(3).Cells(8, 3).Value = 52
        Me.FpSpread1.Sheets(3).Cells(8, 4).Value = 124
        Me.FpSpread1.Sheets(3).Cells(8, 5).Value = 31
        Me.FpSpread1.Sheets(3).Cells(8, 6).Value = 0
        Me.FpSpread1.Sheets(3).Cells(8, 7).Value = 10
        Me.FpSpread1.Sheets(3).Cells(8, 9).Value = 72
        Me.FpSpread1.Sheets(3).Cells(8, 10).Value = 34
        Me.FpSpread1.Sheets(3).Cells(8, 11).Value = 59
        Me.FpSpread1.Sheets(3).Cells(8, 12).Value = 0
        Me.FpSpread1.Sheets(3).Cells(8, 13).Value = 0

        Me.FpSpread1.Sheets(3).Cells(9, 2).Value = 277
        Me.FpSpread1.Sheets(3).Cells(9, 3).Value = 30
        Me.FpSpread1.Sheets(3).Cells(9, 4).Value = 69
        Me.FpSpread1.Sheets(3).Cells(9, 5).Value = 13
        Me.FpSpread1.Sheets(3).Cells(9, 6).Value = 0
        Me.FpSpread1.Sheets(3).Cells(9, 7).Value = 9
        Me.FpSpread1.Sheets(3).Cells(9, 9).Value = 41
        Me.FpSpread1.Sheets(3).Cells(9, 10).Value = 38
        Me.FpSpread1.Sheets(3).Cells(9, 11).Value = 60
        Me.FpSpread1.Sheets(3).Cells(9, 12).Value = 0
        Me.FpSpread1.Sheets(3).Cells(9, 13).Value = 0

        Me.FpSpread1.Sheets(3).Cells(10, 2).Value = 305
        Me.FpSpread1.Sheets(3).Cells(10, 3).Value = 53
        Me.FpSpread1.Sheets(3).Cells(10, 4).Value = 79
        Me.FpSpread1.Sheets(3).Cells(10, 5).Value = 15
        Me.FpSpread1.Sheets(3).Cells(10, 6).Value = 0
        Me.FpSpread1.Sheets(3).Cells(10, 7).Value = 19
        Me.FpSpread1.Sheets(3).Cells(10, 9).Value = 55
        Me.FpSpread1.Sheets(3).Cells(10, 10).Value = 69
        Me.FpSpread1.Sheets(3).Cells(10, 11).Value = 71
        Me.FpSpread1.Sheets(3).Cells(10, 12).Value = 1
        Me.FpSpread1.Sheets(3).Cells(10, 13).Value = 2

        Me.FpSpread1.Sheets(3).Cells(11, 2).Value = 361
        Me.FpSpread1.Sheets(3).Cells(11, 3).Value = 56
        Me.FpSpread1.Sheets(3).Cells(11, 4).Value = 93
        Me.FpSpread1.Sheets(3).Cells(11, 5).Value = 23
        Me.FpSpread1.Sheets(3).Cells(11, 6).Value = 3
        Me.FpSpread1.Sheets(3).Cells(11, 7).Value = 16
        Me.FpSpread1.Sheets(3).Cells(11, 9).Value = 49
        Me.FpSpread1.Sheets(3).Cells(11, 10).Value = 38
        Me.FpSpread1.Sheets(3).Cells(11, 11).Value = 66
        Me.FpSpread1.Sheets(3).Cells(11, 12).Value = 17
        Me.FpSpread1.Sheets(3).Cells(11, 13).Value = 7

        Me.FpSpread1.Sheets(3).Cells(12, 2).Value = 130
        Me.FpSpread1.Sheets(3).Cells(12, 3).Value = 30
        Me.FpSpread1.Sheets(3).Cells(12, 4).Value = 40
        Me.FpSpread1.Sheets(3).Cells(12, 5).Value = 11
        Me.FpSpread1.Sheets(3).Cells(12, 6).Value = 0
        Me.FpSpread1.Sheets(3).Cells(12, 7).Value = 5
        Me.FpSpread1.Sheets(3).Cells(12, 9).Value = 20
        Me.FpSpread1.Sheets(3).Cells(12, 10).Value = 35
        Me.FpSpread1.Sheets(3).Cells(12, 11).Value = 24
        Me.FpSpread1.Sheets(3).Cells(12, 12).Value = 2
        Me.FpSpread1.Sheets(3).Cells(12, 13).Value = 0

        Me.FpSpread1.Sheets(3).Cells(13, 2).Value = 133
        Me.FpSpread1.Sheets(3).Cells(13, 3).Value = 14
        Me.FpSpread1.Sheets(3).Cells(13, 4).Value = 35
        Me.FpSpread1.Sheets(3).Cells(13, 5).Value = 9
        Me.FpSpread1.Sheets(3).Cells(13, 6).Value = 0
        Me.FpSpread1.Sheets(3).Cells(13, 7).Value = 3
        Me.FpSpread1.Sheets(3).Cells(13, 9).Value = 12
        Me.FpSpread1.Sheets(3).Cells(13, 10).Value = 14
        Me.FpSpread1.Sheets(3).Cells(13, 11).Value = 27
        Me.FpSpread1.Sheets(3).Cells(13, 12).Value = 1
        Me.FpSpread1.Sheets(3).Cells(13, 13).Value = 1

        Me.FpSpread1.Sheets(3).Cells(14, 2).Value = 178
        Me.FpSpread1.Sheets(3).Cells(14, 3).Value = 28
        Me.FpSpread1.Sheets(3).Cells(14, 4).Value = 36
        Me.FpSpread1.Sheets(3).Cells(14, 5).Value = 8
        Me.FpSpread1.Sheets(3).Cells(14, 6).Value = 0
        Me.FpSpread1.Sheets(3).Cells(14, 7).Value = 6
        Me.FpSpread1.Sheets(3).Cells(14, 9).Value = 22
        Me.FpSpread1.Sheets(3).Cells(14, 10).Value = 23
        Me.FpSpread1.Sheets(3).Cells(14, 11).Value = 35
        Me.FpSpread1.Sheets(3).Cells(14, 12).Value = 0
        Me.FpSpread1.Sheets(3).Cells(14, 13).Value = 0

        Me.FpSpread1.Sheets(3).Cells(15, 2).Value = 74
        Me.FpSpread1.Sheets(3).Cells(15, 3).Value = 8
        Me.FpSpread1.Sheets(3).Cells(15, 4).Value = 16
        Me.FpSpread1.Sheets(3).Cells(15, 5).Value = 5
        Me.FpSpread1.Sheets(3).Cells(15, 6).Value = 0
        Me.FpSpread1.Sheets(3).Cells(15, 7).Value = 1
        Me.FpSpread1.Sheets(3).Cells(15, 9).Value = 7
        Me.FpSpread1.Sheets(3).Cells(15, 10).Value = 3
        Me.FpSpread1.Sheets(3).Cells(15, 11).Value = 5
        Me.FpSpread1.Sheets(3).Cells(15, 12).Value = 2
        Me.FpSpread1.Sheets(3).Cells(15, 13).Value = 1

        ' The initial order is by AB (column 2) in descending order, and that column gets the sort
        ' highlight.
        SortSheet(2)

    End Sub

    'Locates th Registry path to the Nwind.mdb
    Public Function GetDBPath() As String
        ' The directory comes from a value under HKEY_CLASSES_ROOT, or from a fixed directory if
        ' the key is absent. The file name is appended directly, so the stored directory must end
        ' with a separator.
        Dim ClassesRootView As Microsoft.Win32.RegistryKey
        ClassesRootView = Registry.ClassesRoot.OpenSubKey("FarPoint.Win.Spread\Common")

        Dim strTempPath As String
        If Not ClassesRootView Is Nothing Then
            strTempPath = CStr(ClassesRootView.GetValue("v52005"))
            ClassesRootView.Close()
        Else
            strTempPath = "C:\Program Files\GrapeCity\Spread.WinForms.5.dotNet20\Common\"
        End If

        strTempPath &= "Nwind.mdb"
        Return strTempPath
    End Function
#End Region

#Region " cell types "

    ''' <summary>
    ''' Places one sample of each editor cell type on sheet 1, with a bold caption in one row and
    ''' the editor cell directly below it.
    ''' </summary>
    Private Sub InitCellTypeSheet()
        Dim font As New Font("Book Antiqua", 10, FontStyle.Bold)
        Me.FpSpread1.Sheets(1).Cells(1, 1).Text = "这个工作簿展示了自定义单元格."
        Me.FpSpread1.Sheets(1).Cells(1, 1).Font = font

        'add an fpDate celltype
        Dim fpDate As New FPDateTimeCellType
        Dim date1 As Date = New Date(2003, 2, 5)
        ' Columns 1–3 are widened to 145 so the captions fit.
        Me.FpSpread1.Sheets(1).Columns(1, 3).Width = 145.0
        Me.FpSpread1.Sheets(1).Cells(3, 1).Text = "Special DateTime"
        Me.FpSpread1.Sheets(1).Cells(3, 1).Font = font
        Me.FpSpread1.Sheets(1).Cells(4, 1).CellType = fpDate
        Me.FpSpread1.Sheets(1).Cells(4, 1).Value = date1

        Dim dateTimeCellType As New DateTimePickerCellType
        Me.FpSpread1.Sheets(1).Cells(3, 2).Text = "DateTimePicker"
        Me.FpSpread1.Sheets(1).Cells(3, 2).Font = font
        Me.FpSpread1.Sheets(1).Cells(4, 2).CellType = dateTimeCellType
        Me.FpSpread1.Sheets(1).Cells(4, 2).Value = date1

        Dim fpCombo As New FPComboBoxCellType
        ' The owner-drawn combo gets three fixed items but no starting value.
        fpCombo.Items = New String() {"item1", "item2", "item3"}
        Me.FpSpread1.Sheets(1).Cells(3, 3).Text = "OwnerDrawnList Combo"
        Me.FpSpread1.Sheets(1).Cells(3, 3).Font = font
        Me.FpSpread1.Sheets(1).Cells(4, 3).CellType = fpCombo

        Dim fpMultiColumn As New MultiColumnDropDownCellType
        Me.FpSpread1.Sheets(1).Cells(6, 1).Text = "MultiColumnList"
        Me.FpSpread1.Sheets(1).Cells(6, 1).Font = font
        Me.FpSpread1.Sheets(1).Cells(7, 1).CellType = fpMultiColumn
        ' The multi-column drop-down gets only a starting value of 0; no list source is set here.
        Me.FpSpread1.Sheets(1).Cells(7, 1).Value = 0

    End Sub
#End Region

#Region "selection renderer"

    ''' <summary>
    ''' Fills sheet 0 with instructions, a combo whose chosen index picks the selection renderer,
    ''' and a 3×3 block of text for trying selections.
    ''' </summary>
    Private Sub InitSelectionRendererSheet()
        Dim combo1 As New ComboBoxCellType
        combo1.Items = New String() {"Default", "Backward Diagonal", "Cross", "Divot", "Small Grid", "Wave", "Path Gradient"}
        ' EditorValue.Index makes the cell store the chosen position (0–6) instead of its text.
        ' This position order is the one the Case numbers in ChooseSelectionRenderer rely on.
        combo1.EditorValue = EditorValue.Index

        Dim font As New Font("Book Antiqua", 9, FontStyle.Bold)
        ' Overflow lets the long instruction lines spill into empty neighbouring cells instead of
        ' being clipped at column 1. The setting is control-wide, which is why the sheet-change
        ' handler sets it again per sheet.
        FpSpread1.AllowCellOverflow = True
        Me.FpSpread1.Sheets(0).Cells(1, 1).Text = "从下面的组合框中选择一个 Renderer 来展示选择效果。"
        Me.FpSpread1.Sheets(0).Cells(2, 1).Text = "然后选择一组单元格来看效果."
        Me.FpSpread1.Sheets(0).Cells(1, 1).Font = font
        Me.FpSpread1.Sheets(0).Cells(2, 1).Font = font
        Me.FpSpread1.ActiveSheet.Columns(1, 3).Width = 125

        Me.FpSpread1.Sheets(0).Cells(4, 1).CellType = combo1
        ' A value of 0 shows the first item, "Default".
        Me.FpSpread1.Sheets(0).Cells(4, 1).Value = 0
        ' One text fills every cell of rows 6–8, columns 1–3.
        FpSpread1.Sheets(0).Cells(6, 1, 8, 3).Text = "选择一块单元格."

        ' One cell in the block gets red and white colours, so a selection covering it shows each
        ' renderer over a coloured cell.
        Me.FpSpread1.Sheets(0).Cells(7, 2).BackColor = Color.Red
        Me.FpSpread1.Sheets(0).Cells(7, 2).ForeColor = Color.White

    End Sub

    'this changes the selection renderer when the user selects a value in the combo
    Private Sub ChooseSelectionRenderer(ByVal sender As Object, ByVal e As EditorNotifyEventArgs)
        ' The combo's item order is the mapping: index i picks the i-th renderer, so reordering
        ' combo1.Items requires reordering these cases. An index outside 0–6, such as −1 when
        ' nothing is chosen, matches no case and keeps the current renderer.
        Dim i As Integer = CType(e.EditingControl, FarPoint.Win.FpCombo).SelectedIndex
        Select Case i
            Case 0
                Me.FpSpread1.SelectionRenderer = New DefaultSelectionRenderer()
            Case 1
                Me.FpSpread1.SelectionRenderer = New BackwardDiagonalSelectionRenderer()
            Case 2
                Me.FpSpread1.SelectionRenderer = New CrossSelectionRenderer()
            Case 3
                Me.FpSpread1.SelectionRenderer = New DivotSelectionRenderer()
            Case 4
                Me.FpSpread1.SelectionRenderer = New SmallGridSelectionRenderer()
            Case 5
                Me.FpSpread1.SelectionRenderer = New WaveSelectionRenderer()
            Case 6
                Me.FpSpread1.SelectionRenderer = New PathGradientSelectionRenderer()
        End Select
    End Sub

#End Region

    ''' <summary>
    ''' The column currently sorted on sheet 3. SortSheet uses it to clear that column's grey
    ''' highlight before marking another.
    ''' </summary>
    Private sortedCol As Integer
    ''' <summary>
    ''' Clicking any cell in header row 3 sorts the player rows by that cell's column. It is
    ''' attached only while sheet 3 is active.
    ''' </summary>
    Private Sub CellClick(ByVal sender As Object, ByVal e As CellClickEventArgs)
        If e.Row = 3 Then
            SortSheet(e.Column)
        End If
    End Sub

    ''' <summary>
    ''' Clears the old highlight, sorts, then records and highlights the new column, in that order,
    ''' so only one column stays grey.
    ''' </summary>
    Private Sub SortSheet(ByVal col As Integer)
        If sortedCol <> -1 Then
            FpSpread1.Sheets(3).Cells(4, sortedCol, 15, sortedCol).BackColor = Color.Empty
        End If

        Dim sorts(1) As SortInfo
        sorts(0) = New SortInfo(col, False, System.Collections.Comparer.Default)
        ' SortRange moves zero-based rows 4–15 (12 rows) across columns 1–16 as whole rows,
        ' keeping names, counts and relative formulas together. The header row 3 and totals row 17
        ' lie outside the range and stay put. The single SortInfo sorts col descending (ascending
        ' = False) with the default comparer.
        Me.FpSpread1.Sheets(3).SortRange(4, 1, 12, 16, True, sorts)
        sortedCol = col
        Me.FpSpread1.Sheets(3).Cells(4, col, 15, col).BackColor = Color.LightGray
    End Sub

#Region "printing"

    'the row the printing finished on
    Dim row As Int32
    ''' <summary>
    ''' Lays out sheet 2 by hand. Each record is split into three bands (columns 0–1, column 2,
    ''' columns 3–5) stacked 45 units apart, with one record in the left half of the page and the
    ''' next beside it in the right half. The row field carries the next record between calls, since
    ''' PrintDocument raises this event once per page.
    ''' </summary>
    Private Sub PrintPage(ByVal sender As Object, ByVal ev As System.Drawing.Printing.PrintPageEventArgs)
        Dim drawHeight As Integer = 45

        Dim drawY As Integer = ev.PageBounds.Y
        Dim drawX As Integer

        ' With PrintType.CellRange, each OwnerPrintDraw call below draws only the range set by
        ' ColStart–ColEnd and RowStart–RowEnd. It is drawn at 1.4 zoom with no headers, grid or
        ' border. These settings are reapplied on every page.
        FpSpread1.Sheets(2).PrintInfo.ShowBorder = False
        FpSpread1.Sheets(2).PrintInfo.ShowColumnHeader = PrintHeader.Hide
        FpSpread1.Sheets(2).PrintInfo.ShowRowHeader = PrintHeader.Hide
        FpSpread1.Sheets(2).PrintInfo.ShowGrid = False
        FpSpread1.Sheets(2).PrintInfo.ZoomFactor = 1.4F
        FpSpread1.Sheets(2).PrintInfo.BestFitCols = True
        FpSpread1.Sheets(2).PrintInfo.PrintType = PrintType.CellRange

        ' The loop continues only while two more bands fit below drawY and records remain.
        ' Example: with PageBounds Y 0 and Height 1100, pairs start at drawY 0, 180, …, 900 (900 +
        ' 90 < 1100) and stop at 1080, so seven pairs (fourteen records) fit on a page.
        While drawY + drawHeight * 2 < ev.PageBounds.Height And row < FpSpread1.Sheets(2).RowCount
            Dim drawRect As System.Drawing.Rectangle

            drawX = ev.PageBounds.X
            ' Remembers this line's top so the right-hand record aligns with the left one.
            Dim linestartY As Integer = drawY

            'first print
            drawRect = New System.Drawing.Rectangle(drawX, drawY, CInt(ev.PageBounds.Width / 2), drawHeight)
            'need to set columns
            FpSpread1.Sheets(2).PrintInfo.ColStart = 0
            ' PrintInfo is shared state, so ColStart/ColEnd and RowStart/RowEnd must be set before
            ' each OwnerPrintDraw call. The call draws sheet index 2 into a half-page-wide
            ' rectangle.
            FpSpread1.Sheets(2).PrintInfo.ColEnd = 1
            FpSpread1.Sheets(2).PrintInfo.RowStart = row
            FpSpread1.Sheets(2).PrintInfo.RowEnd = row
            FpSpread1.OwnerPrintDraw(ev.Graphics, drawRect, 2, 1)

            drawY += drawHeight

            drawRect = New System.Drawing.Rectangle(drawX, drawY, CInt(ev.PageBounds.Width / 2), drawHeight)
            'need to set columns
            FpSpread1.Sheets(2).PrintInfo.ColStart = 2
            FpSpread1.Sheets(2).PrintInfo.ColEnd = 2
            FpSpread1.Sheets(2).PrintInfo.RowStart = row
            FpSpread1.Sheets(2).PrintInfo.RowEnd = row
            FpSpread1.OwnerPrintDraw(ev.Graphics, drawRect, 2, 1)

            drawY += drawHeight

            drawRect = New System.Drawing.Rectangle(drawX, drawY, CInt(ev.PageBounds.Width / 2), drawHeight)
            'need to set columns
            FpSpread1.Sheets(2).PrintInfo.ColStart = 3
            FpSpread1.Sheets(2).PrintInfo.ColEnd = 5
            FpSpread1.Sheets(2).PrintInfo.RowStart = row
            FpSpread1.Sheets(2).PrintInfo.RowEnd = row
            FpSpread1.OwnerPrintDraw(ev.Graphics, drawRect, 2, 1)

            ' The cursor advances before the check below, so the right half gets the following
            ' record, if any.
            row += 1

            'print second column if more rows exist
            If row < FpSpread1.Sheets(2).RowCount Then
                ' The right half starts at the page's horizontal middle, reusing the same top as
                ' the left record.
                drawX = CInt(ev.PageBounds.X + ev.PageBounds.Width / 2)
                drawY = linestartY

                'first print
                drawRect = New System.Drawing.Rectangle(drawX, drawY, CInt(ev.PageBounds.Width / 2), drawHeight)

                FpSpread1.Sheets(2).PrintInfo.ColStart = 0
                FpSpread1.Sheets(2).PrintInfo.ColEnd = 1
                FpSpread1.Sheets(2).PrintInfo.RowStart = row
                FpSpread1.Sheets(2).PrintInfo.RowEnd = row
                FpSpread1.OwnerPrintDraw(ev.Graphics, drawRect, 2, 1)

                drawY += drawHeight

                drawRect = New System.Drawing.Rectangle(drawX, drawY, CInt(ev.PageBounds.Width / 2), drawHeight)

                FpSpread1.Sheets(2).PrintInfo.ColStart = 2
                FpSpread1.Sheets(2).PrintInfo.ColEnd = 2
                FpSpread1.Sheets(2).PrintInfo.RowStart = row
                FpSpread1.Sheets(2).PrintInfo.RowEnd = row
                FpSpread1.OwnerPrintDraw(ev.Graphics, drawRect, 2, 1)

                drawY += drawHeight

                drawRect = New System.Drawing.Rectangle(drawX, drawY, CInt(ev.PageBounds.Width / 2), drawHeight)

                FpSpread1.Sheets(2).PrintInfo.ColStart = 3
                FpSpread1.Sheets(2).PrintInfo.ColEnd = 5
                FpSpread1.Sheets(2).PrintInfo.RowStart = row
                FpSpread1.Sheets(2).PrintInfo.RowEnd = row
                FpSpread1.OwnerPrintDraw(ev.Graphics, drawRect, 2, 1)

                row += 1
                ' After the right-hand record, drawY is linestartY + 90, and adding 90 leaves one
                ' empty band. Each pair therefore takes 180 units: 135 drawn and a 45 gap. If no
                ' right-hand record exists, drawY is not advanced, but the loop ends because row
                ' has reached RowCount.
                drawY += (drawHeight * 2)

            End If
        End While

        ' HasMorePages = True makes PrintDocument raise PrintPage again for the remaining records.
        ' On the last page row returns to 0, so the next print or preview starts from the first
        ' record.
        If row < FpSpread1.Sheets(2).RowCount Then
            ev.HasMorePages = True
        Else
            ev.HasMorePages = False
            row = 0
        End If

    End Sub

    'sets up the printing sheet to look like the regular Spread printing sample
    Private Sub InitPrintingSheet()

        'This code pulls data from the Nwind.mdb file
        Dim connent As System.Data.OleDb.OleDbConnection
        ' Binds sheet 2 to the Employees table from the database file. The directory is found as
        ' in GetDBPath, but this fallback has no drive letter, so it resolves against the current
        ' drive. The stored directory must end with a separator.
        Dim connstr As String
        Dim sql As String
        Dim ds As DataSet
        Dim da As System.Data.OleDb.OleDbDataAdapter

        Dim strTempPath As String
        Dim ClassesRootView As Microsoft.Win32.RegistryKey
        ClassesRootView = Registry.ClassesRoot.OpenSubKey("FarPoint.Win.Spread\Common")

        If Not IsNothing(ClassesRootView) Then
            strTempPath = CStr(ClassesRootView.GetValue("v52005"))
            ClassesRootView.Close()
        Else
            strTempPath = "\Program Files\GrapeCity\Spread.WinForms.5.dotNet20\Common\"
        End If
        strTempPath &= "nwind.mdb"

        connstr = "Provider=Microsoft.JET.OLEDB.4.0;data source= " & strTempPath
        sql = "SELECT * FROM Employees"

        connent = New System.Data.OleDb.OleDbConnection(connstr)
        ds = New DataSet
        da = New System.Data.OleDb.OleDbDataAdapter(sql, connent)

        ' Fill opens the closed connection itself and closes it afterwards. The file must exist at
        ' the built path, or Fill throws during form load.
        da.Fill(ds)

        ' Column auto-sizing is switched on before the DataSource is set, so it applies when the
        ' data is bound.
        FpSpread1.Sheets(2).DataAutoSizeColumns = True
        FpSpread1.Sheets(2).DataSource = ds

        Dim x As Integer
        ' After binding, each row is set to its preferred height so its content shows in full.
        For x = 0 To FpSpread1.Sheets(2).RowCount - 1
            FpSpread1.Sheets(2).Rows(x).Height = FpSpread1.Sheets(2).GetPreferredRowHeight(x)
        Next
    End Sub

#End Region

#Region "main menu stuff"

    ''' <summary>
    ''' Runs after a switch and sets up the newly active sheet. Sheet 0 re-subscribes the combo
    ''' handler, sheet 3 subscribes CellClick and turns overflow off so cells clip, and sheet 2
    ''' shows the print menu. Sheets 0 and 1 turn overflow back on; sheet 2 leaves it as last set.
    ''' </summary>
    Private Sub FpSpread1_ActiveSheetChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles FpSpread1.ActiveSheetChanged
        Select Case Me.FpSpread1.ActiveSheetIndex
            Case 0
                AddHandler FpSpread1.ComboCloseUp, AddressOf ChooseSelectionRenderer
                FpSpread1.AllowCellOverflow = True
            Case 1
                FpSpread1.AllowCellOverflow = True
            Case 2
                Me.Menu = MainMenu1
            Case 3
                FpSpread1.AllowCellOverflow = False
                AddHandler FpSpread1.CellClick, AddressOf CellClick
            Case 4
                Me.Menu = MainMenu1
        End Select
    End Sub

    ''' <summary>
    ''' Raised before the switch, so ActiveSheetIndex is still the sheet being left. Each case
    ''' undoes what ActiveSheetChanged added for that sheet, so handlers do not pile up across
    ''' repeated visits.
    ''' </summary>
    Private Sub FpSpread1_ActiveSheetChanging(ByVal sender As System.Object, ByVal e As FarPoint.Win.Spread.ActiveSheetChangingEventArgs) Handles FpSpread1.ActiveSheetChanging
        Select Case Me.FpSpread1.ActiveSheetIndex
            Case 0
                RemoveHandler FpSpread1.ComboCloseUp, AddressOf ChooseSelectionRenderer
            Case 2
                Me.Menu = Nothing
            Case 3
                RemoveHandler FpSpread1.CellClick, AddressOf CellClick
        End Select
    End Sub

    'this prints the printing sheet
    Private Sub MenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem2.Click
        ' Each click builds a new document whose PrintPage handler lays out sheet 2 page by page,
        ' then sends it to the printer.
        Dim doc As New PrintDocument()
        AddHandler doc.PrintPage, AddressOf PrintPage
        doc.Print()
    End Sub

    Private Sub MenuItem3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem3.Click
        Dim doc As New PrintDocument()
        'added PrintPage handler
        AddHandler doc.PrintPage, AddressOf PrintPage
        ' The preview controller renders pages for the dialog instead of the printer. Since row
        ' resets after the last page, a later print starts again at record 0.
        doc.PrintController = New System.Drawing.Printing.PreviewPrintController()
        Dim ppvw As New PrintPreviewDialog()
        ppvw.Document = doc
        ppvw.StartPosition = FormStartPosition.CenterScreen
        ppvw.ShowDialog()
    End Sub

#End Region


End Class
