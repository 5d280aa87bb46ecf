' Sets up a two-sheet spreadsheet form that shows column footers computing aggregates and, on the
' first sheet, grouped rows with per-group footers. The load handler creates and names both sheets
' and turns on the group bar. It then fills the footers and binds data, and only after that wraps
' the bound data in a grouping model. The first sheet takes its rows from a products table. The
' second is filled with generated numbers so that each footer column shows a different aggregation
' type.
Imports System
Imports System.Drawing
Imports System.Windows.Forms


Imports FarPoint.Win
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.CellType
Imports FarPoint.Win.Spread.Model


Namespace SpreadWinDemoVB

Partial Public Class columnGroupFooter
    Inherits Form

    Public Sub New()
        InitializeComponent()
    End Sub

    Private Sub columnGroupFooter_Load(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Two sheets must exist before anything below indexes Sheets(1).
        Me.FpSpread1.Sheets.Count = 2
        Me.FpSpread1.AllowColumnMove = True

        Me.FpSpread1.Sheets(0).SheetName = "ColumnGroupFooter"
        Me.FpSpread1.Sheets(1).SheetName = "All Formula of ColumnFooter"

        Me.FpSpread1.Sheets(0).AllowGroup = True
        Me.FpSpread1.Sheets(0).GroupBarInfo.Visible = True

        Me.FpSpread1.Sheets(1).AllowGroup = True
        Me.FpSpread1.Sheets(1).GroupBarInfo.Visible = True

        ' This must run first: the grouping step wraps whatever data model the sheet holds at that
        ' moment, so the products data has to be bound already.
        CreateDataForColumnFooter()
        SettingForDefaultGroupFooter()
    End Sub



    Private Sub SettingForDefaultGroupFooter()
        ' ActiveSheet is sheet 0 here, because CreateDataForColumnFooter set ActiveSheetIndex to
        ' 0.
        Dim sheet As SheetView = FpSpread1.ActiveSheet

        sheet.AllowGroup = True

        Dim group As GroupDataModel = New GroupDataModel(sheet.Models.Data)
        sheet.Models.Data = group


        'Group the data model using the supplied sort info.        
        Dim groupSortInfo As SortInfo() = New SortInfo() {New SortInfo(2, True)}
        ' Groups rows by the values in column 2, sorted ascending.
        group.Group(groupSortInfo, Nothing)


        ' Set the group footers on the DefaultGroupFooter property.
        Dim footer As DefaultGroupFooter = Me.FpSpread1.Sheets(0).DefaultGroupFooter(2)


        ' Footer row 0 counts the group's column 2 entries and sums its column 5. Both casts
        ' expect the footer model to implement IAggregationSupport; otherwise TryCast yields
        ' Nothing and the call throws.
        Dim footerDataModel As ISheetDataModel = footer.DataModel
        TryCast(footerDataModel, IAggregationSupport).SetCellAggregationType(0, 2, AggregationType.Count)
        TryCast(footerDataModel, IAggregationSupport).SetCellAggregationFormat(0, 2, "Count: {0}")

        TryCast(footerDataModel, IAggregationSupport).SetCellAggregationType(0, 5, AggregationType.Sum)
        TryCast(footerDataModel, IAggregationSupport).SetCellAggregationFormat(0, 5, "Sum: {0}")

        'Display group footer.
        FpSpread1.ActiveSheet.GroupFooterVisible = True
    End Sub

#Region"设置表尾Formula"

    Private Sub CreateDataForColumnFooter()
        Me.FpSpread1.ActiveSheetIndex = 0
        Me.FpSpread1.ActiveSheet.DataSource = databinding.GetNWINDData("Products")

        FpSpread1.ActiveSheet.ColumnFooter.Visible = True
        FpSpread1.ActiveSheet.ColumnFooter.RowCount = 2

        ' Footer row 0 holds the column 2 maximum and the sums for columns 3 and 5; row 1 holds
        ' the column 2 minimum.
        FpSpread1.ActiveSheet.ColumnFooter.SetAggregationType(0, 3, AggregationType.Sum)
        FpSpread1.ActiveSheet.ColumnFooter.SetAggregationFormat(0, 3, "Total: {0}")

        FpSpread1.ActiveSheet.ColumnFooter.SetAggregationType(0, 2, AggregationType.Max)
        FpSpread1.ActiveSheet.ColumnFooter.SetAggregationFormat(0, 2, "Max: {0}")

        FpSpread1.ActiveSheet.ColumnFooter.SetAggregationType(1, 2, AggregationType.Min)
        FpSpread1.ActiveSheet.ColumnFooter.SetAggregationFormat(1, 2, "Min: {0}")

        FpSpread1.ActiveSheet.ColumnFooter.SetAggregationType(0, 5, AggregationType.Sum)
        FpSpread1.ActiveSheet.ColumnFooter.SetAggregationFormat(0, 5, "Total: {0}")

        FpSpread1.ActiveSheet.Columns(2, 3).Width = 100
        FpSpread1.ActiveSheet.Columns(5, 6).Width = 100

        ' The label spans both footer rows over columns 0 and 1, where no aggregation is set.
        FpSpread1.ActiveSheet.ColumnFooter.Cells(0, 0).ColumnSpan = 2
        FpSpread1.ActiveSheet.ColumnFooter.Cells(0, 0).RowSpan = 2
        FpSpread1.ActiveSheet.ColumnFooter.Cells(0, 0).Text = "Summary"



        '列表尾Formula
        Dim r As Integer
        Dim c As Integer

        Me.FpSpread1.Sheets(1).RowCount = 100
        Me.FpSpread1.Sheets(1).ColumnCount = 12
        Me.FpSpread1.Sheets(1).ColumnFooter.Visible = True
        Me.FpSpread1.Sheets(1).ColumnFooter.RowCount = 2

        ' Both footer rows get height 30, and the user may resize row 1.
        Me.FpSpread1.Sheets(1).ColumnFooter.Rows(0, 1).Height = 30
        Me.FpSpread1.Sheets(1).Models.ColumnFooterRowAxis.SetResizable(1, True)

        For r = 0 To Me.FpSpread1.Sheets(1).RowCount - 1
            For c = 0 To Me.FpSpread1.Sheets(1).ColumnCount - 1
                ' Each cell holds c + r * 12, so row 2, column 3 holds 27. Column c runs c, c+12,
                ' … c+1188; column 0 sums to 59400.
                Me.FpSpread1.Sheets(1).Models.Data.SetValue(r, c, c + r * Me.FpSpread1.Sheets(1).ColumnCount)
            Next c
        Next r

        Dim i As Integer = 0

        ' Each column below follows the same pattern: a caption in footer row 0 and the aggregate
        ' for the whole column in row 1. With the generated data, the column 0 average is 594.
        Me.FpSpread1.Sheets(1).ColumnFooter.SetAggregationType(1, i, AggregationType.Average)
        Me.FpSpread1.Sheets(1).ColumnFooter.Cells(0, i).Text = "平均:"

        i += 1
        ' Count gives 100 here, because every one of the 100 rows holds a value.
        Me.FpSpread1.Sheets(1).ColumnFooter.SetAggregationType(1, i, AggregationType.Count)
        Me.FpSpread1.Sheets(1).ColumnFooter.Cells(0, i).Text = "计数:"

        i += 1
        Me.FpSpread1.Sheets(1).ColumnFooter.SetAggregationType(1, i, AggregationType.CountA)
        Me.FpSpread1.Sheets(1).ColumnFooter.Cells(0, i).Text = "计数 A:"

        i += 1
        ' The column 3 maximum is 3 + 99 * 12 = 1191.
        Me.FpSpread1.Sheets(1).ColumnFooter.SetAggregationType(1, i, AggregationType.Max)
        Me.FpSpread1.Sheets(1).ColumnFooter.Cells(0, i).Text = "最大:"

        i += 1
        Me.FpSpread1.Sheets(1).ColumnFooter.SetAggregationType(1, i, AggregationType.Min)
        Me.FpSpread1.Sheets(1).ColumnFooter.Cells(0, i).Text = "最小:"

        i += 1
        Me.FpSpread1.Sheets(1).ColumnFooter.SetAggregationType(1, i, AggregationType.Product)
        Me.FpSpread1.Sheets(1).ColumnFooter.Cells(0, i).Text = "产品:"

        i += 1
        Me.FpSpread1.Sheets(1).ColumnFooter.SetAggregationType(1, i, AggregationType.StDev)
        Me.FpSpread1.Sheets(1).ColumnFooter.Cells(0, i).Text = "StDev:"
        ' A number cell type is applied to the result cell in row 1.
        Me.FpSpread1.Sheets(1).ColumnFooter.Cells(1, i).CellType = New NumberCellType()

        i += 1
        Me.FpSpread1.Sheets(1).ColumnFooter.SetAggregationType(1, i, AggregationType.StDevP)
        Me.FpSpread1.Sheets(1).ColumnFooter.Cells(0, i).Text = "StDevP:"
        Me.FpSpread1.Sheets(1).ColumnFooter.Cells(1, i).CellType = New NumberCellType()

        i += 1
        Me.FpSpread1.Sheets(1).ColumnFooter.SetAggregationType(1, i, AggregationType.Sum)
        Me.FpSpread1.Sheets(1).ColumnFooter.Cells(0, i).Text = "Sum:"

        i += 1
        Me.FpSpread1.Sheets(1).ColumnFooter.SetAggregationType(1, i, AggregationType.Var)
        Me.FpSpread1.Sheets(1).ColumnFooter.Cells(0, i).Text = "Variance:"
        Me.FpSpread1.Sheets(1).ColumnFooter.Cells(1, i).CellType = New NumberCellType()

        i += 1
        Me.FpSpread1.Sheets(1).ColumnFooter.SetAggregationType(1, i, AggregationType.VarP)
        Me.FpSpread1.Sheets(1).ColumnFooter.Cells(0, i).Text = "VarP:"

        i += 1
        ' The last column, index 11, has no aggregation, so only its caption shows.
        Me.FpSpread1.Sheets(1).ColumnFooter.SetAggregationType(1, i, AggregationType.None)
        Me.FpSpread1.Sheets(1).ColumnFooter.Cells(0, i).Text = "空:"
    End Sub

#End Region

End Class

End Namespace
