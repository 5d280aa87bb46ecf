Imports System.IO
Imports System.Reflection
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.CellType
Imports FarPoint.Win.Spread.Model
Imports examplesVB

''' <summary>The samples of the J–R menu from LeadingZero to Rows.</summary>
Public Class Part5Tests
    Inherits Driver

    <Fact>
    Public Sub LeadingZeroNoDropsTheZeroBeforeTheFraction()
        Dim sample As LeadingZeroForm = Open(Of LeadingZeroForm)("MenuItem66")
        ' No drops the leading zero of 0.46 to show ".46", and Yes puts it back.
        Pick(sample, "No")
        Assert.Equal(".46", Spread(sample).ActiveSheet.Cells(0, 0).Text)
        Pick(sample, "Yes")
        Assert.Equal("0.46", Spread(sample).ActiveSheet.Cells(0, 0).Text)
    End Sub

    <Fact>
    Public Sub MaskShowsItsPromptInTheEditor()
        Dim sample As MaskCellForm = Open(Of MaskCellForm)("MenuItem67")
        Pick(sample, "Mask")
        ' The pick leaves an editor open, so EditingControl is the MaskedTextBox carrying the
        ' sample's mask and # as its prompt.
        Dim editor As MaskedTextBox = CType(Spread(sample).EditingControl, MaskedTextBox)
        Assert.Equal("(999) 999-9999", editor.Mask)
        Assert.Equal("#"c, editor.PromptChar)
    End Sub

    <Fact>
    Public Sub MultiOptionListPicksTheOptionClicked()
        Dim sample As MultiOptForm = Open(Of MultiOptForm)("MenuItem68")
        Pick(sample, "List")
        Dim grid As FpSpread = Spread(sample)
        Dim options As MultiOptionCellType = CType(grid.ActiveSheet.GetCellType(0, 0), MultiOptionCellType)
        Assert.NotEmpty(options.Items)
        ' The cell type has options, and clicking A1 picks one, so the cell's value is no longer
        ' Nothing.
        ClickCell(grid, 0, 0)
        Assert.NotNull(grid.ActiveSheet.Cells(0, 0).Value)
    End Sub

    <Fact>
    Public Sub NamedStyleSerializeThenDeserializeReadsTheStyleBack()
        ' Deleting the file first means Deserialize can only read what Serialize writes in this
        ' test.
        File.Delete("../bin/mystyle.xml")
        Dim sample As NamedStyleForm = Open(Of NamedStyleForm)("MenuItem69")
        Pick(sample, "Serialize")
        Pick(sample, "Deserialize")
        Assert.Equal("True", List(sample).Last())
        ' op_Inequality compares two styles and logs True as its last line.
        Pick(sample, "op_Inequality")
        Assert.Equal("True", List(sample).Last())
    End Sub

    <Fact>
    Public Sub NamedStyleCollectionChangedLogsAndItsCollectionRoundTrips()
        ' Deleting mycoll.xml first makes the round trip read only this test's output.
        File.Delete("../bin/mycoll.xml")
        Dim sample As NSCForm = Open(Of NSCForm)("MenuItem70")
        Pick(sample, "Changed")
        Assert.Equal("Changed Event Fired", List(sample).Last())
        Pick(sample, "Serialize")
        Pick(sample, "Deserialize")
        Assert.Equal("True", List(sample).Last())
        ' CopyTo copies the collection into an array, and Label1 names its first style,
        ' StyleHeaders.
        Pick(sample, "CopyTo(Array,Int32)")
        Assert.Equal("集合中第一个样式名称为 StyleHeaders", Member(Of Label)(sample, "Label1").Text)
        ' Add(String,String) adds a style that the column header takes, LightBlue.
        Pick(sample, "Add(String,String)")
        Assert.Equal(Color.LightBlue.ToArgb(), Spread(sample).ActiveSheet.ColumnHeader.DefaultStyle.BackColor.ToArgb())
    End Sub

    <Fact>
    Public Sub NegativeFormatSignAfterPutsTheMinusLast()
        Dim sample As NegFormatForm = Open(Of NegFormatForm)("MenuItem71")
        Pick(sample, "NegativeSignAfter")
        Assert.Equal("50.00-", Spread(sample).ActiveSheet.Cells(0, 0).Text)
    End Sub

    <Fact>
    Public Sub NumberDecimalPlacesShowsThreeDigitsAfterItsSeparatorWhichTypingUses()
        Dim sample As NumberForm = Open(Of NumberForm)("MenuItem72")
        Pick(sample, "DecimalPlaces")
        Dim grid As FpSpread = Spread(sample)
        ' Three decimal places round 443.9098 to 443.910, shown with a comma as the decimal
        ' separator, while the editor shows the stored value unrounded.
        Assert.Equal("443,910", grid.ActiveSheet.Cells(0, 0).Text)
        ClickCell(grid, 0, 0)
        grid.EditMode = True
        Assert.Equal("443,9098", grid.EditingControl.Text)
        ' The same separator is used to read typed text, so "2500,5" is stored as 2500.5 once
        ' Enter ends the edit.
        grid.EditingControl.Text = "2500,5"
        PressKey(grid, Keys.Enter)
        Assert.Equal(2500.5, CDbl(grid.ActiveSheet.Cells(0, 0).Value))
    End Sub

    <Fact>
    Public Sub OperationModeReadOnlyRefusesEditing()
        Dim sample As OMForm = Open(Of OMForm)("MenuItem73")
        Pick(sample, "ReadOnly")
        Dim grid As FpSpread = Spread(sample)
        ClickCell(grid, 1, 1)
        grid.EditMode = True
        ' In read-only mode, asking for edit mode opens no editor, so EditingControl stays
        ' Nothing.
        Assert.Null(grid.EditingControl)
        Assert.Equal(OperationMode.ReadOnly, grid.ActiveSheet.OperationMode)
    End Sub

    <Fact>
    Public Sub OwnerPrintPreviewDrawsBothGrids()
        Dim sample As OPForm = Open(Of OPForm)("MenuItem74")
        ' Both grids are filled before printing: the patients in the first and the doctors in
        ' FpSpread2.
        Assert.Equal("Abbott", Spread(sample).ActiveSheet.Cells(0, 0).Text)
        Assert.Equal("Irving", Member(Of FpSpread)(sample, "FpSpread2").ActiveSheet.Cells(0, 1).Text)
        Dim preview As PrintPreviewDialog = Member(Of PrintPreviewDialog)(sample, "PrintPreviewDialog1")
        ' The pick opens the preview dialog, which the wrapper answers; the test then prints the
        ' dialog's document itself.
        Answering(Sub() Pick(sample, "PrintPreview..."))
        Dim document As OwnerPrintDocument = CType(preview.Document, OwnerPrintDocument)
        ' A PreviewPrintController renders the pages to images in memory instead of sending them
        ' to a printer, and the document is expected to produce a single page.
        Dim pages As New Printing.PreviewPrintController()
        document.PrintController = pages
        document.Print()
        Dim page As Image = pages.GetPreviewPageInfo().Single().Image
        Using picture As New Bitmap(page.Width, page.Height)
            Using g As Graphics = Graphics.FromImage(picture)
                ' Clearing to white first gives every pixel the page leaves undrawn a plain white
                ' value, so Inked counts only real ink.
                g.Clear(Color.White)
                g.DrawImage(page, 0, 0, page.Width, page.Height)
            End Using
            ' The patients' grid stands in the page's top band, the doctors' below it.
            Dim Inked As Func(Of Integer, Integer, Boolean) = Function(top As Integer, bottom As Integer) Enumerable.Range(top, bottom - top).Any(Function(y) Enumerable.Range(0, picture.Width \ 2).Any(Function(x) picture.GetPixel(x, y).ToArgb() <> Color.White.ToArgb()))
            ' The band positions are given for a page 1100 pixels tall and scaled to the real
            ' height; at 1100 the scale is 1 and the bands are rows 40 to 199 and 260 to 379.
            Dim scale As Single = page.Height / 1100.0F
            Assert.True(Inked(CInt(40 * scale), CInt(200 * scale)))
            Assert.True(Inked(CInt(260 * scale), CInt(380 * scale)))
        End Using
    End Sub

    <Fact>
    Public Sub PercentSignShowsTheSignGiven()
        Dim sample As Form = Open(Of Form)("MenuItem75")
        Pick(sample, "PercentSign")
        ' Only the trailing "%" is checked, so the number before it may use any culture's format.
        Assert.EndsWith("%", Spread(sample).ActiveSheet.Cells(0, 0).Text)
    End Sub

    <Fact>
    Public Sub PercentFormatPutsTheSignBefore()
        Dim sample As PercentFormatForm = Open(Of PercentFormatForm)("MenuItem76")
        Pick(sample, "PercentSignBefore")
        ' The sign comes before the value, which is shown with two decimals as "%34.00".
        Assert.Equal("%34.00", Spread(sample).ActiveSheet.Cells(0, 0).Text)
    End Sub

    <Fact>
    Public Sub ProcessTabTrueWrapsTabToTheNextRow()
        Dim sample As ProcessTabForm = Open(Of ProcessTabForm)("MenuItem77")
        Pick(sample, "True")
        Dim grid As FpSpread = Spread(sample)
        ClickCell(grid, 0, 2)
        ' ProcessCmdKey is not public, so it is called through reflection with an empty Message
        ' and Tab; from (0, 2) the active cell wraps to row 1, column 0.
        GetType(FpSpread).GetMethod("ProcessCmdKey", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(grid, New Object() {New Message(), Keys.Tab})
        Assert.Equal({1, 0}, {grid.ActiveSheet.ActiveRowIndex, grid.ActiveSheet.ActiveColumnIndex})
    End Sub

    <Fact>
    Public Sub ProgressCellFillsWithItsColour()
        Dim sample As ProgressCellForm = Open(Of ProgressCellForm)("MenuItem78")
        Pick(sample, "FillColor")
        Assert.Equal("FillColor = Blue", Member(Of Label)(sample, "Label1").Text)
        Assert.IsType(Of ProgressCellType)(Spread(sample).ActiveSheet.GetCellType(0, 0))
    End Sub

    <Fact>
    Public Sub ResetNamedStylePropertyClearsTheBackColorOfTheStyle()
        Dim sample As RNSPForm = Open(Of RNSPForm)("MenuItem79")
        ' Before the reset, A1 shows the style's light green.
        Assert.Equal(Color.LightGreen.ToArgb(), CellColor(Spread(sample), 0, 0).ToArgb())
        Pick(sample, "ResetProperty")
        ' ResetProperty opens the Reset dialog, which the test finds among the open forms.
        Dim dialog As Reset = Application.OpenForms.OfType(Of Reset)().Single()
        Dim properties As ListBox = Member(Of ListBox)(dialog, "ListBox1")
        properties.SelectedItem = "BackColor"
        ' Clicking Button1 with BackColor selected resets that property of the style, and DoEvents
        ' lets the dialog's work finish before the checks.
        Member(Of Button)(dialog, "Button1").PerformClick()
        Application.DoEvents()
        ' The list then shows the style's back colour as Color [Empty], and A1 is no longer
        ' painted light green.
        Assert.Equal("Color [Empty]", List(sample).Single())
        Assert.NotEqual(Color.LightGreen.ToArgb(), CellColor(Spread(sample), 0, 0).ToArgb())
    End Sub

    <Fact>
    Public Sub RowLabelNamesTheRowHeaders()
        Dim sample As Form = Open(Of Form)("MenuItem80")
        Pick(sample, "Label")
        Assert.Equal("Row 1", Spread(sample).ActiveSheet.RowHeader.Cells(0, 0).Text)
    End Sub

    <Fact>
    Public Sub RowHeaderAutoTextIndexPutsTheLettersInTheThirdColumn()
        Dim sample As RowHeaderForm = Open(Of RowHeaderForm)("MenuItem81")
        Pick(sample, "AutoText/AutoTextIndex")
        Dim header As RowHeader = Spread(sample).ActiveSheet.RowHeader
        ' AutoTextIndex puts the letters into header column 2, so row 1 shows B there while column
        ' 3 stays blank.
        Assert.Equal("B", header.Cells(1, 2).Text)
        Assert.Equal("", header.Cells(1, 3).Text)
    End Sub

    <Fact>
    Public Sub RowsDefaultColoursEveryRowWithoutAColourOfItsOwn()
        Dim sample As RowsForm = Open(Of RowsForm)("MenuItem82")
        ' Item(Int32) gives row 3 its own yellow first; Default then colours the rows that have no
        ' colour of their own, such as row 0, light blue.
        Pick(sample, "Item(Int32)")
        Pick(sample, "Default")
        Dim grid As FpSpread = Spread(sample)
        Assert.Equal(Color.LightBlue.ToArgb(), CellColor(grid, 0, 1).ToArgb())
        Assert.Equal(Color.Yellow.ToArgb(), CellColor(grid, 3, 1).ToArgb())
    End Sub

    <Fact>
    Public Sub RowsAddInsertsFiveRows()
        Dim sample As RowsForm = Open(Of RowsForm)("MenuItem82")
        Pick(sample, "Add")
        Pick(sample, "Remove")
        ' Add inserts five rows and Remove takes them away again, so the logged row count goes
        ' from 505 back to 500.
        Assert.Equal({"505", "500"}, List(sample))
    End Sub
End Class
