Imports FarPoint.Win.Spread

''' <summary>
''' SelectionStyles says how selected cells look: in the selection colours, through the selection
''' renderer, both, or not marked. B2:D4 is selected; each item sets the style and names it.
''' </summary>
Public Class SelectionStylesForm

    Public Sub New()
        MyBase.New()
        InitializeComponent()
        FpSpread1.ActiveSheet.SelectionBackColor = Color.Orange
        FpSpread1.ActiveSheet.AddSelection(1, 1, 3, 3)
    End Sub

    Private Sub Choose(ByVal style As SelectionStyles)
        FpSpread1.ActiveSheet.SelectionStyle = style
        Label1.Text = "SelectionStyle = " & style.ToString()
    End Sub

    Private Sub MenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem2.Click
        Choose(SelectionStyles.SelectionColors)
    End Sub

    Private Sub MenuItem3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem3.Click
        Choose(SelectionStyles.SelectionRenderer)
    End Sub

    Private Sub MenuItem4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem4.Click
        Choose(SelectionStyles.Both)
    End Sub

    Private Sub MenuItem5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem5.Click
        Choose(SelectionStyles.None)
    End Sub

    Private Sub MenuItem6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem6.Click
        FpSpread1.Reset()
        Label1.Text = ""
        FpSpread1.ActiveSheet.SelectionBackColor = Color.Orange
        FpSpread1.ActiveSheet.AddSelection(1, 1, 3, 3)
    End Sub
End Class
