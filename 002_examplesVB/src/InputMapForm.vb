Imports FarPoint.Win.Spread

''' <summary>
''' The input map ties keys to grid actions: Put makes Enter move to the next row, Get reads back
''' what Enter does.
''' </summary>
Public Class InputMapForm

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    Private Sub MenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem2.Click
        FpSpread1.GetInputMap(InputMapMode.WhenAncestorOfFocused).Put(New Keystroke(Keys.Enter, Keys.None), SpreadActions.MoveToNextRow)
        Label1.Text = "Enter 键移动到下一行。"
    End Sub

    Private Sub MenuItem3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem3.Click
        Dim action As Object = FpSpread1.GetInputMap(InputMapMode.WhenAncestorOfFocused).Get(New Keystroke(Keys.Enter, Keys.None))
        Label1.Text = "Enter = " & action.ToString()
    End Sub

    Private Sub MenuItem4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem4.Click
        FpSpread1.Reset()
        Label1.Text = ""
    End Sub
End Class
