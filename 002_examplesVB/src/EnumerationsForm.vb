' A Windows Forms demo that drives a FarPoint Spread sheet from menu items and logs model change
' events to ListBox1. Menu handlers either install one of the form's shared model fields on the
' active sheet or rebind a field to a model the sheet already has, and then change it. Because
' those fields are declared WithEvents, the Handles clauses follow whatever object the field
' holds, so the assignment must come before the change for the event to be logged. Events from
' models created as locals in a handler are never logged. MenuItem32 resets the spread and empties
' the log.
Imports System.IO
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.Model

Partial Public Class EnumerationsForm
    Inherits System.Windows.Forms.Form

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    ''' <summary>
    ''' Holds no model until a MenuItem18–22 handler assigns an axis to it, so isam_Changed cannot
    ''' fire before one of those clicks.
    ''' </summary>
    Friend WithEvents isam As FarPoint.Win.Spread.Model.ISheetAxisModel
    ''' <summary>
    ''' Starts as a 5 by 5 data model; the row and column clicks below change this same instance, so
    ''' its shape depends on which items were clicked earlier.
    ''' </summary>
    Friend WithEvents defModel As New FarPoint.Win.Spread.Model.DefaultSheetDataModel(5, 5)
    ''' <summary>
    ''' Shared by MenuItem35 and MenuItem36, which add and remove the same block on it, unlike the
    ''' selection clicks that build a new local model each time.
    ''' </summary>
    Friend WithEvents defselModel As New FarPoint.Win.Spread.Model.DefaultSheetSelectionModel
    Friend WithEvents spanModel As New FarPoint.Win.Spread.Model.DefaultSheetSpanModel
    Friend WithEvents styleModel As New FarPoint.Win.Spread.Model.DefaultSheetStyleModel


    ''' <summary>
    ''' Each of the five listed axis event types appends its enum name to the log; any other type
    ''' falls through the Select and is not logged.
    ''' </summary>
    Private Sub isam_Changed(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.Model.SheetAxisModelEventArgs) Handles isam.Changed
        Select Case e.Type
            Case SheetAxisModelEventType.AppearanceItemsUpdated
                ListBox1.Items.Add(e.Type.ToString)
            Case SheetAxisModelEventType.ItemsAdded
                ListBox1.Items.Add(e.Type.ToString)
            Case SheetAxisModelEventType.ItemsRemoved
                ListBox1.Items.Add(e.Type.ToString)
            Case SheetAxisModelEventType.LayoutItemsUpdated
                ListBox1.Items.Add(e.Type.ToString)
            Case SheetAxisModelEventType.ModelUpdated
                ListBox1.Items.Add(e.Type.ToString)
        End Select
    End Sub

    ''' <summary>
    ''' Logs the enum name of six data model event types and ignores the rest, so a click that
    ''' changes defModel leaves one entry per matching event raised.
    ''' </summary>
    Private Sub defModel_Changed(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.Model.SheetDataModelEventArgs) Handles defModel.Changed
        Select Case e.Type
            Case SheetDataModelEventType.CellsUpdated
                ListBox1.Items.Add(e.Type.ToString)
            Case SheetDataModelEventType.ColumnsAdded
                ListBox1.Items.Add(e.Type.ToString)
            Case SheetDataModelEventType.ColumnsRemoved
                ListBox1.Items.Add(e.Type.ToString)
            Case SheetDataModelEventType.ModelUpdated
                ListBox1.Items.Add(e.Type.ToString)
            Case SheetDataModelEventType.RowsAdded
                ListBox1.Items.Add(e.Type.ToString)
            Case SheetDataModelEventType.RowsRemoved
                ListBox1.Items.Add(e.Type.ToString)
        End Select

    End Sub

    ''' <summary>
    ''' The body is empty, so defselModel changes from MenuItem35 and MenuItem36 never add anything
    ''' to the log.
    ''' </summary>
    Private Sub defselModel_Changed(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.Model.SheetSelectionModelEventArgs) Handles defselModel.Changed
    End Sub

    ''' <summary>
    ''' Logs the four span event types by name; only spans changed through spanModel arrive here.
    ''' </summary>
    Private Sub spanModel_Changed(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.Model.SheetSpanModelEventArgs) Handles spanModel.Changed
        Select Case e.Type
            Case SheetSpanModelEventType.ModelChanged
                ListBox1.Items.Add(e.Type.ToString)
            Case SheetSpanModelEventType.SpanAdded
                ListBox1.Items.Add(e.Type.ToString)
            Case SheetSpanModelEventType.SpanRemoved
                ListBox1.Items.Add(e.Type.ToString)
            Case SheetSpanModelEventType.SpanUpdated
                ListBox1.Items.Add(e.Type.ToString)
        End Select
    End Sub
    ''' <summary>
    ''' Fires only while styleModel holds the sheet's current style model, which the MenuItem43–48
    ''' handlers ensure by rebinding it before each change.
    ''' </summary>
    Private Sub styleModel_Changed(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.Model.SheetStyleModelEventArgs) Handles styleModel.Changed
        Select Case e.Type
            Case SheetStyleModelEventType.CellsUpdated
                ListBox1.Items.Add(e.Type.ToString)
            Case SheetStyleModelEventType.ColumnsAdded
                ListBox1.Items.Add(e.Type.ToString)
            Case SheetStyleModelEventType.ColumnsRemoved
                ListBox1.Items.Add(e.Type.ToString)
            Case SheetStyleModelEventType.ModelUpdated
                ListBox1.Items.Add(e.Type.ToString)
            Case SheetStyleModelEventType.RowsAdded
                ListBox1.Items.Add(e.Type.ToString)
            Case SheetStyleModelEventType.RowsRemoved
                ListBox1.Items.Add(e.Type.ToString)
        End Select
    End Sub

    ''' <summary>
    ''' Exports the active sheet as delimited text with no headers, passing tab, line feed and tab
    ''' as the three delimiter arguments. If the dialog is cancelled, no file is opened and nothing
    ''' is written.
    ''' </summary>
    Private Sub MenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem2.Click
        Dim saveFileDialog1 As New SaveFileDialog()
        Dim myStream As Stream
        saveFileDialog1.Filter = "text files (*.txt)|*.txt"
        saveFileDialog1.FilterIndex = 2
        saveFileDialog1.RestoreDirectory = True
        If saveFileDialog1.ShowDialog() = DialogResult.OK Then
            myStream = saveFileDialog1.OpenFile()
            ' ForceCellDelimiter asks for a delimiter after every cell, so empty cells still keep
            ' their column position in the output.
            FpSpread1.ActiveSheet.SaveTextFile(myStream, TextFileFlags.ForceCellDelimiter, Model.IncludeHeaders.None, vbTab, vbLf, vbTab)
            myStream.Close()
        End If

    End Sub

    ''' <summary>
    ''' Same export as MenuItem2 except that IncludeHeaders.ColumnHeadersCustomOnly is passed, so
    ''' the header option is the only difference between the files.
    ''' </summary>
    Private Sub MenuItem3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem3.Click
        Dim saveFileDialog1 As New SaveFileDialog()
        Dim myStream As Stream
        saveFileDialog1.Filter = "text files (*.txt)|*.txt"
        saveFileDialog1.FilterIndex = 2
        saveFileDialog1.RestoreDirectory = True
        If saveFileDialog1.ShowDialog() = DialogResult.OK Then
            myStream = saveFileDialog1.OpenFile()
            FpSpread1.ActiveSheet.SaveTextFile(myStream, TextFileFlags.ForceCellDelimiter, Model.IncludeHeaders.ColumnHeadersCustomOnly, vbTab, vbLf, vbTab)
            myStream.Close()
        End If

    End Sub

    ''' <summary>
    ''' Same export with IncludeHeaders.RowHeadersCustomOnly; the dialog, flags and delimiters match
    ''' the other export items.
    ''' </summary>
    Private Sub MenuItem4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem4.Click
        Dim saveFileDialog1 As New SaveFileDialog()
        Dim myStream As Stream
        saveFileDialog1.Filter = "text files (*.txt)|*.txt"
        saveFileDialog1.FilterIndex = 2
        saveFileDialog1.RestoreDirectory = True
        If saveFileDialog1.ShowDialog() = DialogResult.OK Then
            myStream = saveFileDialog1.OpenFile()
            FpSpread1.ActiveSheet.SaveTextFile(myStream, TextFileFlags.ForceCellDelimiter, Model.IncludeHeaders.RowHeadersCustomOnly, vbTab, vbLf, vbTab)
            myStream.Close()
        End If

    End Sub

    ''' <summary>
    ''' Same export with IncludeHeaders.BothCustomOnly, which combines the row and column variants
    ''' of the two items above.
    ''' </summary>
    Private Sub MenuItem5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem5.Click
        Dim saveFileDialog1 As New SaveFileDialog()
        Dim myStream As Stream
        saveFileDialog1.Filter = "text files (*.txt)|*.txt"
        saveFileDialog1.FilterIndex = 2
        saveFileDialog1.RestoreDirectory = True
        If saveFileDialog1.ShowDialog() = DialogResult.OK Then
            myStream = saveFileDialog1.OpenFile()
            FpSpread1.ActiveSheet.SaveTextFile(myStream, TextFileFlags.ForceCellDelimiter, Model.IncludeHeaders.BothCustomOnly, vbTab, vbLf, vbTab)
            myStream.Close()
        End If

    End Sub

    ''' <summary>
    ''' The reference style is set before the formula so that "A1 * A2" is read in A1 notation. Row
    ''' index 3, column 0 is cell A4, which gets 10 * 30 = 300, and A3 stays empty.
    ''' </summary>
    Private Sub MenuItem7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem7.Click
        FpSpread1.ActiveSheet.ReferenceStyle = Model.ReferenceStyle.A1
        FpSpread1.ActiveSheet.Cells(0, 0).Value = 10
        FpSpread1.ActiveSheet.Cells(1, 0).Value = 30
        FpSpread1.ActiveSheet.SetFormula(3, 0, "A1 * A2")
    End Sub

    ''' <summary>
    ''' Same values and target cell as MenuItem7, but in R1C1 notation. R1C1 and R2C1 are 1-based
    ''' absolute references to indexes (0,0) and (1,0), so the result is again 300.
    ''' </summary>
    Private Sub MenuItem8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem8.Click
        FpSpread1.ActiveSheet.ReferenceStyle = Model.ReferenceStyle.R1C1
        FpSpread1.ActiveSheet.Cells(0, 0).Value = 10
        FpSpread1.ActiveSheet.Cells(1, 0).Value = 30
        FpSpread1.ActiveSheet.SetFormula(3, 0, "R1C1 * R2C1")
    End Sub

    ''' <summary>
    ''' Each selection click builds a new local model and installs it, so its events are not logged
    ''' and any existing selection is dropped along with the old model.
    ''' </summary>
    Private Sub MenuItem10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem10.Click
        Dim defSelModel As New Model.DefaultSheetSelectionModel()
        FpSpread1.ActiveSheet.Models.Selection = defSelModel
        defSelModel.SelectionPolicy = Model.SelectionPolicy.Single
    End Sub

    Private Sub MenuItem11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem11.Click
        Dim defSelModel As New Model.DefaultSheetSelectionModel()
        FpSpread1.ActiveSheet.Models.Selection = defSelModel
        defSelModel.SelectionPolicy = Model.SelectionPolicy.Range
    End Sub

    Private Sub MenuItem12_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem12.Click
        Dim defSelModel As New Model.DefaultSheetSelectionModel()
        FpSpread1.ActiveSheet.Models.Selection = defSelModel
        defSelModel.SelectionPolicy = Model.SelectionPolicy.MultiRange
    End Sub

    ''' <summary>
    ''' Because a fresh model replaces the installed one, a policy picked from MenuItem10–12 does
    ''' not carry over to this model; only the unit is set here.
    ''' </summary>
    Private Sub MenuItem14_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem14.Click
        Dim defSelModel As New Model.DefaultSheetSelectionModel()
        FpSpread1.ActiveSheet.Models.Selection = defSelModel
        defSelModel.SelectionUnit = Model.SelectionUnit.Cell
    End Sub

    Private Sub MenuItem15_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem15.Click
        Dim defSelModel As New Model.DefaultSheetSelectionModel()
        FpSpread1.ActiveSheet.Models.Selection = defSelModel
        defSelModel.SelectionUnit = Model.SelectionUnit.Row
    End Sub

    Private Sub MenuItem16_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem16.Click
        Dim defSelModel As New Model.DefaultSheetSelectionModel()
        FpSpread1.ActiveSheet.Models.Selection = defSelModel
        defSelModel.SelectionUnit = Model.SelectionUnit.Column
    End Sub

    ''' <summary>
    ''' Binding isam to the column axis first lets the width change on column 0 (to 240) reach
    ''' isam_Changed.
    ''' </summary>
    Private Sub MenuItem18_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem18.Click
        isam = FpSpread1.ActiveSheet.Models.ColumnAxis
        isam.SetSize(0, 240)

    End Sub

    Private Sub MenuItem19_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem19.Click
        isam = FpSpread1.ActiveSheet.Models.ColumnAxis
        isam.SetSortIndicator(0, Model.SortIndicator.Ascending)

    End Sub

    ''' <summary>
    ''' isam is bound to the column axis, but the change is made through the sheet's header row
    ''' count. A log entry appears only if that change raises an event on the column axis model.
    ''' </summary>
    Private Sub MenuItem20_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem20.Click
        isam = FpSpread1.ActiveSheet.Models.ColumnAxis
        FpSpread1.ActiveSheet.ColumnHeaderRowCount = 3

    End Sub

    ''' <summary>
    ''' Unlike MenuItem20, this watches the column header row axis, whose item count is the header
    ''' row count being changed here.
    ''' </summary>
    Private Sub MenuItem21_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem21.Click
        isam = FpSpread1.ActiveSheet.Models.ColumnHeaderRowAxis
        FpSpread1.ActiveSheet.ColumnHeaderRowCount = 2

    End Sub

    ''' <summary>
    ''' Reducing ColumnCount to 2 is watched through the column axis bound to isam.
    ''' </summary>
    Private Sub MenuItem22_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem22.Click
        isam = FpSpread1.ActiveSheet.Models.ColumnAxis
        FpSpread1.ActiveSheet.ColumnCount = 2

    End Sub

    ''' <summary>
    ''' Replaces the row axis with a new five-item model; isam is not bound to it, so the
    ''' replacement itself is not logged.
    ''' </summary>
    Private Sub MenuItem24_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem24.Click
        Dim sam As New Model.DefaultSheetAxisModel(5, Model.SheetAxisOrientation.Horizontal)
        FpSpread1.ActiveSheet.Models.RowAxis = sam
    End Sub

    ''' <summary>
    ''' Replaces the column axis with a new five-item model. As with MenuItem24, the local model
    ''' raises no logged events.
    ''' </summary>
    Private Sub MenuItem25_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem25.Click
        Dim sam As New Model.DefaultSheetAxisModel(5, Model.SheetAxisOrientation.Vertical)
        FpSpread1.ActiveSheet.Models.ColumnAxis = sam
    End Sub


    ''' <summary>
    ''' Installing defModel first makes sure the SetValue below changes the model whose Changed
    ''' event is handled; the text written to cell (0,0) is just the name of the event it is
    ''' expected to trigger.
    ''' </summary>
    Private Sub MenuItem27_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem27.Click
        FpSpread1.ActiveSheet.Models.Data = defModel
        defModel.SetValue(0, 0, "CellsUpdated")
    End Sub

    ''' <summary>
    ''' Inserts three rows starting at index 4. On the initial 5-row model this gives 8 rows, and
    ''' the change goes through the sheet rather than directly to defModel.
    ''' </summary>
    Private Sub MenuItem28_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem28.Click
        FpSpread1.ActiveSheet.Models.Data = defModel
        FpSpread1.ActiveSheet.Rows.Add(4, 3)
    End Sub

    ''' <summary>
    ''' Removes the single row at index 4, so a preceding MenuItem28 click leaves 7 rows.
    ''' </summary>
    Private Sub MenuItem29_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem29.Click
        FpSpread1.ActiveSheet.Models.Data = defModel
        FpSpread1.ActiveSheet.Rows.Remove(4, 1)

    End Sub

    ''' <summary>
    ''' Inserts three columns at index 4, giving 8 columns on the initial 5-column model.
    ''' </summary>
    Private Sub MenuItem30_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem30.Click
        FpSpread1.ActiveSheet.Models.Data = defModel
        FpSpread1.ActiveSheet.Columns.Add(4, 3)

    End Sub

    ''' <summary>
    ''' Removes three columns starting at index 1, so the initial 5 columns become 2 (indexes 0 and
    ''' 4 survive).
    ''' </summary>
    Private Sub MenuItem31_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem31.Click

        FpSpread1.ActiveSheet.Models.Data = defModel
        FpSpread1.ActiveSheet.Columns.Remove(1, 3)
    End Sub


    Private Sub MenuItem32_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub


    ''' <summary>
    ''' Builds a two-column, two-row table of strings and sets it as defModel's DataSource before
    ''' installing the model, so the sheet gets the model that is already bound.
    ''' </summary>
    Private Sub MenuItem33_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem33.Click
        Dim dataTable1 As New DataTable("Testing")
        dataTable1.Columns.Add("Number")
        dataTable1.Columns.Add("Letter")
        dataTable1.Rows.Add(New Object() {"1", "One"})
        dataTable1.Rows.Add(New Object() {"2", "Two"})
        defModel.DataSource = dataTable1
        FpSpread1.ActiveSheet.Models.Data = defModel

    End Sub

    ''' <summary>
    ''' Selects the 3 by 3 block anchored at (0,0), that is rows 0–2 and columns 0–2, on the shared
    ''' selection model.
    ''' </summary>
    Private Sub MenuItem35_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem35.Click
        FpSpread1.ActiveSheet.Models.Selection = defselModel
        defselModel.AddSelection(0, 0, 3, 3)
    End Sub

    ''' <summary>
    ''' Removes the same block that MenuItem35 adds; the coordinates have to match for the two
    ''' clicks to undo each other.
    ''' </summary>
    Private Sub MenuItem36_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem36.Click
        FpSpread1.ActiveSheet.Models.Selection = defselModel
        defselModel.RemoveSelection(0, 0, 3, 3)
    End Sub

    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub

    ''' <summary>
    ''' Adds a 3 by 3 span anchored at (0,0) to the shared span model after installing it.
    ''' </summary>
    Private Sub MenuItem38_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem38.Click
        FpSpread1.ActiveSheet.Models.Span = spanModel
        spanModel.Add(0, 0, 3, 3)

    End Sub

    ''' <summary>
    ''' Removes the span anchored at cell (0,0), the anchor used by MenuItem38 and MenuItem40.
    ''' </summary>
    Private Sub MenuItem39_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem39.Click
        FpSpread1.ActiveSheet.Models.Span = spanModel
        spanModel.Remove(0, 0)


    End Sub

    ''' <summary>
    ''' Adds a 4 by 4 span at the same anchor as MenuItem38.
    ''' </summary>
    Private Sub MenuItem40_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem40.Click
        FpSpread1.ActiveSheet.Models.Span = spanModel
        spanModel.Add(0, 0, 4, 4)

    End Sub

    ''' <summary>
    ''' Moves span content from anchor (0,0) to (2,2) over a 3 by 3 block, as the arguments are
    ''' passed.
    ''' </summary>
    Private Sub MenuItem41_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem41.Click
        FpSpread1.ActiveSheet.Models.Span = spanModel
        spanModel.Move(0, 0, 2, 2, 3, 3)
    End Sub

    ''' <summary>
    ''' CType rebinds styleModel to the sheet's own style model so its events are logged; it throws
    ''' InvalidCastException if that model is not a DefaultSheetStyleModel. AltRowCount is then set
    ''' to 3.
    ''' </summary>
    Private Sub MenuItem43_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem43.Click
        styleModel = CType(FpSpread1.ActiveSheet.Models.Style, Model.DefaultSheetStyleModel)

        styleModel.AltRowCount = 3

    End Sub

    ''' <summary>
    ''' The rebinding comes before the sheet-level insert of three rows at index 4, so any style
    ''' model events it raises reach the handler.
    ''' </summary>
    Private Sub MenuItem44_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem44.Click
        styleModel = CType(FpSpread1.ActiveSheet.Models.Style, Model.DefaultSheetStyleModel)

        FpSpread1.ActiveSheet.Rows.Add(4, 3)

    End Sub

    Private Sub MenuItem45_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem45.Click
        styleModel = CType(FpSpread1.ActiveSheet.Models.Style, Model.DefaultSheetStyleModel)

        FpSpread1.ActiveSheet.Rows.Remove(0, 2)
    End Sub

    ''' <summary>
    ''' Inserts ten columns starting at index 1 while styleModel watches the sheet's style model.
    ''' </summary>
    Private Sub MenuItem46_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem46.Click
        styleModel = CType(FpSpread1.ActiveSheet.Models.Style, Model.DefaultSheetStyleModel)

        FpSpread1.ActiveSheet.Columns.Add(1, 10)
    End Sub

    ''' <summary>
    ''' Removes five columns starting at index 0; this fails if the sheet has fewer columns by then.
    ''' </summary>
    Private Sub MenuItem47_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem47.Click
        styleModel = CType(FpSpread1.ActiveSheet.Models.Style, Model.DefaultSheetStyleModel)

        FpSpread1.ActiveSheet.Columns.Remove(0, 5)
    End Sub

    ''' <summary>
    ''' A new StyleInfo with only BackColor set is applied to cell (0,0) as direct style info, which
    ''' is the cell-level update styleModel_Changed logs as CellsUpdated.
    ''' </summary>
    Private Sub MenuItem48_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem48.Click
        Dim style1 As New StyleInfo()
        styleModel = CType(FpSpread1.ActiveSheet.Models.Style, Model.DefaultSheetStyleModel)

        style1.BackColor = System.Drawing.Color.LightBlue

        styleModel.SetDirectInfo(0, 0, style1)
    End Sub

    ''' <summary>
    ''' Clears the sort indicator on column 0, which MenuItem19 sets to ascending through the axis
    ''' model.
    ''' </summary>
    Private Sub MenuItem50_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem50.Click
        FpSpread1.ActiveSheet.Columns(0).SortIndicator = Model.SortIndicator.None
    End Sub

    ''' <summary>
    ''' Resets the spread and empties the log so a new sequence of clicks starts from a clean list.
    ''' The WithEvents fields are not changed and keep whatever models they held.
    ''' </summary>
    Private Sub MenuItem32_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem32.Click

        FpSpread1.Reset()
        ListBox1.Items.Clear()

    End Sub

    ''' <summary>
    ''' Sets an ascending indicator on column 1; MenuItem52 uses the same column, so the two clicks
    ''' switch between the two directions.
    ''' </summary>
    Private Sub MenuItem51_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem51.Click
        FpSpread1.ActiveSheet.Columns(1).SortIndicator = Model.SortIndicator.Ascending
    End Sub

    Private Sub MenuItem52_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem52.Click
        FpSpread1.ActiveSheet.Columns(1).SortIndicator = Model.SortIndicator.Descending
    End Sub
End Class
