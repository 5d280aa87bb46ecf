' Demonstrates row operations on the active sheet of FpSpread1, each driven by a separate menu
' handler. The add, remove and count handlers append the sheet's current row count to ListBox1 as
' a running log. Other handlers colour all rows or particular rows, or log the rows collection's
' parent. The reset handler restores the control and clears the log, so the two start over
' together.
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.Model

Public Class RowsForm
    Inherits System.Windows.Forms.Form

#Region " Windows 窗体设计器生成的代码 "

    Public Sub New()
        MyBase.New()

        '该调用是 Windows 窗体设计器所必需的。
        InitializeComponent()

    End Sub

#End Region

    Private Sub MenuItem4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem4.Click
        ' Inserts five new rows starting at index 0, pushing existing rows down; a sheet with 10
        ' rows then logs 15.
        Me.FpSpread1.ActiveSheet.Rows.Add(0, 5)
        Me.ListBox1.Items.Add(Me.FpSpread1.ActiveSheet.Rows.Count.ToString)
    End Sub

    Private Sub MenuItem5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem5.Click
        ' Deletes the first five rows, so 15 rows become 10.
        Me.FpSpread1.ActiveSheet.Rows.Remove(0, 5)
        Me.ListBox1.Items.Add(Me.FpSpread1.ActiveSheet.Rows.Count.ToString)
    End Sub

    Private Sub MenuItem6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem6.Click
        Me.ListBox1.Items.Add(Me.FpSpread1.ActiveSheet.Rows.Count.ToString)
    End Sub

    Private Sub MenuItem7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem7.Click
        ' Sets the default back colour shared by the sheet's rows, rather than colouring one row.
        Me.FpSpread1.ActiveSheet.Rows.Default.BackColor = Color.Yellow
    End Sub

    Private Sub MenuItem8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem8.Click
        Me.FpSpread1.ActiveSheet.Rows(0).BackColor = Color.LightBlue
    End Sub

    Private Sub MenuItem9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem9.Click
        ' The two-index form selects rows 0 through 2, so three rows turn light blue.
        Me.FpSpread1.ActiveSheet.Rows(0, 2).BackColor = Color.LightBlue
    End Sub

    Private Sub MenuItem10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem10.Click
        ' Logs the text form of the object that owns the rows collection.
        Me.ListBox1.Items.Add(CObj(Me.FpSpread1.ActiveSheet.Rows.Parent).ToString)
    End Sub

    Private Sub MenuItem11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem11.Click
        ' Resets the control, dropping added rows and colours; the log is cleared so it no longer
        ' shows stale counts.
        Me.FpSpread1.Reset()
        Me.ListBox1.Items.Clear()
    End Sub
End Class
