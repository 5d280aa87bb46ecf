Imports FarPoint.Win.Spread.Model

Public Class DisjointSelectionsForm

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
    End Sub

    Private Sub MenuItem3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem3.Click

        'GetSelections
        FpSpread1.ActiveSheet.SelectionPolicy = FarPoint.Win.Spread.Model.SelectionPolicy.MultiRange
        Dim disjointSelections As IDisjointSelections = FpSpread1.ActiveSheet.Models.Selection
        ' The two 2-by-2 blocks both start at row 0, at columns 0 and 3, so the label should show
        ' row 0 and column 3.
        FpSpread1.ActiveSheet.AddSelection(0, 0, 2, 2)
        FpSpread1.ActiveSheet.AddSelection(0, 3, 2, 2)
        Dim r() As CellRange = disjointSelections.GetSelections(2, 2)
        ' r(1) needs at least two ranges back from GetSelections; fewer would throw an index
        ' error.
        Label1.Text = "第一个选择的第一行是 " & CStr(r(0).Row) & " ， 第二个选择的第一列是 " & CStr(r(1).Column)

    End Sub

End Class
