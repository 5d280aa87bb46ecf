Imports FarPoint.Win.Spread

''' <summary>
''' ResetNamedStyleProperty: the sheet's first named style sets every property A1 shows; the
''' Reset dialog picks one of them, resets it and lists what it now holds here.
''' </summary>
Public Class RNSPForm

    Public Sub New()
        MyBase.New()
        InitializeComponent()
        SetUp()
    End Sub

    Private Sub SetUp()
        Dim style As New NamedStyle("Demo")
        style.BackColor = Color.LightGreen
        style.ForeColor = Color.Red
        style.Font = New Font("Arial", 12, FontStyle.Bold)
        style.Border = New FarPoint.Win.LineBorder(Color.Blue)
        style.CellType = New FarPoint.Win.Spread.CellType.TextCellType()
        style.HorizontalAlignment = CellHorizontalAlignment.Right
        style.VerticalAlignment = CellVerticalAlignment.Top
        style.Locked = True
        FpSpread1.ActiveSheet.NamedStyles.Add(style)
        FpSpread1.ActiveSheet.Cells(0, 0).StyleName = "Demo"
        FpSpread1.ActiveSheet.Cells(0, 0).Text = "Named style"
        FpSpread1.ActiveSheet.Columns(0).Width = 120
    End Sub

    Private Sub MenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem2.Click
        Dim dialog As New Reset()
        dialog.StartPage(Me)
    End Sub

    Private Sub MenuItem3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem3.Click
        FpSpread1.Reset()
        ListBox1.Items.Clear()
        SetUp()
    End Sub
End Class
