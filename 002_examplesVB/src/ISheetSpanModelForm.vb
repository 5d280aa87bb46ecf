' Menu handlers that exercise the active sheet's span model. Each handler fetches
' FpSpread1.ActiveSheet.Models.Span, adds 2x2 spans in row 0, and then performs one operation:
' clear, find, enumerate, emptiness check or remove. Results are shown in Label1 or confirmed with
' a Yes/No message box. The span model belongs to the sheet, so spans persist between clicks until
' MenuItem2 resets the control. The issm field only receives Changed events after MenuItem11
' assigns it.
Imports FarPoint.Win.Spread.Model

Public Class ISheetSpanModelForm
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

#End Region

    ''' <summary>
    ''' WithEvents lets issm_Changed handle this field's Changed event. It stays Nothing, and no
    ''' event is handled, until MenuItem11_Click assigns it.
    ''' </summary>
    Friend WithEvents issm As ISheetSpanModel
    Private Sub MenuItem2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem2.Click
        ' Reset discards spans left by earlier handlers, and the label is emptied so no stale
        ' result remains.
        FpSpread1.Reset()
        Label1.Text = ""
    End Sub
    Private Sub MenuItem4_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem4.Click
        Dim sspModel As ISheetSpanModel = FpSpread1.ActiveSheet.Models.Span
        ' Arguments are row, column, row count and column count. 0,0,2,2 covers rows 0-1 and
        ' columns 0-1, while 0,3,2,2 covers rows 0-1 and columns 3-4, leaving column 2 unspanned.
        sspModel.Add(0, 0, 2, 2)
        sspModel.Add(0, 3, 2, 2)
        Dim result As DialogResult = MessageBox.Show("是否移除所有的跨越??", "清除", MessageBoxButtons.YesNo)
        If result = DialogResult.Yes Then
            sspModel.Clear()
        End If
    End Sub
    Private Sub MenuItem5_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem5.Click
        Dim sspModel As ISheetSpanModel = FpSpread1.ActiveSheet.Models.Span
        sspModel.Add(0, 0, 2, 2)
        sspModel.Add(0, 3, 2, 2)
        Dim result As DialogResult = MessageBox.Show("是否移除所有的跨越??", "清除", MessageBoxButtons.YesNo)
        If result = DialogResult.Yes Then
            sspModel.Clear()
        End If
    End Sub
    Private Sub MenuItem6_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem6.Click
        Dim sspModel As ISheetSpanModel = FpSpread1.ActiveSheet.Models.Span
        sspModel.Add(0, 0, 2, 2)
        sspModel.Add(0, 3, 2, 2)
        Dim result As DialogResult = MessageBox.Show("是否查找指定跨越??", "Find", MessageBoxButtons.YesNo)
        If result = DialogResult.Yes Then
            ' Find(1, 3) asks for the span containing row 1, column 3. That cell lies inside the
            ' 0,3,2,2 span, so the reported range starts at row 0, column 3.
            Dim sssspan As CellRange = sspModel.Find(1, 3)
            Label1.Text = "单元格的列索引是 " & sssspan.Column & " ，行索引是 " & sssspan.Row
        End If
    End Sub
    Private Sub MenuItem7_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem7.Click
        Dim sspModel As ISheetSpanModel = FpSpread1.ActiveSheet.Models.Span
        sspModel.Add(0, 0, 2, 2)
        sspModel.Add(0, 3, 2, 2)
        Dim result As DialogResult = MessageBox.Show("Do you want to enumerate through the specified span??", "GetEnumerator", MessageBoxButtons.YesNo)
        If result = DialogResult.Yes Then
            ' The enumerator covers rows 0-1 and columns 3-4, and only its first item is read.
            Dim ie As System.Collections.IEnumerator = sspModel.GetEnumerator(0, 3, 2, 2)
            Dim cont As Boolean = ie.MoveNext()
            If cont = True Then
                Dim sssspan As CellRange = ie.Current
                Label1.Text = "列是 " & sssspan.Column.ToString & " ，行是 " & sssspan.Row
            End If
        End If
    End Sub
    Private Sub MenuItem8_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem8.Click
        Dim sspModel As ISheetSpanModel = FpSpread1.ActiveSheet.Models.Span
        sspModel.Add(0, 0, 2, 2)
        ' A span was just added, so IsEmpty is expected to report False.
        Dim isempty As Boolean = sspModel.IsEmpty()
        Label1.Text = "Is the model empty of spans = " & isempty.ToString()
    End Sub
    Private Sub MenuItem9_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem9.Click
        Dim sspModel As ISheetSpanModel = FpSpread1.ActiveSheet.Models.Span
        sspModel.Add(0, 0, 2, 2)
        ' This span touches the first one: columns 0-1 and columns 2-3.
        sspModel.Add(0, 2, 2, 2)
        Dim result As DialogResult = MessageBox.Show("是否移除指定的跨越??", "Remove", MessageBoxButtons.YesNo)
        If result = DialogResult.Yes Then
            ' The span is identified by its anchor cell, row 0 and column 2. This leaves the span
            ' at column 0.
            sspModel.Remove(0, 2)
        End If
    End Sub
    Private Sub MenuItem11_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem11.Click
        ' Assigning the WithEvents field connects Changed to issm_Changed. From then on, model
        ' changes update the label.
        issm = FpSpread1.ActiveSheet.Models.Span
        issm.Add(0, 0, 2, 2)
        issm.Add(0, 2, 2, 2)
    End Sub
    ''' <summary>
    ''' The message is fixed, so repeated changes keep showing the same text.
    ''' </summary>
    Private Sub issm_Changed(ByVal sender As System.Object, ByVal e As FarPoint.Win.Spread.Model.SheetSpanModelEventArgs) Handles issm.Changed
        Label1.Text = "模式已经更改！!"

    End Sub

End Class
