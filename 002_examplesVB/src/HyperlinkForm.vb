Imports FarPoint.Win.Spread.CellType

''' <summary>
''' A HyperLinkCellType on A1: its address, its text and the part of the text that is the link.
''' A click on the link opens the address.
''' </summary>
Public Class HyperlinkForm

    Public Sub New()
        MyBase.New()
        InitializeComponent()
        FpSpread1.ActiveSheet.Columns(0).Width = 160
    End Sub

    Private Function LinkCell() As HyperLinkCellType
        Dim link As HyperLinkCellType = TryCast(FpSpread1.ActiveSheet.Cells(0, 0).CellType, HyperLinkCellType)
        If link Is Nothing Then
            link = New HyperLinkCellType()
            FpSpread1.ActiveSheet.Cells(0, 0).CellType = link
        End If
        Return link
    End Function

    Private Sub MenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem2.Click
        LinkCell().Link = "http://www.example.com"
        FpSpread1.ActiveSheet.Cells(0, 0).Invalidate()
        Label1.Text = "Link = " & LinkCell().Link
    End Sub

    Private Sub MenuItem3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem3.Click
        LinkCell().Text = "Example 网站"
        FpSpread1.ActiveSheet.Cells(0, 0).Invalidate()
        Label1.Text = "Text = " & LinkCell().Text
    End Sub

    Private Sub MenuItem4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem4.Click
        'Only the first seven characters of the text, "Example", are the link.
        LinkCell().Text = "Example 网站"
        LinkCell().LinkArea = New System.Windows.Forms.LinkArea(0, 7)
        FpSpread1.ActiveSheet.Cells(0, 0).Invalidate()
        Label1.Text = "LinkArea = " & LinkCell().LinkArea.ToString()
    End Sub

    Private Sub MenuItem5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem5.Click
        FpSpread1.Reset()
        Label1.Text = ""
    End Sub
End Class
