Imports FarPoint.Win.Spread.CellType

''' <summary>
''' A ProgressCellType on A1 showing 60 (of 100): each item changes one of its settings.
''' </summary>
Public Class ProgressCellForm

    ''' <summary>
    ''' Gives A1 a 150-wide, 40-high cell to draw the bar in; every item works on A1 only.
    ''' </summary>
    Public Sub New()
        MyBase.New()
        InitializeComponent()
        FpSpread1.ActiveSheet.Columns(0).Width = 150
        FpSpread1.ActiveSheet.Rows(0).Height = 40
    End Sub

    ''' <summary>
    ''' Returns the ProgressCellType that A1 holds, and creates and installs one whenever A1 holds
    ''' none. Several handlers call this twice in a row. The first call may create the type, and the
    ''' second finds that same instance, so both settings land on one object.
    ''' </summary>
    Private Function Progress() As ProgressCellType
        Dim cell As ProgressCellType = TryCast(FpSpread1.ActiveSheet.Cells(0, 0).CellType, ProgressCellType)
        If cell Is Nothing Then
            cell = New ProgressCellType()
            FpSpread1.ActiveSheet.Cells(0, 0).CellType = cell
            ' The value 60 is written only when the cell type is created. Later calls keep
            ' whatever value A1 holds.
            FpSpread1.ActiveSheet.Cells(0, 0).Value = 60
        End If
        Return cell
    End Function

    ''' <summary>
    ''' The settings change on the cell type object itself, so A1 is invalidated to have it
    ''' repainted with them. Label1 then names the change.
    ''' </summary>
    Private Sub Shown(ByVal what As String)
        FpSpread1.ActiveSheet.Cells(0, 0).Invalidate()
        Label1.Text = what
    End Sub

    Private Sub MenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem2.Click
        Progress().FillColor = Color.Blue
        Shown("FillColor = Blue")
    End Sub

    Private Sub MenuItem3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem3.Click
        ' FillColor is set to Blue here as well, so this item always shows Blue with Cyan
        ' whichever items ran before.
        Progress().FillColor = Color.Blue
        Progress().FillColor2 = Color.Cyan
        Shown("FillColor2 = Cyan")
    End Sub

    Private Sub MenuItem4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem4.Click
        ' TextStyle is set to Percent here too, so the bar carries its percentage text whose
        ' colour this item changes.
        Progress().TextStyle = FarPoint.Win.ProgressTextStyle.Percent
        Progress().FillTextColor = Color.White
        Shown("FillTextColor = White")
    End Sub

    Private Sub MenuItem5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem5.Click
        Progress().Orientation = FarPoint.Win.ProgressOrientation.South
        Shown("Orientation = South")
    End Sub

    Private Sub MenuItem6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem6.Click
        Progress().TextStyle = FarPoint.Win.ProgressTextStyle.Percent
        Shown("TextStyle = Percent")
    End Sub

    Private Sub MenuItem7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem7.Click
        ' After Reset, the next Progress call installs a new cell type with value 60 if A1 no
        ' longer holds a ProgressCellType.
        FpSpread1.Reset()
        Label1.Text = ""
    End Sub
End Class
