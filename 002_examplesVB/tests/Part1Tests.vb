Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.CellType
Imports FarPoint.Win.Spread.Model
Imports examplesVB

''' <summary>The samples of the A–D menu from AlternatingRow to ComboBoxCellType, each opened from the launcher.</summary>
Public Class Part1Tests
    Inherits Driver

    ''' <summary>
    ''' Count is picked before BackColor. Row 3 must paint red at the left of its middle while row 1
    ''' does not, and ListBox1's first line must be "3".
    ''' </summary>
    <Fact>
    Public Sub AlternatingRowBackColorPaintsEveryStripeRow()
        Dim sample As AlternatingRowForm = Open(Of AlternatingRowForm)("MenuItem3")
        Pick(sample, "Count")
        Pick(sample, "BackColor")
        Assert.Equal(Color.Red.ToArgb(), CellColor(Spread(sample), 3, 0).ToArgb())
        Assert.NotEqual(Color.Red.ToArgb(), CellColor(Spread(sample), 1, 0).ToArgb())
        Assert.Equal("3", List(sample)(0))
    End Sub

    <Fact>
    Public Sub AutoSizeWidensTheColumnToItsText()
        ' The width before the click is kept so the test can require more than double it. The last
        ' list line must equal the new width, since the handler logs Columns(0).Width.ToString().
        Dim sample As AutoSizeForm = Open(Of AutoSizeForm)("MenuItem4")
        Dim before As Single = Spread(sample).ActiveSheet.Columns(0).Width
        Pick(sample, "GetPreferredColumnWidth")
        Assert.True(Spread(sample).ActiveSheet.Columns(0).Width > before * 2)
        Assert.Equal(Spread(sample).ActiveSheet.Columns(0).Width.ToString(), List(sample).Last())
    End Sub

    <Fact>
    Public Sub BaseSheetAxisModelChangedWritesFired()
        ' Opened as a plain Form and checked by type name. Pick and Spread reach the menu and
        ' FpSpread1 by reflection, so no typed access is needed.
        Dim sample As Form = Open(Of Form)("MenuItem5")
        Assert.Equal("BaseSheetAxisModelForm", sample.GetType().Name)
        Pick(sample, "Changed")
        Assert.Equal("Fired", Spread(sample).ActiveSheet.Cells(2, 0).Text)
        Assert.Equal(120, Spread(sample).ActiveSheet.Columns(0).Width)
    End Sub

    <Fact>
    Public Sub BaseSheetDataModelChangedEventLogsTheNewColumnCount()
        ' After ChangedEvent the list holds exactly one line, and the sheet has 5 columns.
        Dim sample As BaseSheetDataModelForm = Open(Of BaseSheetDataModelForm)("MenuItem6")
        Pick(sample, "ChangedEvent")
        Assert.Equal({"Changed Event Fired"}, List(sample))
        Assert.Equal(5, Spread(sample).ActiveSheet.ColumnCount)
    End Sub

    <Fact>
    Public Sub BaseSheetSelectionModelAddSelectionSelectsTheBlock()
        ' After AddSelection, row 2 column 3 lies inside the selection and row 3 column 0 outside
        ' it.
        Dim sample As BaseSheetSelectionModelForm = Open(Of BaseSheetSelectionModelForm)("MenuItem7")
        Pick(sample, "AddSelection")
        Dim sheet As SheetView = Spread(sample).ActiveSheet
        Assert.True(sheet.IsSelected(2, 3))
        Assert.False(sheet.IsSelected(3, 0))
    End Sub

    <Fact>
    Public Sub BaseSheetSpanModelAddJoinsTheFirstFourCells()
        ' A1's rectangle is compared with B2's. A span over the first four cells makes A1 end at
        ' B2's right edge.
        Dim sample As BaseSheetSpanModelForm = Open(Of BaseSheetSpanModelForm)("MenuItem8")
        Dim grid As FpSpread = Spread(sample)
        Pick(sample, "Add")
        Dim joined As Rectangle = grid.GetCellRectangle(0, 0, 0, 0)
        Assert.Equal(grid.GetCellRectangle(0, 0, 1, 1).Right, joined.Right)
        Pick(sample, "IsEmpty")
        Assert.Equal("False", List(sample).Last())
    End Sub

    <Fact>
    Public Sub BaseSheetStyleModelSetDirectInfoPaintsTheCell()
        ' Only A1 turns red; B1 next to it must keep another colour.
        Dim sample As BaseSheetStyleModelForm = Open(Of BaseSheetStyleModelForm)("MenuItem9")
        Pick(sample, "SetDirectInfo")
        Assert.Equal(Color.Red.ToArgb(), CellColor(Spread(sample), 0, 0).ToArgb())
        Assert.NotEqual(Color.Red.ToArgb(), CellColor(Spread(sample), 0, 1).ToArgb())
    End Sub

    <Fact>
    Public Sub ButtonCellTypeTwoStateStaysDownAfterAClick()
        ' Each click on the two-state button flips its value, first to 1, then back to 0.
        Dim sample As ButtonCellTypeForm = Open(Of ButtonCellTypeForm)("MenuItem10")
        Pick(sample, "TwoState")
        ClickCell(Spread(sample), 0, 0)
        Assert.Equal(1, Spread(sample).ActiveSheet.Cells(0, 0).Value)
        ClickCell(Spread(sample), 0, 0)
        Assert.Equal(0, Spread(sample).ActiveSheet.Cells(0, 0).Value)
    End Sub

    <Fact>
    Public Sub CellFormulaSumsTheTwoCellsItNames()
        ' Both the formula text and its result are checked: A1 must hold "Sum(C3,D3)" and evaluate
        ' to 20.0.
        Dim sample As CellForm = Open(Of CellForm)("MenuItem11")
        Pick(sample, "Formula")
        Assert.Equal("Sum(C3,D3)", Spread(sample).ActiveSheet.Cells(0, 0).Formula)
        Assert.Equal(20.0, Spread(sample).ActiveSheet.Cells(0, 0).Value)
    End Sub

    <Fact>
    Public Sub CellRangeAnswersWhatItContainsAndCrosses()
        ' The three items run in this order, and the list must hold exactly their three answers.
        Dim sample As CellRangeForm = Open(Of CellRangeForm)("MenuItem12")
        Pick(sample, "Contains(Int32, Int32)")
        Pick(sample, "IntersectColumn")
        Pick(sample, "ColumnCount")
        Assert.Equal({"True", "True", "3"}, List(sample))
    End Sub

    <Fact>
    Public Sub CharacterSetNumericRefusesLetters()
        ' With no answer given, Answering closes each modal window it meets. Exactly one must
        ' appear. Then a typed "A" must be refused (Handled) and "5" let through.
        Dim sample As CharacterSetForm = Open(Of CharacterSetForm)("MenuItem13")
        Dim shown As List(Of String) = Answering(Sub() Pick(sample, "Numeric"))
        Assert.Single(shown)
        Dim grid As FpSpread = Spread(sample)
        ClickCell(grid, 0, 0)
        grid.EditMode = True
        Dim letter As New KeyPressEventArgs("A"c), digit As New KeyPressEventArgs("5"c)
        Raise(grid.EditingControl, "OnKeyPress", letter)
        Raise(grid.EditingControl, "OnKeyPress", digit)
        Assert.True(letter.Handled)
        Assert.False(digit.Handled)
    End Sub

    <Fact>
    Public Sub CheckBoxTextIndeterminateGoesThroughThreeStates()
        ' Three clicks on A1 cycle its value 1, 2, 0.
        Dim sample As CheckBoxForm = Open(Of CheckBoxForm)("MenuItem14")
        Pick(sample, "TextIndeterminate")
        Dim grid As FpSpread = Spread(sample)
        Dim seen As New List(Of String)
        For i As Integer = 1 To 3
            ClickCell(grid, 0, 0)
            seen.Add(Convert.ToString(grid.ActiveSheet.Cells(0, 0).Value))
        Next
        ' Space clicks it as well, from the state it is in.
        For i As Integer = 1 To 3
            Raise(grid, "OnKeyPress", New KeyPressEventArgs(" "c))
            seen.Add(Convert.ToString(grid.ActiveSheet.Cells(0, 0).Value))
        Next
        ' Space presses go on from 0, so the full record reads 1, 2, 0, 1, 2, 0.
        Assert.Equal({"1", "2", "0", "1", "2", "0"}, seen)
    End Sub

    <Fact>
    Public Sub ColumnLabelNamesTheColumnsHeading()
        Dim sample As ColumnForm = Open(Of ColumnForm)("MenuItem15")
        Pick(sample, "Label")
        Assert.Equal("Column 1", Spread(sample).ActiveSheet.ColumnHeader.Cells(0, 0).Text)
        Pick(sample, "DataField")
        Assert.Equal("OrderID", List(sample).Last())
    End Sub

    <Fact>
    Public Sub ColumnHeaderClipPutsTheTextInTheHeaderAndReadsItBack()
        ' The header's third cell reads "three". The list's single line is the clip text read
        ' back: tab between cells, CrLf between the two header rows.
        Dim sample As ColumnHeaderForm = Open(Of ColumnHeaderForm)("MenuItem16")
        Pick(sample, "Get/SetClip")
        Dim header As ColumnHeader = Spread(sample).ActiveSheet.ColumnHeader
        Assert.Equal("three", header.Cells(0, 2).Text)
        Assert.Equal("one" & vbTab & "two" & vbTab & "three" & vbTab & "four" & vbCrLf & "five" & vbTab & "six" & vbTab & "seven" & vbTab & "eight", List(sample).Single())
    End Sub

    <Fact>
    Public Sub ColumnHeaderColumnsColourTheHeaderNotTheCells()
        ' The pixel 5 above the first cell of column 1 lies in the column header and must be Teal;
        ' the cell itself must not be.
        Dim sample As ColumnHeaderForm = Open(Of ColumnHeaderForm)("MenuItem16")
        Pick(sample, "Columns")
        Dim grid As FpSpread = Spread(sample)
        Dim cell As Rectangle = grid.GetCellRectangle(0, 0, 0, 1)
        Assert.Equal(Color.Teal.ToArgb(), Pixel(grid, cell.X + 3, cell.Y - 5).ToArgb())
        Assert.NotEqual(Color.Teal.ToArgb(), CellColor(grid, 0, 1).ToArgb())
    End Sub

    <Fact>
    Public Sub ColumnsCountLeavesFiveColumns()
        Dim sample As ColumnsForm = Open(Of ColumnsForm)("MenuItem17")
        Pick(sample, "Count")
        Assert.Equal(5, Spread(sample).ActiveSheet.ColumnCount)
    End Sub

    <Fact>
    Public Sub ComboBoxClearEmptiesTheListOnlyOnYes()
        ' Answering "No" leaves the combo's 5 items in place; answering "Yes" empties them.
        Dim sample As ComboBoxForm = Open(Of ComboBoxForm)("MenuItem18")
        Answering(Sub() Pick(sample, "Clear()"), "No")
        Assert.Equal(5, CType(Spread(sample).ActiveSheet.Cells(0, 0).CellType, ComboBoxCellType).Items.Length)
        Answering(Sub() Pick(sample, "Clear()"), "Yes")
        Assert.Empty(CType(Spread(sample).ActiveSheet.Cells(0, 0).CellType, ComboBoxCellType).Items)
    End Sub
End Class
