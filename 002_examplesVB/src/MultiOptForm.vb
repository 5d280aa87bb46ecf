' Shows a Spread grid's multi-option cell type. Each menu handler builds a new
' MultiOptionCellType, repeating the previous handler's settings and adding or changing a few,
' then assigns it to the top-left cell of the active sheet, replacing whatever cell type was
' there. The handlers share no state, so they can run in any order, and the last handler resets
' the grid.
Imports FarPoint.Win
Imports FarPoint.Win.Spread.CellType

Public Class MultiOptForm

    ''' <summary>
    ''' FpSpread1 and the menu items that the handlers use are created inside InitializeComponent,
    ''' so they exist only once it has run.
    ''' </summary>
    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

    Private Sub MenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem2.Click
        Dim CellType As New FarPoint.Win.Spread.CellType.MultiOptionCellType()
        ' The relative path is resolved against the process's current working directory, not the
        ' executable's folder. If the file is missing, FromFile throws and the handler ends before
        ' the cell is changed.
        CellType.BackgroundImage = New FarPoint.Win.Picture(System.Drawing.Image.FromFile("..\bin\awbool.bmp"))
        ' Cells(0, 0) is the first row and first column. Assigning a new cell type discards the
        ' settings from any earlier click.
        FpSpread1.ActiveSheet.Cells(0, 0).CellType = CellType
    End Sub

    Private Sub MenuItem3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem3.Click
        Dim CellType As New FarPoint.Win.Spread.CellType.MultiOptionCellType()
        CellType.BackgroundImage = New FarPoint.Win.Picture(System.Drawing.Image.FromFile("..\bin\awbool.bmp"))
        ' New String(2) sets the upper bound to 2, so the array holds three elements and the cell
        ' shows three options.
        CellType.Items = New String(2) {"One", "Two", "Three"}
        FpSpread1.ActiveSheet.Cells(0, 0).CellType = CellType
    End Sub

    Private Sub MenuItem4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem4.Click
        Dim CellType As New FarPoint.Win.Spread.CellType.MultiOptionCellType()
        CellType.BackgroundImage = New FarPoint.Win.Picture(System.Drawing.Image.FromFile("..\bin\awbool.bmp"))
        CellType.Items = New String(2) {"One", "Two", "Three"}
        CellType.Orientation = RadioOrientation.Vertical
        FpSpread1.ActiveSheet.Cells(0, 0).CellType = CellType
    End Sub

    Private Sub MenuItem5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem5.Click
        Dim CellType As New FarPoint.Win.Spread.CellType.MultiOptionCellType()
        CellType.BackgroundImage = New FarPoint.Win.Picture(System.Drawing.Image.FromFile("..\bin\awbool.bmp"))
        CellType.Items = New String(2) {"One", "Two", "Three"}
        CellType.Orientation = RadioOrientation.Vertical
        ' Supplies separate images for the selected and unselected state of each option.
        CellType.Picture.True = System.Drawing.Image.FromFile("..\bin\checked.gif")
        CellType.Picture.False = System.Drawing.Image.FromFile("..\bin\unchecked.gif")
        FpSpread1.ActiveSheet.Cells(0, 0).CellType = CellType

    End Sub

    Private Sub MenuItem6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem6.Click
        Dim CellType As New FarPoint.Win.Spread.CellType.MultiOptionCellType()
        CellType.BackgroundImage = New FarPoint.Win.Picture(System.Drawing.Image.FromFile("..\bin\awbool.bmp"))
        CellType.Items = New String(2) {"One", "Two", "Three"}
        ' Sets Horizontal here, where the previous handler set Vertical, so the three options sit
        ' side by side for the text-alignment change below.
        CellType.Orientation = RadioOrientation.Horizontal
        CellType.Picture.True = System.Drawing.Image.FromFile("..\bin\checked.gif")
        CellType.Picture.False = System.Drawing.Image.FromFile("..\bin\unchecked.gif")
        ' Places each option's text below its picture.
        CellType.TextAlign = ButtonTextAlign.TextBottomPictTop
        FpSpread1.ActiveSheet.Cells(0, 0).CellType = CellType

    End Sub

    Private Sub MenuItem7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem7.Click
        Dim CellType As New FarPoint.Win.Spread.CellType.MultiOptionCellType()
        CellType.BackgroundImage = New FarPoint.Win.Picture(System.Drawing.Image.FromFile("..\bin\awbool.bmp"))
        CellType.Items = New String(2) {"One", "Two", "Three"}
        CellType.Orientation = RadioOrientation.Horizontal
        CellType.Picture.True = System.Drawing.Image.FromFile("..\bin\checked.gif")
        CellType.Picture.False = System.Drawing.Image.FromFile("..\bin\unchecked.gif")
        CellType.TextAlign = ButtonTextAlign.TextBottomPictTop
        CellType.UseMnemonic = True
        FpSpread1.ActiveSheet.Cells(0, 0).CellType = CellType

    End Sub

    Private Sub MenuItem8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem8.Click
        ' Returns the control to its initial state, which also removes the cell type set by the
        ' other handlers.
        FpSpread1.Reset()
    End Sub
End Class
