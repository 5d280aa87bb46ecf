Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.Model

''' <summary>
''' A style model that supports named styles: its NamedStyles collection, and a cell's style
''' based on one of them by name.
''' </summary>
Public Class INamedStyleForm

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    Private Sub MenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem2.Click
        'NamedStyles: the model's collection gains a style
        Dim support As INamedStyleSupport = FpSpread1.ActiveSheet.Models.Style
        Dim style As New NamedStyle("Yellow")
        style.BackColor = Color.Yellow
        support.NamedStyles.Add(style)
        ListBox1.Items.Add("NamedStyles.Count = " & support.NamedStyles.Count.ToString())
    End Sub

    Private Sub MenuItem3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem3.Click
        'A1's style is based on the named style "Yellow".
        Dim support As INamedStyleSupport = FpSpread1.ActiveSheet.Models.Style
        If support.NamedStyles("Yellow") Is Nothing Then
            Dim style As New NamedStyle("Yellow")
            style.BackColor = Color.Yellow
            support.NamedStyles.Add(style)
        End If
        Dim model As DefaultSheetStyleModel = FpSpread1.ActiveSheet.Models.Style
        model.SetDirectName(0, 0, "Yellow")
        ListBox1.Items.Add("A1 = " & model.GetDirectName(0, 0))
    End Sub

    Private Sub MenuItem4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem4.Click
        FpSpread1.Reset()
        ListBox1.Items.Clear()
    End Sub
End Class
