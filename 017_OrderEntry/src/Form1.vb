' Builds an aged-receivables report in a FarPoint Spread sheet from the open-invoice table,
' grouping consecutive invoice rows by company. Clicking Button3 calls AgedReceivables. It first
' lays out the two-row column header and the currency cells. Then, for each invoice, it writes the
' customer cells and puts the order total into one of four age buckets. After each company group
' it writes SUM formulas, a percentage row and a black separator row. Running totals kept in form
' fields are reset at the start of each run, grown by the write helpers and written out as a
' summary block at the end. Button2 prints the sheet and is shown only after a report has been
' built.
Option Strict Off
Option Explicit On

Imports System.Data.SqlClient
Imports System.Data
Imports FarPoint.Win.Spread


Public Class Form1

    ''' <summary>
    ''' Takes the form's background colour from the passed form's fmrBackColor, after the designer
    ''' controls exist.
    ''' </summary>
    Public Sub New(ByVal objfrm As fpOrderEntry)
        MyBase.New()
        InitializeComponent()
        Me.BackColor = objfrm.fmrBackColor
    End Sub

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    ''' <summary>
    ''' Running report totals. They are reset at the start of AgedReceivables, counted up by
    ''' WriteCompanyInfo, WriteDetailedAged and AddTotalsLine, and written out by WriteAgedSummary.
    ''' </summary>
    Dim TotalOutstandingCustomers As Long
    Dim TotalOutstandingInvoices As Long
    Dim TotalTotaldue As Double
    Dim Total30Day As Double
    Dim Total60Day As Double
    Dim Total90Day As Double
    Dim Total90plus As Double
    Private ds As DataSet
    ''' <summary>
    ''' These fonts are built in Form1_Load from the sheet font, so the header and styling helpers
    ''' depend on Load having run first.
    ''' </summary>
    Private boldfont As Font
    Private boldunderlinefont As Font
    Private regularfont As Font
    ''' <summary>
    ''' Shared cell-type and border objects. txtType is changed in AddTotalsLine, and curType and
    ''' dateType get their formats set each time their helpers run, so every cell that uses one of
    ''' them sees the same settings.
    ''' </summary>
    Private txtType As New FarPoint.Win.Spread.CellType.TextCellType
    Private redborder As New FarPoint.Win.LineBorder(Color.Red, 1, False, False, False, True)
    Private whiteborder As New FarPoint.Win.LineBorder(Color.Red, 1, False, False, False, True)
    Private percentcelltype As New FarPoint.Win.Spread.CellType.PercentCellType
    Private curType As New FarPoint.Win.Spread.CellType.CurrencyCellType
    Private dateType As New FarPoint.Win.Spread.CellType.DateTimeCellType

    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' InitSpread must run before the width line below, because it sets ss.Width to 800, giving
        ' a form width of 815.
        InitSpread()
        ' Printing is offered only after AgedReceivables has filled the sheet and shows the button
        ' again.
        Button2.Visible = False

        Width = ss.Width + 15

        boldfont = New Font(ss.Font.Name, ss.Font.Size, FontStyle.Bold)
        boldunderlinefont = New Font(ss.Font.Name, ss.Font.Size, FontStyle.Bold Or FontStyle.Underline)
        regularfont = New Font(ss.Font.Name, ss.Font.Size, FontStyle.Regular)

        Label1.Text = "分期收入报表按公司生成了收入总和，点击生成报告按钮来生成报告。"
    End Sub

    ''' <summary>
    ''' Drives one full report run. The rows it writes follow a fixed pattern for each company:
    ''' detail rows, then one totals row, then one separator row, then the next company.
    ''' </summary>
    Public Sub AgedReceivables()

        Dim i As Long
        Dim AddressLabel As String
        Dim row As DataRow
        Dim dt As DataTable

        Dim formulabeginrow As Integer
        Dim LastCompany As String
        Dim CompRow As Integer
        Dim rw As FarPoint.Win.Spread.Row

        AgedReceivablesHeader()

        MakeFloatCells()

        TotalOutstandingCustomers = 0
        TotalOutstandingInvoices = 0
        TotalTotaldue = 0
        Total30Day = 0
        Total60Day = 0
        Total90Day = 0
        Total90plus = 0

        Dim r As New valmeNia.Reports(Config.ConnectionString)

        dt = r.GetOpenInvoices

        ' On an empty result, the header and currency styling already applied stay in place, but
        ' the sheet is left hidden and all totals stay zero.
        If dt.Rows.Count = 0 Then
            MsgBox("No records were found", MsgBoxStyle.OKOnly, "No Match")
            Cursor = Cursors.Default
            Exit Sub
        End If

        formulabeginrow = 0

        ' The first invoice starts group one at row 0 with no totals line before it, which is why
        ' the loop below begins at index 1.
        row = dt.Rows(0)

        LastCompany = row("Company")
        CompRow = 0
        WriteCompanyInfo(row("CustID"), row("Company"), CompRow)
        WriteDetailedAged(row("OrderNum"), row("OrderDate"), row("OrderTotal"), CompRow)

        For i = 1 To dt.Rows.Count - 1
            row = dt.Rows(i)

            AddressLabel = row("Company")

            ' Grouping relies on each company's rows being adjacent in the table. A company that
            ' appears again after another one starts a fresh group and is counted again as a
            ' customer.
            If AddressLabel = LastCompany Then
                CompRow = CompRow + 1
                WriteCompanyInfo(row("CustID"), row("Company"), CompRow)
                WriteDetailedAged(row("OrderNum"), row("OrderDate"), row("OrderTotal"), CompRow)
            Else
                LastCompany = row("Company")
                AddTotalsLine(formulabeginrow, CompRow)

                ' Skipping three rows leaves CompRow+1 for the totals that AddTotalsLine just
                ' wrote and CompRow+2 for its black separator. For example, a group ending at row
                ' 2 puts totals at 3, the separator at 4 and the next company at 5.
                CompRow = CompRow + 3
                WriteCompanyInfo(row("CustID"), row("Company"), CompRow)
                WriteDetailedAged(row("OrderNum"), row("OrderDate"), row("OrderTotal"), CompRow)
                formulabeginrow = CompRow
            End If
        Next

        ' Closes the last group. The summary label then lands at CompRow+4 and its values at
        ' CompRow+5, because WriteAgedSummary adds two rows and then three.
        AddTotalsLine(formulabeginrow, CompRow)
        WriteAgedSummary(CompRow + 2)

        ' Trims the sheet to the rows that hold data. The last of these is the summary values row,
        ' whose column E holds the grand total due.
        ss.Sheets(0).Models.Data.RowCount = CType(ss.Sheets(0).Models.Data, FarPoint.Win.Spread.Model.INonEmptyCells).NonEmptyRowCount

        ' Only totals rows carry a formula in column 2, so this loop finds them and rewrites each
        ' as its own column E divided by the last row's column E. A1 references are 1-based, so a
        ' totals row at index 3 in a 20-row sheet gets E4/E20.
        For Each rw In ss.Sheets(0).Rows
            If CType(ss.Sheets(0).Models.Data, FarPoint.Win.Spread.Model.IExpressionSupport).GetFormula(rw.Index, 2) <> "" Then
                CType(ss.Sheets(0).Models.Data, FarPoint.Win.Spread.Model.IExpressionSupport).SetFormula(rw.Index, 2, "E" & CStr(rw.Index + 1) & "/E" & ss.Sheets(0).Models.Data.RowCount)
            End If
        Next

        ' Merging columns 0 and 1 makes the ID and company name, repeated on every detail row of a
        ' group, show only once per group.
        ss.Sheets(0).Models.ColumnAxis.SetMergePolicy(0, FarPoint.Win.Spread.Model.MergePolicy.Always)
        ss.Sheets(0).Models.ColumnAxis.SetMergePolicy(1, FarPoint.Win.Spread.Model.MergePolicy.Always)

        ' The sheet has been hidden since InitSpread and appears only once the report is complete.
        ss.Visible = True
        Button2.Visible = True

    End Sub

    ''' <summary>
    ''' Writes a bold Summary label two rows below Row and the run totals in the row after it. The
    ''' customer count goes in column 1, the invoice count in column 2, and the money totals in the
    ''' currency-typed columns 4 to 8.
    ''' </summary>
    Public Sub WriteAgedSummary(ByVal Row As Integer)

        Dim si As New FarPoint.Win.Spread.StyleInfo
        Dim ws As FarPoint.Win.Spread.SheetView

        ws = ss.Sheets(0)

        ws.Models.Data.SetValue(Row + 2, 1, "Summary")
        ws.Models.Style.GetDirectInfo(Row + 2, 1, si)
        si.Font = boldfont
        ws.Models.Style.SetDirectInfo(Row + 2, 1, si)

        Row = Row + 3
        ws.Models.Data.SetValue(Row, 1, TotalOutstandingCustomers)
        ws.Models.Data.SetValue(Row, 2, TotalOutstandingInvoices)
        ws.Models.Data.SetValue(Row, 4, TotalTotaldue)
        ws.Models.Data.SetValue(Row, 5, Total30Day)
        ws.Models.Data.SetValue(Row, 6, Total60Day)
        ws.Models.Data.SetValue(Row, 7, Total90Day)
        ws.Models.Data.SetValue(Row, 8, Total90plus)

        ws = Nothing

    End Sub

    ''' <summary>
    ''' Closes a company group that spans rows formulabeginrow to currentrow. It labels the row
    ''' header, puts SUM formulas in the row right below, adds those sums to the run totals, colours
    ''' them, and draws the separator underneath.
    ''' </summary>
    Public Sub AddTotalsLine(ByVal formulabeginrow As Integer, ByVal currentrow As Integer)

        Dim SheetModel As FarPoint.Win.Spread.Model.ISheetDataModel
        Dim expressionModel As FarPoint.Win.Spread.Model.IExpressionSupport
        Dim i As Integer
        Dim si As New FarPoint.Win.Spread.StyleInfo
        Dim numrows As Long
        Dim formulatext As String
        Dim Total90plusValue As Double

        Dim ws As FarPoint.Win.Spread.SheetView

        ' Example: a group in rows 5 to 7 gives numrows 3, and the row-header span below covers 4
        ' rows so that the totals row is included.
        numrows = currentrow - formulabeginrow + 1

        ws = ss.Sheets(0)
        ws.Models.RowHeaderSpan.Add(formulabeginrow, 0, numrows + 1, 1)

        ' A single-order group gets the span but no label. Larger groups show text such as "3
        ' Orders", written top-down.
        If numrows > 1 Then
            formulatext = numrows & " Orders"
            txtType.TextOrientation = FarPoint.Win.TextOrientation.TextTopDown
            ws.Models.RowHeaderStyle.GetDirectInfo(formulabeginrow, 0, si)
            si.CellType = txtType
            si.VerticalAlignment = CellVerticalAlignment.Center
            ws.Models.RowHeaderStyle.SetDirectInfo(formulabeginrow, 0, si)
            ws.Models.RowHeaderData.SetValue(formulabeginrow, 0, formulatext)
        End If

        si.Reset()

        ' Marks the last detail row with redborder, from the Total Due column across to the last
        ' bucket, to set the details off from the sums beneath.
        For i = 4 To ss.Sheets(0).Models.Data.ColumnCount - 1
            ws.Models.Style.GetDirectInfo(currentrow, i, si)
            si.Border = redborder
            ws.Models.Style.SetDirectInfo(currentrow, i, si)
        Next

        expressionModel = ws.Models.Data
        expressionModel.SetFormula(currentrow + 1, 4, "SUM(E" & formulabeginrow + 1 & ":E" & currentrow + 1 & ")")
        expressionModel.SetFormula(currentrow + 1, 5, "SUM(F" & formulabeginrow + 1 & ":F" & currentrow + 1 & ")")
        expressionModel.SetFormula(currentrow + 1, 6, "SUM(G" & formulabeginrow + 1 & ":G" & currentrow + 1 & ")")
        expressionModel.SetFormula(currentrow + 1, 7, "SUM(H" & formulabeginrow + 1 & ":H" & currentrow + 1 & ")")
        expressionModel.SetFormula(currentrow + 1, 8, "SUM(I" & formulabeginrow + 1 & ":I" & currentrow + 1 & ")")

        SheetModel = ss.Sheets(0).Models.Data

        ' Reads each computed sum back into the matching running total. With Option Strict Off,
        ' the comparison and addition on the returned Object are late bound.
        If SheetModel.GetValue(currentrow + 1, 4) <> 0 Then
            TotalTotaldue = TotalTotaldue + SheetModel.GetValue(currentrow + 1, 4)
        End If

        If SheetModel.GetValue(currentrow + 1, 5) <> 0 Then
            Total30Day = Total30Day + SheetModel.GetValue(currentrow + 1, 5)
        End If

        If SheetModel.GetValue(currentrow + 1, 6) <> 0 Then
            Total60Day = Total60Day + SheetModel.GetValue(currentrow + 1, 6)
        End If

        If SheetModel.GetValue(currentrow + 1, 7) <> 0 Then
            Total90Day = Total90Day + SheetModel.GetValue(currentrow + 1, 7)
        End If

        If SheetModel.GetValue(currentrow + 1, 8) <> 0 Then
            Total90plus = Total90plus + SheetModel.GetValue(currentrow + 1, 8)
        End If

        si.Reset()

        ' The same variable is reused for each column. Sums above zero turn red in 91+ Days, blue
        ' in 61-90 and green in 31-60, and a total due over 5000 turns bold.
        Total90plusValue = SheetModel.GetValue(currentrow + 1, 8)

        If Total90plusValue > 0 Then
            ws.Models.Style.GetDirectInfo(currentrow + 1, 8, si)
            si.ForeColor = Color.Red
            ws.Models.Style.SetDirectInfo(currentrow + 1, 8, si)
        End If

        si.Reset()

        Total90plusValue = SheetModel.GetValue(currentrow + 1, 7)

        If Total90plusValue > 0 Then
            ws.Models.Style.GetDirectInfo(currentrow + 1, 7, si)
            si.ForeColor = Color.Blue
            ws.Models.Style.SetDirectInfo(currentrow + 1, 7, si)
        End If

        si.Reset()

        Total90plusValue = SheetModel.GetValue(currentrow + 1, 6)

        If Total90plusValue > 0 Then
            ws.Models.Style.GetDirectInfo(currentrow + 1, 6, si)
            si.ForeColor = Color.Green
            ws.Models.Style.SetDirectInfo(currentrow + 1, 6, si)
        End If

        si.Reset()

        Total90plusValue = SheetModel.GetValue(currentrow + 1, 4)

        If Total90plusValue > 5000 Then
            ws.Models.Style.GetDirectInfo(currentrow + 1, 4, si)
            si.Font = boldfont
            ws.Models.Style.SetDirectInfo(currentrow + 1, 4, si)
        End If

        si.Reset()

        ' Label the row as percentage of total
        ws.Models.Style.GetDirectInfo(currentrow + 1, 1, si)
        si.HorizontalAlignment = CellHorizontalAlignment.Right
        si.Border = whiteborder
        ws.Models.Style.SetDirectInfo(currentrow + 1, 1, si)
        ws.Models.Data.SetValue(currentrow + 1, 1, "percentage of total:")
        si.Reset()

        ' Set the percentage formulas
        ws.Models.Style.GetDirectInfo(currentrow + 1, 2, si)
        si.CellType = percentcelltype
        ws.Models.Style.SetDirectInfo(currentrow + 1, 2, si)
        ' This formula in column 2 is what AgedReceivables later looks for when it rewrites the
        ' cell as the group's share of the grand total, displayed through percentcelltype.
        expressionModel.SetFormula(currentrow + 1, 2, "E" & currentrow + 1)

        ws = Nothing

        ' This is two rows below the last detail row, just under the totals, matching the
        ' three-row step in AgedReceivables.
        SetBorder(currentrow + 2)

    End Sub

    ''' <summary>
    ''' Fills one invoice row with the order number, the order date in short-date form, and the
    ''' total due. It then repeats the amount in exactly one age bucket, chosen from the order's age
    ''' in days as of today.
    ''' </summary>
    Public Sub WriteDetailedAged(ByVal OrderNum As String, ByVal fpdate As Date, ByVal totaldue As Decimal, ByVal row As Integer)
        Dim numdays As Integer
        Dim SheetModel As FarPoint.Win.Spread.Model.ISheetDataModel
        Dim khhdate As Date
        Dim si As New FarPoint.Win.Spread.StyleInfo
        Dim ws As FarPoint.Win.Spread.SheetView

        dateType.DateTimeFormat = FarPoint.Win.Spread.CellType.DateTimeFormat.ShortDate

        ws = ss.Sheets(0)

        SheetModel = ss.Sheets(0).Models.Data

        ' Zeroing every bucket first keeps the group SUMs and colour checks working on numbers
        ' rather than empty cells.
        SheetModel.SetValue(row, 5, 0)
        SheetModel.SetValue(row, 6, 0)
        SheetModel.SetValue(row, 7, 0)
        SheetModel.SetValue(row, 8, 0)

        SheetModel.SetValue(row, 2, OrderNum)

        ws.Models.Style.GetDirectInfo(row, 3, si)
        si.CellType = dateType
        ws.Models.Style.SetDirectInfo(row, 3, si)

        SheetModel.SetValue(row, 3, fpdate)
        SheetModel.SetValue(row, 4, totaldue)

        khhdate = Today()

        ' This is the number of days from the order date to today. An order dated 45 days ago
        ' gives 45 and lands in column 6 (31-60 Days).
        numdays = DateDiff("d", fpdate, khhdate)

        ' A future order date gives a negative count that matches no case, so all four buckets
        ' stay zero while Total Due still holds the amount.
        Select Case numdays
            Case 0 To 30
                SheetModel.SetValue(row, 5, totaldue)
            Case 31 To 60
                SheetModel.SetValue(row, 6, totaldue)
            Case 61 To 90
                SheetModel.SetValue(row, 7, totaldue)
            Case Is > 90
                SheetModel.SetValue(row, 8, totaldue)
        End Select

        ws = Nothing

        ' Each call counts one invoice toward the summary.
        TotalOutstandingInvoices = TotalOutstandingInvoices + 1

    End Sub

    ''' <summary>
    ''' Writes the customer ID and the bold dark-blue company name on one detail row. It attaches a
    ''' cell note that the text-tip handler shows on hover, and counts a new customer when the row
    ''' starts a group.
    ''' </summary>
    Public Sub WriteCompanyInfo(ByVal CustID As String, ByVal company As String, ByVal row As Integer)

        Dim si As New FarPoint.Win.Spread.StyleInfo
        Dim ws As FarPoint.Win.Spread.SheetView

        ws = ss.Sheets(0)

        ws.Models.Data.SetValue(row, 0, CustID)
        ws.Models.Data.SetValue(row, 1, company)

        ws.Models.Data.SetNote(row, 1, "This is the cell note for customer " & Chr(39) & company & Chr(39) & "." & Chr(13) & Chr(13) & "Notes can be assigned to any cell using the CellNotes property.")

        ws.Models.Style.GetDirectInfo(row, 0, si)

        si.Font = boldfont
        si.ForeColor = Color.FromArgb(0, 67, 122)

        ws.Models.Style.SetDirectInfo(row, 0, si)

        si.Reset()

        ws.Models.Style.GetDirectInfo(row, 1, si)

        si.Font = boldfont
        si.ForeColor = Color.FromArgb(0, 67, 122)

        ws.Models.Style.SetDirectInfo(row, 1, si)

        ws = Nothing

        ' Counts a customer on row 0, or when the row above holds a different value. The first row
        ' of any later group sits under the empty separator row, so it counts, while rows inside a
        ' group do not.
        If row = 0 OrElse Not company.Equals(ss.Sheets(0).Models.Data.GetValue(row - 1, 1)) Then TotalOutstandingCustomers = TotalOutstandingCustomers + 1

    End Sub

    ''' <summary>
    ''' Sets up a two-row column header in which the top row holds grouped captions and Total Due
    ''' spans both rows in column 4. It also sets column widths and the colours of each body cell.
    ''' </summary>
    Public Sub AgedReceivablesHeader()
        Dim si As New FarPoint.Win.Spread.StyleInfo
        Dim r As Integer
        Dim c As Integer
        Dim numwidth As Integer = 65
        Dim ws As FarPoint.Win.Spread.SheetView

        ws = ss.Sheets(0)

        ws.Models.ColumnHeaderData.RowCount = 2
        ws.Models.RowHeaderData.ColumnCount = 2

        ' Span arguments are row, column, row count, column count: Customer Details covers columns
        ' 0-1, Invoice covers 2-3, Total Due runs down both header rows, and Aged Receivables
        ' covers the four buckets in 5-8.
        ws.Models.ColumnHeaderSpan.Add(0, 0, 1, 2)
        ws.Models.ColumnHeaderSpan.Add(0, 2, 1, 2)
        ws.Models.ColumnHeaderSpan.Add(0, 4, 2, 1)
        ws.Models.ColumnHeaderSpan.Add(0, 5, 1, 4)
        ws.Models.ColumnHeaderRowAxis.SetSize(0, 25)

        ws.Models.ColumnHeaderStyle.GetDirectInfo(0, 0, si)
        si.Font = boldfont
        si.HorizontalAlignment = CellHorizontalAlignment.Center

        ws.Models.ColumnHeaderStyle.SetDirectInfo(0, 0, si)
        ws.Models.ColumnHeaderData.SetValue(0, 0, "Customer Details")

        si.Reset()
        ws.Models.ColumnHeaderStyle.GetDirectInfo(0, 2, si)
        si.Font = boldfont
        si.HorizontalAlignment = CellHorizontalAlignment.Center
        ws.Models.ColumnHeaderStyle.SetDirectInfo(0, 2, si)
        ws.Models.ColumnHeaderData.SetValue(0, 2, "Invoice")

        si.Reset()
        ws.Models.ColumnHeaderStyle.GetDirectInfo(0, 4, si)
        si.Font = boldunderlinefont
        si.HorizontalAlignment = CellHorizontalAlignment.Center
        si.VerticalAlignment = CellVerticalAlignment.Center
        ws.Models.ColumnHeaderStyle.SetDirectInfo(0, 4, si)
        ws.Models.ColumnHeaderData.SetValue(0, 4, "Total Due")

        si.Reset()
        ws.Models.ColumnHeaderStyle.GetDirectInfo(0, 5, si)
        si.Font = boldfont
        si.HorizontalAlignment = CellHorizontalAlignment.Center
        ws.Models.ColumnHeaderStyle.SetDirectInfo(0, 5, si)
        ws.Models.ColumnHeaderData.SetValue(0, 5, "Aged Receivables")

        si.Reset()
        ' Column -1 addresses the whole second header row, giving all of it the regular font.
        ws.Models.ColumnHeaderStyle.GetDirectInfo(1, -1, si)
        si.Font = regularfont
        ws.Models.ColumnHeaderStyle.SetDirectInfo(1, -1, si)

        si.Reset()
        ws.Models.ColumnAxis.SetSize(0, 35)
        ws.Models.ColumnHeaderData.SetValue(1, 0, "ID")
        ws.Models.ColumnHeaderStyle.GetDirectInfo(1, 0, si)
        si.HorizontalAlignment = CellHorizontalAlignment.Center
        ws.Models.ColumnHeaderStyle.SetDirectInfo(1, 0, si)

        si.Reset()
        ws.Models.ColumnAxis.SetSize(1, 200)
        ws.Models.ColumnHeaderData.SetValue(1, 1, "Customer")
        ws.Models.ColumnHeaderStyle.GetDirectInfo(1, 1, si)
        si.HorizontalAlignment = CellHorizontalAlignment.Left
        ws.Models.ColumnHeaderStyle.SetDirectInfo(1, 1, si)

        si.Reset()
        ws.Models.ColumnAxis.SetSize(2, numwidth)
        ws.Models.ColumnHeaderData.SetValue(1, 2, "Order #")
        ws.Models.ColumnHeaderStyle.GetDirectInfo(1, 2, si)
        si.HorizontalAlignment = CellHorizontalAlignment.Right
        ws.Models.ColumnHeaderStyle.SetDirectInfo(1, 2, si)

        ws.Models.ColumnAxis.SetSize(3, numwidth)
        ws.Models.ColumnHeaderData.SetValue(1, 3, "date")

        ws.Models.ColumnAxis.SetSize(4, 75)

        si.Reset()
        ws.Models.ColumnAxis.SetSize(5, numwidth)
        ws.Models.ColumnHeaderData.SetValue(1, 5, "0-30 Days")
        ws.Models.ColumnHeaderStyle.GetDirectInfo(1, 5, si)
        si.HorizontalAlignment = CellHorizontalAlignment.Right
        ws.Models.ColumnHeaderStyle.SetDirectInfo(1, 5, si)

        si.Reset()
        ws.Models.ColumnAxis.SetSize(6, numwidth)
        ws.Models.ColumnHeaderData.SetValue(1, 6, "31-60 Days")
        ws.Models.ColumnHeaderStyle.GetDirectInfo(1, 6, si)
        si.HorizontalAlignment = CellHorizontalAlignment.Right
        ws.Models.ColumnHeaderStyle.SetDirectInfo(1, 6, si)

        si.Reset()
        ws.Models.ColumnAxis.SetSize(7, numwidth)
        ws.Models.ColumnHeaderData.SetValue(1, 7, "61-90 Days")
        ws.Models.ColumnHeaderStyle.GetDirectInfo(1, 7, si)
        si.HorizontalAlignment = CellHorizontalAlignment.Right
        ws.Models.ColumnHeaderStyle.SetDirectInfo(1, 7, si)

        si.Reset()
        ws.Models.ColumnAxis.SetSize(8, 75)
        ws.Models.ColumnHeaderData.SetValue(1, 8, "91+ Days")
        ws.Models.ColumnHeaderStyle.GetDirectInfo(1, 8, si)
        si.HorizontalAlignment = CellHorizontalAlignment.Right
        ws.Models.ColumnHeaderStyle.SetDirectInfo(1, 8, si)

        ' These loops style every model row, which is 1500 on the first run, as set by InitSpread.
        ' After a run the row count has been trimmed to the used rows, so a later run styles only
        ' that many.
        For r = 0 To ws.Models.Data.RowCount - 1
            For c = 5 To ws.Models.Data.ColumnCount - 1
                si.Reset()
                ws.Models.Style.GetDirectInfo(r, c, si)
                si.BackColor = Color.FromArgb(224, 224, 224)
                ws.Models.Style.SetDirectInfo(r, c, si)
            Next
        Next

        For r = 0 To ws.Models.Data.RowCount - 1
            si.Reset()
            ws.Models.Style.GetDirectInfo(r, 4, si)
            si.BackColor = Color.FromArgb(255, 255, 192)
            ws.Models.Style.SetDirectInfo(r, 4, si)
        Next

        For r = 0 To ws.Models.Data.RowCount - 1
            For c = 2 To 3
                si.Reset()
                ws.Models.Style.GetDirectInfo(r, c, si)
                si.HorizontalAlignment = CellHorizontalAlignment.Right
                ws.Models.Style.SetDirectInfo(r, c, si)
            Next
        Next

        ws = Nothing

    End Sub

    ''' <summary>
    ''' Gives Total Due and the four bucket columns, 4 through the last, a currency cell type with
    ''' symbol and thousands separator, on every row present.
    ''' </summary>
    Public Sub MakeFloatCells()
        Dim r As Integer
        Dim c As Integer
        Dim styl As New FarPoint.Win.Spread.StyleInfo

        curType.ShowCurrencySymbol = True
        curType.ShowSeparator = True
        curType.NegativeFormat = FarPoint.Win.Spread.CellType.CurrencyNegativeFormat.SignSymbolBefore

        For r = 0 To ss.Sheets(0).Models.Data.RowCount - 1
            For c = 4 To ss.Sheets(0).Models.Data.ColumnCount - 1
                styl.Reset()
                ss.Sheets(0).Models.Style.GetDirectInfo(r, c, styl)
                styl.CellType = curType
                ss.Sheets(0).Models.Style.SetDirectInfo(r, c, styl)
            Next
        Next

    End Sub

    ''' <summary>
    ''' Turns a row into a thin black rule by setting its height to 3 and giving the whole row
    ''' (column -1) a black background.
    ''' </summary>
    Public Sub SetBorder(ByVal Row As Long)
        Dim styl As New FarPoint.Win.Spread.StyleInfo

        ss.Sheets(0).Models.RowAxis.SetSize(Row, 3)
        ss.Sheets(0).Models.Style.GetDirectInfo(Row, -1, styl)
        styl.BackColor = Color.Black
        ss.Sheets(0).Models.Style.SetDirectInfo(Row, -1, styl)

    End Sub

    ''' <summary>
    ''' Shows a cell's note as a wrapped tip 130 wide when the tip request is for notes and the cell
    ''' has one. WriteCompanyInfo puts notes on the company cells.
    ''' </summary>
    Private Sub ss_TextTipFetch(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.TextTipFetchEventArgs) Handles ss.TextTipFetch
        If e.FetchCellNote = True And ss.Sheets(0).Cells(e.Row, e.Column).Note <> "" Then
            e.TipText = ss.Sheets(0).Cells(e.Row, e.Column).Note
            e.WrapText = True
            e.TipWidth = 130
            e.ShowTip = True
        End If
    End Sub

    ''' <summary>
    ''' Returns the pointer to the default cursor whenever the form becomes active.
    ''' </summary>
    Private Sub Form1_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Activated
        Cursor = Cursors.Default
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Dim pi As New FarPoint.Win.Spread.PrintInfo
        Dim pm As New FarPoint.Win.Spread.PrintMargin

        ' The header string uses Spread print codes for centring, font size and bold, with
        ' DateString supplying today's date on the third line.
        pi.Header = "/c/fz" & Chr(34) & "16" & Chr(34) & "/fb1My Company, Inc./r/n/c/fz" & Chr(34) & "12" & Chr(34) & "/fb1Aged Receivables/n/c/fz" & Chr(34) & "12" & Chr(34) & "/fb1" & DateString & "/n/n/n"
        pi.ShowColumnHeader = FarPoint.Win.Spread.PrintHeader.Show
        pi.ShowRowHeader = FarPoint.Win.Spread.PrintHeader.Show
        pi.ShowBorder = False
        pi.ShowColor = True
        pi.ShowGrid = False
        pi.ShowShadows = False
        pi.UseMax = False
        pm.Right = 0
        pm.Top = 13
        pm.Bottom = 0
        pm.Left = 67
        pi.Margin = pm
        pi.Orientation = FarPoint.Win.Spread.PrintOrientation.Portrait
        ' Prints a cell range from column 1 through the last column, leaving out the ID column,
        ' and rows 0 to 50.
        pi.ColStart = 1
        pi.RowStart = 0
        pi.ColEnd = ss.Sheets(0).ColumnCount - 1
        pi.RowEnd = 50
        pi.PrintType = FarPoint.Win.Spread.PrintType.CellRange
        pi.ShowPrintDialog = True

        ss.Sheets(0).PrintInfo = pi
        ss.PrintSheet(0)

    End Sub

    ''' <summary>
    ''' Builds the report. It clears borders on the whole of columns 0 and 1 (row -1), runs
    ''' AgedReceivables under a wait cursor, and then focuses the sheet.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Dim si As New FarPoint.Win.Spread.StyleInfo
        Dim elapsed As TimeSpan
        Dim start As Date = Now()
        Cursor = Cursors.WaitCursor

        ss.Sheets(0).Models.Style.GetDirectInfo(-1, 0, si)
        si.Border = New FarPoint.Win.EmptyBorder
        ss.Sheets(0).Models.Style.SetDirectInfo(-1, 0, si)

        si.Reset()
        ss.Sheets(0).Models.Style.GetDirectInfo(-1, 1, si)
        si.Border = New FarPoint.Win.EmptyBorder
        ss.Sheets(0).Models.Style.SetDirectInfo(-1, 1, si)

        AgedReceivables()

        Cursor = Cursors.Default

        ss.Focus()

        elapsed = Now.Subtract(start)

    End Sub

    ''' <summary>
    ''' Prepares the sheet while hidden: 9 columns, matching the model columns 0 to 8 used by the
    ''' header and bucket code, and 1500 rows, which the later code styles and fills.
    ''' </summary>
    Private Sub InitSpread()

        Dim Type1 As FarPoint.Win.Spread.CellType.GeneralCellType
        Dim f As New Font("Arial", 11)
        Dim a As New FarPoint.Win.Spread.TipAppearance()

        ss.Visible = False

        ss.TextTipPolicy = FarPoint.Win.Spread.TextTipPolicy.Floating
        a.BackColor = System.Drawing.Color.FromArgb(255, 255, 192)
        a.ForeColor = Color.FromArgb(0, 0, 80)
        a.Font = f
        ss.Sheets(0).ColumnCount = 9
        ss.Sheets(0).RowCount = 1500

        ss.Width = 800

        ss.VerticalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.Always
        ss.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.Never
        ss.ScrollTipPolicy = FarPoint.Win.Spread.ScrollTipPolicy.Vertical

        Type1 = New FarPoint.Win.Spread.CellType.GeneralCellType()
        ' Long company names in column 1 are cut off with an ellipsis rather than wrapped.
        Type1.StringTrim = System.Drawing.StringTrimming.EllipsisCharacter
        ss.Sheets(0).Columns(1).CellType = Type1

    End Sub

End Class
