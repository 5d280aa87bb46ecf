' Menu handlers that show how a number cell type writes, or leaves out, the leading zero before a
' decimal point. Each handler builds a new NumberCellType with one LeadingZero option, puts it on
' the top-left cell of the active sheet and stores 0.456 there. The handlers share no state, and
' each replaces the cell type left by the one before.
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.CellType

Public Class LeadingZeroForm
    Inherits System.Windows.Forms.Form

    Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    Private Sub MenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem2.Click
        Dim ct As NumberCellType = New NumberCellType
        ct.LeadingZero = LeadingZero.No
        Me.fpSpread1.ActiveSheet.Cells(0, 0).CellType = ct
        ' Every handler stores the same value, so only the LeadingZero option changes what the
        ' cell shows.
        Me.fpSpread1.ActiveSheet.Cells(0, 0).Value = 0.456
    End Sub

    Private Sub MenuItem3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem3.Click
        Dim ct As NumberCellType = New NumberCellType
        ' Unlike the No and Yes handlers, this one sets neither choice directly and passes
        ' UseRegional instead.
        ct.LeadingZero = LeadingZero.UseRegional
        Me.fpSpread1.ActiveSheet.Cells(0, 0).CellType = ct
        Me.fpSpread1.ActiveSheet.Cells(0, 0).Value = 0.456

    End Sub

    Private Sub MenuItem4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem4.Click
        Dim ct As NumberCellType = New NumberCellType
        ct.LeadingZero = LeadingZero.Yes
        Me.fpSpread1.ActiveSheet.Cells(0, 0).CellType = ct
        Me.fpSpread1.ActiveSheet.Cells(0, 0).Value = 0.456
    End Sub
End Class
