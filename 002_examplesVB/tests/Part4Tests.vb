Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.CellType
Imports FarPoint.Win.Spread.Model
Imports examplesVB

''' <summary>The samples of the E–I menu from IDisjointSelections to ISubEditor.</summary>
Public Class Part4Tests
    Inherits Driver

    <Fact>
    Public Sub DisjointSelectionsReadBothBlocks()
        Dim sample As DisjointSelectionsForm = Open(Of DisjointSelectionsForm)("MenuItem49")
        Pick(sample, "GetSelections")
        ' The label carries two numbers, 0 read from the first block and 3 read from the second.
        Assert.Equal("第一个选择的第一行是 0 ， 第二个选择的第一列是 3", Member(Of Label)(sample, "Label1").Text)
    End Sub

    <Fact>
    Public Sub EditorPutsACheckBoxInA1WhileItIsEdited()
        Dim sample As EditorForm = Open(Of EditorForm)("MenuItem50")
        ' The pick shows one message box, which the wrapper answers before the cell is clicked.
        Answering(Sub() Pick(sample, "IEditor"))
        Dim grid As FpSpread = Spread(sample)
        ClickCell(grid, 0, 0)
        grid.EditMode = True
        ' Entering edit mode on A1 shows the sample's editor, which is a CheckBox.
        Assert.IsType(Of CheckBox)(grid.EditingControl)
        ' The box starts with the state A1 held, unticked for an empty cell; the state it ends the
        ' edit with is the cell's value.
        grid.EditMode = False
        Assert.Equal(CheckState.Unchecked, grid.ActiveSheet.GetValue(0, 0))
    End Sub

    <Fact>
    Public Sub ExpressionOneAndTwoAddUpInA1()
        Dim sample As ExpressionForm = Open(Of ExpressionForm)("MenuItem51")
        Pick(sample, "Get/SetExpression")
        ' The pick sets an expression on A1 and reports its type; the binary operator expression
        ' on one and two gives 3.
        Assert.Equal("表达式类型为 FarPoint.CalcEngine.BinaryOperatorExpression", Member(Of Label)(sample, "Label1").Text)
        Assert.Equal("3", Spread(sample).ActiveSheet.Cells(0, 0).Text)
    End Sub

    <Fact>
    Public Sub IterationWorksTheCircleRoundMaximumIterationsTimes()
        Dim sample As IterationForm = Open(Of IterationForm)("MenuItem52")
        Pick(sample, "Iteration")
        Assert.Equal("Iteration = True: A1 = 1, B1 = 1", Member(Of Label)(sample, "Label1").Text)
        Pick(sample, "MaximumIterations")
        ' The values follow the iteration settings: both cells are 1 after Iteration and 5 after
        ' MaximumIterations is set to 5.
        Assert.Equal("MaximumIterations = 5: A1 = 5, B1 = 5", Member(Of Label)(sample, "Label1").Text)
    End Sub

    <Fact>
    Public Sub NamedStyleSupportPaintsA1WithTheYellowStyle()
        Dim sample As INamedStyleForm = Open(Of INamedStyleForm)("MenuItem53")
        Pick(sample, "SetDirectName/GetDirectName")
        ' The last line of the list names the style on A1, Yellow, and A1 is painted in that
        ' colour.
        Assert.Equal("A1 = Yellow", List(sample).Last())
        Assert.Equal(Color.Yellow.ToArgb(), CellColor(Spread(sample), 0, 0).ToArgb())
    End Sub

    <Fact>
    Public Sub NonEmptyCellsCountTheRowsAndColumnsInUse()
        Dim sample As INonEmptyForm = Open(Of INonEmptyForm)("MenuItem54")
        Pick(sample, "NonEmptyRowCount")
        Pick(sample, "NonEmptyColumnCount")
        ' Seven rows and three columns hold data, with one line per pick in the order picked.
        Assert.Equal({"NonEmptyRowCount = 7", "NonEmptyColumnCount = 3"}, List(sample))
    End Sub

    <Fact>
    Public Sub InputMapPutMakesEnterMoveDownWhileEditing()
        Dim sample As InputMapForm = Open(Of InputMapForm)("MenuItem55")
        Pick(sample, "Put")
        Pick(sample, "Get")
        Assert.Equal("Enter = MoveToNextRow", Member(Of Label)(sample, "Label1").Text)
        ' Typing down the column past the last row shown brings each new active cell into view.
        Dim grid As FpSpread = Spread(sample)
        ' Each pass turns edit mode on before Enter, because Put mapped Enter to MoveToNextRow for
        ' editing; 30 passes from row 0 end on row 30.
        For row As Integer = 0 To 29
            grid.EditMode = True
            PressKey(grid, Keys.Enter)
        Next
        Assert.Equal(30, grid.ActiveSheet.ActiveRowIndex)
        Assert.True(grid.GetViewportRectangle(0, 0).Contains(grid.GetCellRectangle(0, 0, 30, 0)))
    End Sub

    <Fact>
    Public Sub RangeSupportCopyRepeatsTheBlockBelowOnlyOnYes()
        Dim sample As RangeSupportForm = Open(Of RangeSupportForm)("MenuItem56")
        Dim sheet As SheetView = Spread(sample).ActiveSheet
        Answering(Sub() Pick(sample, "Copy"), "No")
        ' Answering No copies nothing, so (4, 0) stays Nothing.
        Assert.Null(sheet.GetValue(4, 0))
        Answering(Sub() Pick(sample, "Copy"), "Yes")
        ' Yes copies the block four rows down, so (0, 0) reappears at (4, 0) and (1, 1) at (5, 1),
        ' while (4, 2) lies outside the copy and stays empty.
        Assert.Equal({sheet.GetValue(0, 0), sheet.GetValue(1, 1)}, {sheet.GetValue(4, 0), sheet.GetValue(5, 1)})
        Assert.Null(sheet.GetValue(4, 2))
    End Sub

    <Fact>
    Public Sub RangeSupportRemoveLeavesTheColumnsAndRowsBeforeIndexThree()
        Dim sample As RangeSupportForm = Open(Of RangeSupportForm)("MenuItem56")
        Dim sheet As SheetView = Spread(sample).ActiveSheet
        Answering(Sub() Pick(sample, "RemoveColumns/Rows"), "Yes")
        ' After the removal, four columns and four rows remain.
        Assert.Equal({4, 4}, {sheet.ColumnCount, sheet.RowCount})
    End Sub

    <Fact>
    Public Sub RendererPaintsA1Red()
        Dim sample As IRendererForm = Open(Of IRendererForm)("MenuItem57")
        Pick(sample, "IRenderer")
        Dim cell As Rectangle = Spread(sample).GetCellRectangle(0, 0, 0, 0)
        ' Right - 3 and Bottom - 3 sample a pixel inside A1 near its corner, away from the grid
        ' lines, which the renderer must paint red.
        Assert.Equal(Color.Red.ToArgb(), Pixel(Spread(sample), cell.Right - 3, cell.Bottom - 3).ToArgb())
    End Sub

    <Fact>
    Public Sub SheetAxisModelSizeWidensTheSecondColumn()
        Dim sample As Form = Open(Of Form)("MenuItem58")
        Pick(sample, "Get/SetSize")
        ' The width of the second column, read from the rectangle of its first cell, is 120
        ' pixels.
        Assert.Equal(120, Spread(sample).GetCellRectangle(0, 0, 0, 1).Width)
    End Sub

    <Fact>
    Public Sub SheetDataModelChangedNoticesTheNewSize()
        Dim sample As ISheetDataModelForm = Open(Of ISheetDataModelForm)("MenuItem59")
        Pick(sample, "Changed")
        Assert.Equal("模式已经更改！!!", Member(Of Label)(sample, "Label1").Text)
        ' The Changed notice fires once the model changes, and four columns then exist.
        Assert.Equal(4, Spread(sample).ActiveSheet.ColumnCount)
    End Sub

    <Fact>
    Public Sub SheetSelectionModelCountsItsSelections()
        Dim sample As ISheetSelectionModelForm = Open(Of ISheetSelectionModelForm)("MenuItem60")
        Pick(sample, "Count")
        Assert.Equal("The number of selections in the model is 2", Member(Of Label)(sample, "Label1").Text)
    End Sub

    <Fact>
    Public Sub SheetSpanModelIsEmptyReadsTheSpanItAdds()
        Dim sample As ISheetSpanModelForm = Open(Of ISheetSpanModelForm)("MenuItem61")
        Pick(sample, "IsEmpty")
        Assert.Equal("Is the model empty of spans = False", Member(Of Label)(sample, "Label1").Text)
    End Sub

    <Fact>
    Public Sub SheetStyleModelDirectInfoPaintsA1Yellow()
        Dim sample As ISheetStyleModelForm = Open(Of ISheetStyleModelForm)("MenuItem62")
        Pick(sample, "Get/SetDirectInfo")
        Assert.Equal("The backcolor of the first cell is Color [Yellow]", Member(Of Label)(sample, "Label1").Text)
        Assert.Equal(Color.Yellow.ToArgb(), CellColor(Spread(sample), 0, 0).ToArgb())
    End Sub

    <Fact>
    Public Sub SubEditorWritesWhatIsTypedInItToA1()
        Dim sample As ISubEditorForm = Nothing
        ' Opening this form shows one message box, so Open runs inside Answering and exactly one
        ' item is expected; sample is assigned inside the lambda.
        Assert.Single(Answering(Sub() sample = Open(Of ISubEditorForm)("MenuItem63")))
        Dim grid As FpSpread = Spread(sample)
        ClickCell(grid, 0, 0)
        grid.EditMode = True
        ' Double-clicking the editing control opens the mySubEd pop-up, and DoEvents lets it
        ' appear before it is looked up among the open forms.
        Raise(grid.EditingControl, "OnMouseDoubleClick", New MouseEventArgs(MouseButtons.Left, 2, 5, 5, 0))
        Application.DoEvents()
        Dim popup As Form = Application.OpenForms.OfType(Of ISubEditorForm.mySubEd)().Single()
        ' The pop-up's single TextBox takes the text, and its OK button sends that text back to
        ' the cell being edited.
        popup.Controls.OfType(Of TextBox)().Single().Text = "from the pop-up"
        popup.Controls.OfType(Of Button)().First(Function(b) b.Text = "OK").PerformClick()
        ' DoEvents runs again so the pop-up closes and its value reaches A1 before the check.
        Application.DoEvents()
        Assert.Equal("from the pop-up", grid.ActiveSheet.Cells(0, 0).Text)
    End Sub
End Class
