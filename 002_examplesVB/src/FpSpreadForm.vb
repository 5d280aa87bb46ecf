Imports FarPoint.Win.Spread

''' <summary>
''' Settings of the grid control itself: each item changes one and lists what it now holds.
''' </summary>
Public Class FpSpreadForm

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    Private Sub MenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem2.Click
        'ActiveSheetIndex: a second sheet is added and made the active one
        If FpSpread1.Sheets.Count < 2 Then FpSpread1.Sheets.Count = 2
        FpSpread1.ActiveSheetIndex = 1
        ListBox1.Items.Add("ActiveSheetIndex = " & FpSpread1.ActiveSheetIndex.ToString())
    End Sub

    Private Sub MenuItem3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem3.Click
        'AllowCellOverflow: long text runs on into the empty cells beside it
        FpSpread1.ActiveSheet.Cells(0, 0).Text = "This text overflows into the next cells"
        FpSpread1.AllowCellOverflow = True
        ListBox1.Items.Add("AllowCellOverflow = " & FpSpread1.AllowCellOverflow.ToString())
    End Sub

    Private Sub MenuItem4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem4.Click
        'EditModePermanent: a click on a cell edits it at once
        FpSpread1.EditModePermanent = True
        ListBox1.Items.Add("EditModePermanent = " & FpSpread1.EditModePermanent.ToString())
    End Sub

    Private Sub MenuItem5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem5.Click
        FpSpread1.HorizontalScrollBarPolicy = ScrollBarPolicy.Never
        ListBox1.Items.Add("HorizontalScrollBarPolicy = " & FpSpread1.HorizontalScrollBarPolicy.ToString())
    End Sub

    Private Sub MenuItem6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem6.Click
        FpSpread1.Sheets.Count = 3
        ListBox1.Items.Add("Sheets.Count = " & FpSpread1.Sheets.Count.ToString())
    End Sub

    Private Sub MenuItem7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem7.Click
        FpSpread1.TabStripPolicy = TabStripPolicy.Always
        ListBox1.Items.Add("TabStripPolicy = " & FpSpread1.TabStripPolicy.ToString())
    End Sub

    Private Sub MenuItem8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem8.Click
        FpSpread1.VerticalScrollBarPolicy = ScrollBarPolicy.Always
        ListBox1.Items.Add("VerticalScrollBarPolicy = " & FpSpread1.VerticalScrollBarPolicy.ToString())
    End Sub

    Private Sub MenuItem9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem9.Click
        FpSpread1.Reset()
        ListBox1.Items.Clear()
    End Sub
End Class
