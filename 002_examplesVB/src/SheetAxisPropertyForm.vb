' Lets the user set one property on a column of the active sheet and check whether the column axis
' model records it as explicitly set. Each property handler casts the sheet's column axis model to
' DefaultSheetAxisModel, sets one property on one column, calls IsPropertySet for that same
' property and column, and appends "True" or "False" to the list box. The cast throws
' InvalidCastException if the column axis model is of another type. The handlers share only the
' spread control and the list box, so results build up in click order until the reset handler
' calls Reset on the control and clears the list.
Partial Public Class SheetAxisPropertyForm

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    Private Sub MenuItem2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem2.Click
        Dim _model As FarPoint.Win.Spread.Model.DefaultSheetAxisModel = New FarPoint.Win.Spread.Model.DefaultSheetAxisModel(20, FarPoint.Win.Spread.Model.SheetAxisOrientation.Column)
        _model = CType(FpSpread1.ActiveSheet.Models.ColumnAxis, FarPoint.Win.Spread.Model.DefaultSheetAxisModel)
        _model.SetPageBreak(10, True)
        Dim b As Boolean = _model.IsPropertySet(10, FarPoint.Win.Spread.Model.SheetAxisProperty.PageBreak)
        ListBox1.Items.Add(b.ToString)
    End Sub

    Private Sub MenuItem3_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem3.Click
        Dim _model As FarPoint.Win.Spread.Model.DefaultSheetAxisModel = New FarPoint.Win.Spread.Model.DefaultSheetAxisModel(20, FarPoint.Win.Spread.Model.SheetAxisOrientation.Column)
        _model = CType(FpSpread1.ActiveSheet.Models.ColumnAxis, FarPoint.Win.Spread.Model.DefaultSheetAxisModel)
        _model.SetResizable(0, False)
        Dim b As Boolean = _model.IsPropertySet(0, FarPoint.Win.Spread.Model.SheetAxisProperty.Resizable)
        ListBox1.Items.Add(b.ToString)
    End Sub

    Private Sub MenuItem4_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem4.Click
        Dim _model As FarPoint.Win.Spread.Model.DefaultSheetAxisModel = New FarPoint.Win.Spread.Model.DefaultSheetAxisModel(20, FarPoint.Win.Spread.Model.SheetAxisOrientation.Column)
        _model = CType(FpSpread1.ActiveSheet.Models.ColumnAxis, FarPoint.Win.Spread.Model.DefaultSheetAxisModel)
        _model.SetSize(0, 120)
        Dim b As Boolean = _model.IsPropertySet(0, FarPoint.Win.Spread.Model.SheetAxisProperty.Size)
        ListBox1.Items.Add(b.ToString)
    End Sub


    Private Sub MenuItem5_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem5.Click
        Dim _model As FarPoint.Win.Spread.Model.DefaultSheetAxisModel = New FarPoint.Win.Spread.Model.DefaultSheetAxisModel(20, FarPoint.Win.Spread.Model.SheetAxisOrientation.Column)
        _model = CType(FpSpread1.ActiveSheet.Models.ColumnAxis, FarPoint.Win.Spread.Model.DefaultSheetAxisModel)
        _model.SetSortIndicator(0, FarPoint.Win.Spread.Model.SortIndicator.Ascending)
        Dim b As Boolean = _model.IsPropertySet(0, FarPoint.Win.Spread.Model.SheetAxisProperty.SortIndicator)
        ListBox1.Items.Add(b.ToString)
    End Sub

    Private Sub MenuItem6_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem6.Click
        Dim _model As FarPoint.Win.Spread.Model.DefaultSheetAxisModel = New FarPoint.Win.Spread.Model.DefaultSheetAxisModel(20, FarPoint.Win.Spread.Model.SheetAxisOrientation.Column)
        _model = CType(FpSpread1.ActiveSheet.Models.ColumnAxis, FarPoint.Win.Spread.Model.DefaultSheetAxisModel)
        _model.SetTag(0, "TestTag")
        Dim b As Boolean = _model.IsPropertySet(0, FarPoint.Win.Spread.Model.SheetAxisProperty.Tag)
        ListBox1.Items.Add(b.ToString)
    End Sub

    Private Sub MenuItem7_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem7.Click
        Dim _model As FarPoint.Win.Spread.Model.DefaultSheetAxisModel = New FarPoint.Win.Spread.Model.DefaultSheetAxisModel(20, FarPoint.Win.Spread.Model.SheetAxisOrientation.Column)
        _model = CType(FpSpread1.ActiveSheet.Models.ColumnAxis, FarPoint.Win.Spread.Model.DefaultSheetAxisModel)
        _model.SetVisible(0, False)
        Dim b As Boolean = _model.IsPropertySet(0, FarPoint.Win.Spread.Model.SheetAxisProperty.Visible)
        ListBox1.Items.Add(b.ToString)
    End Sub

    Private Sub MenuItem8_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem8.Click
        FpSpread1.Reset()
        ListBox1.Items.Clear()
    End Sub

    Private Sub MenuItem9_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem9.Click
        Dim _model As FarPoint.Win.Spread.Model.DefaultSheetAxisModel = New FarPoint.Win.Spread.Model.DefaultSheetAxisModel(20, FarPoint.Win.Spread.Model.SheetAxisOrientation.Column)
        _model = CType(FpSpread1.ActiveSheet.Models.ColumnAxis, FarPoint.Win.Spread.Model.DefaultSheetAxisModel)
        _model.SetMergePolicy(0, FarPoint.Win.Spread.Model.MergePolicy.None)
        Dim b As Boolean = _model.IsPropertySet(0, FarPoint.Win.Spread.Model.SheetAxisProperty.MergePolicy)
        ListBox1.Items.Add(b.ToString)
    End Sub

End Class
