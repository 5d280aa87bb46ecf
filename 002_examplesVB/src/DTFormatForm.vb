''' <summary>
''' Shows the date-time display formats of a Spread grid cell by rewriting one cell when a menu item
''' is clicked. Each menu handler builds a fresh DateTimeCellType with one format. It puts that type
''' on cell (0,0) of the active sheet and writes the same fixed moment (7 January 2003, 10:10:05)
''' into the cell. It then widens column 0 to 200 and copies the clicked item's caption into Label1.
''' Because the value never changes, only the chosen format differs between clicks, and each click
''' overwrites what the previous one set. The handlers share only the cell, the column width and the
''' label, so they can run in any order.
''' </summary>
Public Class DTFormatForm

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    Private Sub MenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem2.Click
        Dim dtct As FarPoint.Win.Spread.CellType.DateTimeCellType = New FarPoint.Win.Spread.CellType.DateTimeCellType()
        Dim dt As DateTime = New DateTime(2003, 1, 7, 10, 10, 5)
        dtct.DateTimeFormat = FarPoint.Win.Spread.CellType.DateTimeFormat.LongDate
        ' The cell type is swapped in before the value is written, so the stored DateTime is shown
        ' through the newly chosen format; the previous cell type object is simply replaced.
        FpSpread1.ActiveSheet.Cells(0, 0).CellType = dtct
        FpSpread1.ActiveSheet.Cells(0, 0).Value = dt
        ' The width is set to 200 on every click so the longer forms have room in the column.
        FpSpread1.ActiveSheet.Columns(0).Width = 200
        ' The label shows the clicked menu caption, so the user can see which format is active.
        Label1.Text = MenuItem2.Text
    End Sub

    Private Sub MenuItem3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem3.Click
        Dim dtct As FarPoint.Win.Spread.CellType.DateTimeCellType = New FarPoint.Win.Spread.CellType.DateTimeCellType()
        Dim dt As DateTime = New DateTime(2003, 1, 7, 10, 10, 5)
        dtct.DateTimeFormat = FarPoint.Win.Spread.CellType.DateTimeFormat.LongDateWithTime
        FpSpread1.ActiveSheet.Cells(0, 0).CellType = dtct
        FpSpread1.ActiveSheet.Cells(0, 0).Value = dt
        FpSpread1.ActiveSheet.Columns(0).Width = 200
        Label1.Text = MenuItem3.Text
    End Sub

    Private Sub MenuItem4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem4.Click
        Dim dtct As FarPoint.Win.Spread.CellType.DateTimeCellType = New FarPoint.Win.Spread.CellType.DateTimeCellType()
        Dim dt As DateTime = New DateTime(2003, 1, 7, 10, 10, 5)
        dtct.DateTimeFormat = FarPoint.Win.Spread.CellType.DateTimeFormat.ShortDate
        FpSpread1.ActiveSheet.Cells(0, 0).CellType = dtct
        FpSpread1.ActiveSheet.Cells(0, 0).Value = dt
        FpSpread1.ActiveSheet.Columns(0).Width = 200
        Label1.Text = MenuItem4.Text
    End Sub

    Private Sub MenuItem5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem5.Click
        Dim dtct As FarPoint.Win.Spread.CellType.DateTimeCellType = New FarPoint.Win.Spread.CellType.DateTimeCellType()
        Dim dt As DateTime = New DateTime(2003, 1, 7, 10, 10, 5)
        dtct.DateTimeFormat = FarPoint.Win.Spread.CellType.DateTimeFormat.ShortDateWithTime
        FpSpread1.ActiveSheet.Cells(0, 0).CellType = dtct
        FpSpread1.ActiveSheet.Cells(0, 0).Value = dt
        FpSpread1.ActiveSheet.Columns(0).Width = 200
        Label1.Text = MenuItem5.Text
    End Sub

    Private Sub MenuItem6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem6.Click
        Dim dtct As FarPoint.Win.Spread.CellType.DateTimeCellType = New FarPoint.Win.Spread.CellType.DateTimeCellType()
        Dim dt As DateTime = New DateTime(2003, 1, 7, 10, 10, 5)
        dtct.DateTimeFormat = FarPoint.Win.Spread.CellType.DateTimeFormat.TimeOnly
        FpSpread1.ActiveSheet.Cells(0, 0).CellType = dtct
        FpSpread1.ActiveSheet.Cells(0, 0).Value = dt
        FpSpread1.ActiveSheet.Columns(0).Width = 200
        Label1.Text = MenuItem6.Text
    End Sub

    Private Sub MenuItem7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem7.Click
        Dim dtct As FarPoint.Win.Spread.CellType.DateTimeCellType = New FarPoint.Win.Spread.CellType.DateTimeCellType()
        Dim dt As DateTime = New DateTime(2003, 1, 7, 10, 10, 5)
        dtct.DateTimeFormat = FarPoint.Win.Spread.CellType.DateTimeFormat.UserDefined
        ' Read as .NET custom date tokens, this pattern shows the sample as 07/01/2003 - 10:10:05,
        ' day before month; hh is the 12-hour clock, so an evening time such as 22:10 would also
        ' print as 10.
        dtct.UserDefinedFormat = "dd/MM/yyyy - hh:mm:ss"
        FpSpread1.ActiveSheet.Cells(0, 0).CellType = dtct
        FpSpread1.ActiveSheet.Cells(0, 0).Value = dt
        FpSpread1.ActiveSheet.Columns(0).Width = 200
        Label1.Text = MenuItem7.Text
    End Sub
End Class
