' Menu handlers demonstrate the active sheet's span model: each one casts it to
' BaseSheetSpanModel, then adds, clears, finds, enumerates, tests or removes a span and writes the
' result to ListBox1. Most handlers use a local variable, so their changes raise no handled
' events. Only MenuItem9 stores the model in the WithEvents field, which connects the Changed
' handler. MenuItem10 resets the control and empties the list.
Imports FarPoint.Win.Spread.Model
Imports FarPoint.Win.Spread

Public Class BaseSheetSpanModelForm

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    ''' <summary>
    ''' Stays Nothing until MenuItem9 assigns it, so Changed messages appear only after that menu
    ''' item has been used.
    ''' </summary>
    Friend WithEvents model As FarPoint.Win.Spread.Model.BaseSheetSpanModel

    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub

    Private Sub MenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem2.Click
        Dim ssm As BaseSheetSpanModel = CType(FpSpread1.ActiveSheet.Models.Span, BaseSheetSpanModel)
        ' Creates a span at the top-left cell covering two rows and two columns.
        ssm.Add(0, 0, 2, 2)

    End Sub

    Private Sub MenuItem3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem3.Click
        Dim ssm As BaseSheetSpanModel = CType(FpSpread1.ActiveSheet.Models.Span, BaseSheetSpanModel)
        ssm.Clear()
    End Sub

    Private Sub MenuItem4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem4.Click
        Dim ssm As BaseSheetSpanModel = CType(FpSpread1.ActiveSheet.Models.Span, BaseSheetSpanModel)
        Dim range As CellRange
        Try
            ' Cell (1,1) lies inside the span from MenuItem2, so that span is found. Any exception
            ' from the lookup or from reading the result shows the message instead.
            range = ssm.Find(1, 1)
            ' Listed in this order. For the 2x2 span at the origin, it shows 0, 0, 2, 2.
            ListBox1.Items.AddRange(New Object() {range.Column.ToString, range.Row.ToString, range.ColumnCount.ToString, range.RowCount.ToString})
        Catch
            MessageBox.Show("You have to add a span to use this example!!!")
        End Try
    End Sub

    Private Sub MenuItem5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem5.Click
        Dim ssm As BaseSheetSpanModel = CType(FpSpread1.ActiveSheet.Models.Span, BaseSheetSpanModel)
        ' Shows True if the first MoveNext finds a span in the 2x2 area at the origin, otherwise
        ' False.
        ListBox1.Items.Add(ssm.GetEnumerator(0, 0, 2, 2).MoveNext.ToString)
    End Sub

    Private Sub MenuItem6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem6.Click
        Dim ssm As BaseSheetSpanModel = CType(FpSpread1.ActiveSheet.Models.Span, BaseSheetSpanModel)
        Dim _IsEmpty As [Boolean] = ssm.IsEmpty
        ListBox1.Items.Add(_IsEmpty.ToString)
    End Sub

    Private Sub MenuItem7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem7.Click
        Dim ssm As BaseSheetSpanModel = CType(FpSpread1.ActiveSheet.Models.Span, BaseSheetSpanModel)
        ssm.Remove(0, 0)
    End Sub

    Private Sub MenuItem9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem9.Click
        Me.model = CType(FpSpread1.ActiveSheet.Models.Span, BaseSheetSpanModel)
        ' This Add goes through the event-wired field, so it raises Changed.
        Me.model.Add(0, 0, 2, 2)
    End Sub

    Private Sub FpSpread1_SpanModelChanged(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.Model.SheetSpanModelEventArgs) Handles model.Changed
        ListBox1.Items.Add("Changed Event Fired")
    End Sub

    Private Sub MenuItem10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem10.Click
        FpSpread1.Reset()
        ListBox1.Items.Clear()
    End Sub
End Class
