' A menu-driven form in which each menu handler takes the data model of the spread control's
' active sheet, calls one of its methods or properties on cell (0,0), and writes the result to
' Label1. Handlers fetch the model fresh each time, so they act on whichever sheet is active. The
' isdm field is assigned only when MenuItem13 runs, so Changed notifications reach the label only
' after that.
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.Model

Public Class ISheetDataModelForm

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    Private Sub MenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem2.Click
        '初始设置
        FpSpread1.Reset()
        Label1.Text = ""
    End Sub

#Region " methods "
    Private Sub MenuItem4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem4.Click
        Dim model As ISheetDataModel
        model = FpSpread1.ActiveSheet.Models.Data

        'get set note 

        model.SetNote(0, 0, "I'm a Note")
        ' The indicator marks the cell that holds a note, and floating text tips let the note
        ' appear when the pointer rests on that cell.
        FpSpread1.CellNoteIndicatorVisible = True
        FpSpread1.TextTipPolicy = FarPoint.Win.Spread.TextTipPolicy.Floating
        Label1.Text = "The note for the first cell is " & model.GetNote(0, 0).ToString

    End Sub

    Private Sub MenuItem5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem5.Click
        Dim model As ISheetDataModel
        model = FpSpread1.ActiveSheet.Models.Data

        model.SetTag(0, 0, "AppTag")

        Label1.Text = "The application tag for the first cell is " & model.GetTag(0, 0).ToString
    End Sub

    Private Sub MenuItem6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem6.Click
        Dim model As ISheetDataModel
        model = FpSpread1.ActiveSheet.Models.Data

        model.SetValue(0, 0, "FarPoint")

        Label1.Text = "The value in the first cell is " & model.GetValue(0, 0).ToString
    End Sub

    Private Sub MenuItem7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem7.Click
        Dim model As ISheetDataModel
        Dim editable As Boolean

        model = FpSpread1.ActiveSheet.Models.Data

        ' A value is written first, so IsEditable is asked about a cell that holds data.
        model.SetValue(0, 0, "FarPoint")

        editable = model.IsEditable(0, 0)

        Label1.Text = "The value in the first cell can be edited =  " & editable.ToString
    End Sub

    Private Sub MenuItem8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem8.Click
        Dim model As ISheetDataModel
        Dim empty As Boolean

        model = FpSpread1.ActiveSheet.Models.Data

        ' With cell (0,0) filled just before, IsEmpty is checked against a sheet holding at least
        ' one value.
        model.SetValue(0, 0, "FarPoint")

        empty = model.IsEmpty()

        Label1.Text = "The sheet is empty =  " & empty.ToString
    End Sub

    Private Sub MenuItem9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem9.Click
        Dim model As ISheetDataModel
        Dim used As Boolean

        model = FpSpread1.ActiveSheet.Models.Data

        model.SetValue(0, 0, "FarPoint")

        ' Row 0 was just given a value in its first cell, so this checks that same row.
        used = model.IsRowUsed(0)


        Label1.Text = "The row has data =  " & used.ToString
    End Sub
#End Region

#Region " Properties "
    Private Sub MenuItem11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem11.Click
        Dim model As ISheetDataModel
        model = FpSpread1.ActiveSheet.Models.Data

        ' Both counts are set through the data model, giving a 4-column by 5-row sheet.
        model.ColumnCount = 4
        model.RowCount = 5

    End Sub
#End Region

#Region " Event "
    ''' <summary>
    ''' Declared WithEvents so isdm_Changed can handle its Changed event; while it is Nothing, no
    ''' event reaches that handler.
    ''' </summary>
    Friend WithEvents isdm As ISheetDataModel

    Private Sub MenuItem13_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem13.Click

        isdm = FpSpread1.ActiveSheet.Models.Data
        ' The model is assigned before the counts change, so these changes can raise Changed on
        ' the watched model.
        isdm.ColumnCount = 4

        isdm.RowCount = 5

    End Sub

    Private Sub isdm_Changed(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.Model.SheetDataModelEventArgs) Handles isdm.Changed
        Label1.Text = "模式已经更改！!!"
    End Sub

#End Region

    Private Sub FpSpread1_TextTipFetch(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.TextTipFetchEventArgs) Handles FpSpread1.TextTipFetch

    End Sub

End Class
