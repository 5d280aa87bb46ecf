Imports FarPoint.Win.Spread

''' <summary>
''' SelectionBlockOptions says what the user may select: cells, rows, columns or the sheet. Each
''' item allows one of them (None allows no block) and names it in Label1.
''' </summary>
Public Class SelBlockOptsForm

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    Private Sub Allow(ByVal options As SelectionBlockOptions)
        FpSpread1.SelectionBlockOptions = options
        Label1.Text = "SelectionBlockOptions = " & options.ToString()
    End Sub

    Private Sub MenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem2.Click
        Allow(SelectionBlockOptions.Cells)
    End Sub

    Private Sub MenuItem3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem3.Click
        Allow(SelectionBlockOptions.Rows)
    End Sub

    Private Sub MenuItem4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem4.Click
        Allow(SelectionBlockOptions.Columns)
    End Sub

    Private Sub MenuItem5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem5.Click
        Allow(SelectionBlockOptions.Sheet)
    End Sub

    Private Sub MenuItem6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem6.Click
        Allow(SelectionBlockOptions.None)
    End Sub

    Private Sub MenuItem7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem7.Click
        FpSpread1.Reset()
        Label1.Text = ""
    End Sub
End Class
