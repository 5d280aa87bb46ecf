Imports FarPoint.Win.Spread

''' <summary>
''' HorizontalPosition says where ShowColumn brings a column into view: each item writes "Column
''' 20" into column 20 (also after 恢复), shows it there and names the position in Label1.
''' </summary>
Public Class HPForm

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    Private Sub Show(ByVal position As HorizontalPosition)
        FpSpread1.ActiveSheet.Cells(0, 20).Text = "Column 20"
        FpSpread1.ShowColumn(0, 20, position)
        Label1.Text = "HorizontalPosition." & position.ToString()
    End Sub

    Private Sub MenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem2.Click
        Show(HorizontalPosition.Left)
    End Sub

    Private Sub MenuItem3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem3.Click
        Show(HorizontalPosition.Center)
    End Sub

    Private Sub MenuItem4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem4.Click
        Show(HorizontalPosition.Right)
    End Sub

    Private Sub MenuItem5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem5.Click
        Show(HorizontalPosition.Nearest)
    End Sub

    Private Sub MenuItem6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem6.Click
        FpSpread1.Reset()
        Label1.Text = ""
    End Sub
End Class
