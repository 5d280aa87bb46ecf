' Builds a sample inventory sheet in a Spread grid and sets up the tooltip that appears while the
' user drags the scroll bar. When the load handler runs, it fixes the sheet at 20 rows and then
' calls CreateData. CreateData formats columns 0 to 9, fills rows 0 to 15 with the table from
' GetData, and turns the last row into a total row with a formula. Three radio-button handlers
' then change the row-number policy of the scroll tooltip object that the load handler assigned.
Imports System.IO
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.CellType
Imports FarPoint.Win.Spread.Model


Namespace SpreadWinDemoVB
Public Class scrollingGrid

    ''' <summary>
    ''' Calls InitializeComponent after the base constructor, so FpSpread1 and the radio buttons
    ''' exist before any handler touches them.
    ''' </summary>
    Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' The row count must be set before CreateData, because every loop and range in it reads
    ''' RowCount, so here 20 rows give rows 0 to 19.
    ''' </summary>
    Private Sub conditionalFormatting_Load(ByVal sender As Object, ByVal e As System.EventArgs)

        Me.FpSpread1.ActiveSheet.Rows.Count = 20
        CreateData()
        ' Both scroll bars show a scroll tip and track the thumb while it is dragged.
        Me.FpSpread1.ScrollTipPolicy = ScrollTipPolicy.Both
        Me.FpSpread1.ScrollBarTrackPolicy = ScrollBarTrackPolicy.Both

        ' Tip content is limited to columns 0 to 5 and to 100 pixels high, and starts with no row
        ' number; the radio handlers below change only RowNumberPolicy.
        Dim sci As New ScrollingContentInfo
        sci.ColumnIndices = "0,1,2,3,4,5"
        sci.MaxHeight = 100
        sci.RowNumberPolicy = ScrollingContentRowNumberPolicy.Never

        Me.FpSpread1.Sheets(0).ScrollingContentInfo = sci

    End Sub
	
	
	''' <summary>
	''' Styles each column with its own cell type, copies the GetData table into it, and rebuilds
	''' the last row as a summary; steps that touch the last row must stay after the column-wide
	''' steps, or those would overwrite it.
	''' </summary>
	Sub CreateData()

		'embedded resource bitmaps 
        Dim assembly As System.Reflection.Assembly
        Dim stream As Stream = Nothing

        assembly = Me.GetType().Assembly
        ' Resource names must match the embedded resource names exactly; GetManifestResourceStream
        ' returns Nothing for an unknown name, and the Bitmap constructor then throws.
        stream = assembly.GetManifestResourceStream("SpreadWinDemoVB.flag_blue.jpg")
        Dim bmp As New Bitmap(stream)
        stream = assembly.GetManifestResourceStream("SpreadWinDemoVB.flag_green.jpg")
        Dim bmp1 As New Bitmap(stream)
        stream = assembly.GetManifestResourceStream("SpreadWinDemoVB.flag_red.jpg")
        Dim bmp2 As New Bitmap(stream)

        Dim blueFlagCellType As New GeneralCellType
        blueFlagCellType.BackgroundImage = New FarPoint.Win.Picture(bmp, FarPoint.Win.RenderStyle.Normal, Color.White, FarPoint.Win.HorizontalAlignment.Center, FarPoint.Win.VerticalAlignment.Center)
        Dim greenFlagCellType As New GeneralCellType
        greenFlagCellType.BackgroundImage = New FarPoint.Win.Picture(bmp1, FarPoint.Win.RenderStyle.Normal, Color.White, FarPoint.Win.HorizontalAlignment.Center, FarPoint.Win.VerticalAlignment.Center)
        Dim redFlagCellType As New GeneralCellType
        redFlagCellType.BackgroundImage = New FarPoint.Win.Picture(bmp2, FarPoint.Win.RenderStyle.Normal, Color.White, FarPoint.Win.HorizontalAlignment.Center, FarPoint.Win.VerticalAlignment.Center)

        ' The three stride-3 loops cycle blue, green and red flags down column 0; with 20 rows
        ' blue lands on rows 0, 3, …, 18 and green on rows 1, …, 19, and row 19 is later reset to
        ' a plain cell.
        Dim Row As Integer = 0
        For Row = 0 To FpSpread1.ActiveSheet.RowCount - 1 Step 3
            FpSpread1.ActiveSheet.Cells(Row, 0).CellType = blueFlagCellType
        Next Row
        For Row = 1 To FpSpread1.ActiveSheet.RowCount - 1 Step 3
            FpSpread1.ActiveSheet.Cells(Row, 0).CellType = greenFlagCellType
        Next Row
        For Row = 2 To FpSpread1.ActiveSheet.RowCount - 1 Step 3
            FpSpread1.ActiveSheet.Cells(Row, 0).CellType = redFlagCellType
        Next Row

        FpSpread1.ActiveSheet.Columns(0).Width = 30
        FpSpread1.ActiveSheet.Columns(1).HorizontalAlignment = CellHorizontalAlignment.Left
        FpSpread1.ActiveSheet.Columns(1).VerticalAlignment = CellVerticalAlignment.Center
        FpSpread1.ActiveSheet.Cells(0, 1, FpSpread1.ActiveSheet.RowCount - 1, 1).Font = New Font("宋体", 10, FontStyle.Bold)
        FpSpread1.ActiveSheet.Columns(1).Width = 220
        FpSpread1.ActiveSheet.Columns(2).HorizontalAlignment = CellHorizontalAlignment.Center
        FpSpread1.ActiveSheet.Columns(2).VerticalAlignment = CellVerticalAlignment.Center

        ' One check box cell type covers the whole column; every box is set to True further down.
        FpSpread1.ActiveSheet.Cells(0, 2, FpSpread1.ActiveSheet.RowCount - 1, 2).CellType = New CheckBoxCellType
        FpSpread1.ActiveSheet.Columns(2).Width = 42
        FpSpread1.ActiveSheet.Columns(3).VerticalAlignment = CellVerticalAlignment.Center

        ' Spin buttons with zero decimal places keep the column-3 quantities whole numbers, which
        ' the total row later adds up.
        Dim numberCT As New NumberCellType
        numberCT.SpinButton = True
        numberCT.DecimalPlaces = 0
        FpSpread1.ActiveSheet.Cells(0, 3, FpSpread1.ActiveSheet.RowCount - 1, 3).CellType = numberCT
        FpSpread1.ActiveSheet.Columns(3).Width = 45
        FpSpread1.ActiveSheet.Columns(4).VerticalAlignment = CellVerticalAlignment.Center

        Dim currencyCT As New CurrencyCellType

        FpSpread1.ActiveSheet.Cells(0, 4, FpSpread1.ActiveSheet.RowCount - 1, 4).CellType = currencyCT
        FpSpread1.ActiveSheet.Columns(4).Width = 66
        FpSpread1.ActiveSheet.Columns(5).VerticalAlignment = CellVerticalAlignment.Center

        Dim multiOptionCT As New MultiOptionCellType
        ' Two choices laid out side by side, which is why column 5 gets a wider width and a
        ' smaller font.
        multiOptionCT.Items = New String() {"Red", "Green"}
        multiOptionCT.Orientation = FarPoint.Win.RadioOrientation.Horizontal

        FpSpread1.ActiveSheet.Cells(0, 5, FpSpread1.ActiveSheet.RowCount - 1, 5).CellType = multiOptionCT
        FpSpread1.ActiveSheet.Cells(0, 5, FpSpread1.ActiveSheet.RowCount - 1, 5).Font = New Font("宋体", 8, FontStyle.Regular)
        FpSpread1.ActiveSheet.Cells(0, 5, FpSpread1.ActiveSheet.RowCount - 1, 5).ForeColor = Color.Blue
        FpSpread1.ActiveSheet.Columns(5).Width = 110
        FpSpread1.ActiveSheet.Columns(6).VerticalAlignment = CellVerticalAlignment.Center
        FpSpread1.ActiveSheet.Cells(0, 6, FpSpread1.ActiveSheet.RowCount - 1, 6).Font = New Font("宋体", 10, FontStyle.Italic)
        FpSpread1.ActiveSheet.Columns(6).Width = 125
        FpSpread1.ActiveSheet.Columns(7).VerticalAlignment = CellVerticalAlignment.Center

        Dim hyperlinkCT As New HyperLinkCellType
        hyperlinkCT.Link = "http://www.fpoint.com"
        hyperlinkCT.Text = "FarPoint"
        ' The link area runs from character 0 for Text.Length characters, so all 8 characters of
        ' the display text are clickable.
        hyperlinkCT.LinkArea = New LinkArea(0, hyperlinkCT.Text.Length)
        FpSpread1.ActiveSheet.Cells(0, 7, FpSpread1.ActiveSheet.RowCount - 1, 7).CellType = hyperlinkCT

        FpSpread1.ActiveSheet.Columns(7).Width = 70
        FpSpread1.ActiveSheet.Columns(8).VerticalAlignment = CellVerticalAlignment.Center

        Dim maskCT As New MaskCellType
        ' Each # takes one digit, 10 in all, which fits the 10-digit strings in GetData row 2; for
        ' example "5554024033" shows as (555) 402-4033.
        maskCT.Mask = "(###) ###-####"

        ' this sets the prompt character
        maskCT.MaskChar = "_"c
        FpSpread1.ActiveSheet.Cells(0, 8, FpSpread1.ActiveSheet.RowCount - 1, 8).CellType = maskCT
        FpSpread1.ActiveSheet.Columns(8).Width = 100
        FpSpread1.ActiveSheet.Cells(0, 8, FpSpread1.ActiveSheet.RowCount - 1, 8).Font = New Font("宋体", 8, FontStyle.Regular)

        FpSpread1.ActiveSheet.Columns(9).VerticalAlignment = CellVerticalAlignment.Center
        FpSpread1.ActiveSheet.Columns(9).HorizontalAlignment = CellHorizontalAlignment.Center

        Dim DateCT As New DateTimeCellType
        DateCT.DateTimeFormat = DateTimeFormat.ShortDate
        FpSpread1.ActiveSheet.Cells(0, 9, FpSpread1.ActiveSheet.RowCount - 1, 9).CellType = DateCT
        FpSpread1.ActiveSheet.Columns(9).Width = 75
        FpSpread1.ActiveSheet.Cells(0, 9, FpSpread1.ActiveSheet.RowCount - 1, 9).Font = New Font("宋体", 8, FontStyle.Regular)

        ' The array has bounds 0 to 5 and 0 to 16, and GetData replaces it; only indices 0 to 15
        ' are filled, which is why the copy loop stops at 15.
        Dim data(5, 16) As String
        data = GetData()

        ' Copies six fields into rows 0 to 15, so rows 16 to 18 keep only their formats and check
        ' boxes. Each data row goes to a fixed column: 0 to column 1, 1 to column 4, 5 to column
        ' 3, 3 to column 6, 2 to column 8, and 4 to column 9 through Text, so the date cell type
        ' parses the string.
        For Row = 0 To 15
            FpSpread1.ActiveSheet.Cells(Row, 1).Value = data(0, Row)
            FpSpread1.ActiveSheet.Cells(Row, 4).Value = data(1, Row)
            FpSpread1.ActiveSheet.Cells(Row, 3).Value = data(5, Row)
            FpSpread1.ActiveSheet.Cells(Row, 6).Value = data(3, Row)
            FpSpread1.ActiveSheet.Cells(Row, 8).Value = data(2, Row)
            FpSpread1.ActiveSheet.Cells(Row, 9).Text = data(4, Row)
        Next

        For Row = 0 To FpSpread1.ActiveSheet.RowCount - 1
            FpSpread1.ActiveSheet.Cells(Row, 2).Value = True
        Next Row

        ' The last row becomes the summary row, and with 20 rows itemNum is 19.
        Dim itemNum As Integer = FpSpread1.ActiveSheet.RowCount - 1
        FpSpread1.ActiveSheet.Rows(itemNum).BackColor = Color.Yellow

        ' add summary Formula
        For Col As Integer = 0 To FpSpread1.ActiveSheet.Columns.Count - 1
            ' Resetting every cell of the summary row to a plain type with empty text removes the
            ' flag, check box, spinner and other editors that the column-wide steps gave it, and
            ' clears the True set just above.
            FpSpread1.ActiveSheet.Cells(itemNum, Col).CellType = New GeneralCellType
            FpSpread1.ActiveSheet.Cells(itemNum, Col).Text = ""
        Next

        FpSpread1.ActiveSheet.Cells(itemNum, 1).HorizontalAlignment = CellHorizontalAlignment.Right
        FpSpread1.ActiveSheet.Cells(itemNum, 1).Text = "清单:"
        ' Formula references are 1-based, so with itemNum 19 the text is SUM(D1:D19), which covers
        ' zero-based rows 0 to 18 of column 3 and excludes the total row itself.
        FpSpread1.ActiveSheet.Cells(itemNum, 3).Formula = "SUM(D1:D" & itemNum & ")"

        ' allow formula recalculation, reevaluation of cell formulas
        FpSpread1.AllowUserFormulas = True

    End Sub

    ''' <summary>
    ''' Returns a 6 by 17 string table whose first index is the field and whose second is the item;
    ''' only items 0 to 15 are set, and index 16 stays Nothing.
    ''' </summary>
    Function GetData() As Array
        'create some simple inventory type data
        Dim data(5, 16) As String

        ' Joining this prefix with & to each 7-digit string gives the 10-digit phone numbers in
        ' row 2, which the mask in column 8 needs.
        Dim Seed As Object = "555"

        data(0, 0) = "Chai"
        data(0, 1) = "Chang"
        data(0, 2) = "Aniseed Syrup"
        data(0, 3) = "Chef Antons Cajun Seasoning"
        data(0, 4) = "Chef Anton Gumbo Mix"
        data(0, 5) = "Grandma's Boysenberry Spread"
        data(0, 6) = "Uncle Bob's Organic Dried Pears"
        data(0, 7) = "Northwoods Cranberry Sauce"
        data(0, 8) = "Mishi Kobe Niku"
        data(0, 9) = "Ikura"
        data(0, 10) = "Queso Cabrales"
        data(0, 11) = "Queso Manchego La Pastora"
        data(0, 12) = "Konbu"
        data(0, 13) = "Tofu"
        data(0, 14) = "Genen Shouyu"
        data(0, 15) = "Pavlova"

        ' Prices are kept as strings and converted by the currency cell type when they are
        ' assigned.
        data(1, 0) = "13"
        data(1, 1) = "2.6"
        data(1, 2) = "100"
        data(1, 3) = "19.50"
        data(1, 4) = "8.75"
        data(1, 5) = "1.25"
        data(1, 6) = "36.35"
        data(1, 7) = "18.00"
        data(1, 8) = "213"
        data(1, 9) = "10.35"
        data(1, 10) = "12.43"
        data(1, 11) = "91.95"
        data(1, 12) = "1.25"
        data(1, 13) = "14"
        data(1, 14) = "17.25"
        data(1, 15) = "3"

        data(2, 0) = Seed & "4024033"
        data(2, 1) = Seed & "4892635"
        data(2, 2) = Seed & "1084765"
        data(2, 3) = Seed & "9237645"
        data(2, 4) = Seed & "2923478"
        data(2, 5) = Seed & "2905784"
        data(2, 6) = Seed & "6943734"
        data(2, 7) = Seed & "8276364"
        data(2, 8) = Seed & "7188334"
        data(2, 9) = Seed & "1894633"
        data(2, 10) = Seed & "5189274"
        data(2, 11) = Seed & "9476123"
        data(2, 12) = Seed & "1085763"
        data(2, 13) = Seed & "4827192"
        data(2, 14) = Seed & "2947462"
        data(2, 15) = Seed & "9272105"

        data(3, 0) = "Charlotte Cooper"
        data(3, 1) = "Shelley Burke"
        data(3, 2) = "Regina Murphy "
        data(3, 3) = "Yoshi Nagase"
        data(3, 4) = "Eliane Noz"
        data(3, 5) = "Mayumi Ohno"
        data(3, 6) = "Ian Devling"
        data(3, 7) = "Peter Wilson"
        data(3, 8) = "Lars Peterson"
        data(3, 9) = "Carlos Diaz"
        data(3, 10) = "Petra Winkler"
        data(3, 11) = "Martin Bein"
        data(3, 12) = "Sven Petersen"
        data(3, 13) = "Elio Rossi"
        data(3, 14) = "Beate Vileid"
        data(3, 15) = "Cheryl Saylor"

        ' Dates are month/day/year strings that reach column 9 as cell text, so how they parse
        ' depends on the date cell type and the current culture.
        data(4, 0) = "7/3/2004"
        data(4, 1) = "8/30/2004"
        data(4, 2) = "7/14/2004"
        data(4, 3) = "7/6/2004"
        data(4, 4) = "8/1/2004"
        data(4, 5) = "8/23/2004"
        data(4, 6) = "8/06/2004"
        data(4, 7) = "8/12/2004"
        data(4, 8) = "7/27/2004"
        data(4, 9) = "7/01/2004"
        data(4, 10) = "8/9/2004"
        data(4, 11) = "8/7/2004"
        data(4, 12) = "7/13/2004"
        data(4, 13) = "7/26/2004"
        data(4, 14) = "8/10/2004"
        data(4, 15) = "8/12/2004"

        ' These quantities go into column 3 and are the values the SUM formula in the total row
        ' adds.
        data(5, 0) = "10"
        data(5, 1) = "125"
        data(5, 2) = "18"
        data(5, 3) = "937"
        data(5, 4) = "892"
        data(5, 5) = "3"
        data(5, 6) = "11"
        data(5, 7) = "83"
        data(5, 8) = "39"
        data(5, 9) = "92"
        data(5, 10) = "27"
        data(5, 11) = "34"
        data(5, 12) = "18"
        data(5, 13) = "8"
        data(5, 14) = "189"
        data(5, 15) = "112"

        Return data

    End Function

    ''' <summary>
    ''' Acts only when this button becomes checked; unchecking the other two fires their handlers
    ''' with Checked False, so they do nothing and the calls do not loop. The change reaches the
    ''' object assigned in the load handler only while sheet 0 is the active sheet.
    ''' </summary>
    Private Sub radioButtonFirst_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If radioButtonFirst.Checked Then
            radioButtonLast.Checked = False
            radioButtonNever.Checked = False
            FpSpread1.ActiveSheet.ScrollingContentInfo.RowNumberPolicy = ScrollingContentRowNumberPolicy.First
        End If

    End Sub

    ''' <summary>
    ''' Same pattern as the First handler, except that it sets the Last policy.
    ''' </summary>
    Private Sub radioButtonLast_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If radioButtonLast.Checked Then
            radioButtonFirst.Checked = False
            radioButtonNever.Checked = False
            FpSpread1.ActiveSheet.ScrollingContentInfo.RowNumberPolicy = ScrollingContentRowNumberPolicy.Last
        End If
    End Sub

    ''' <summary>
    ''' Restores the Never policy that the load handler starts with, and clears the other two
    ''' buttons.
    ''' </summary>
    Private Sub radioButtonNever_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If radioButtonNever.Checked Then
            radioButtonLast.Checked = False
            radioButtonFirst.Checked = False
            FpSpread1.ActiveSheet.ScrollingContentInfo.RowNumberPolicy = ScrollingContentRowNumberPolicy.Never
        End If
    End Sub

End Class
End Namespace
