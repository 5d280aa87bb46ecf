' A Windows Forms demo whose menu handlers each change the column header of the active sheet in a
' spreadsheet control, then leave the result on screen or add text to a list box. Most handlers
' first set the header's row count so that multi-row features have rows to act on. Handlers do not
' undo one another, so their effects build up until the reset handler restores the spreadsheet and
' clears the list box. Several handlers apply the same teal background in different ways: per
' cell, per column, per row, through a default style or through a named style.
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.CellType

Public Class ColumnHeaderForm
    Inherits System.Windows.Forms.Form

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    Private Sub MenuItem4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem4.Click
        ' The two-row clip below needs at least two header rows to land in.
        FpSpread1.ActiveSheet.ColumnHeader.RowCount = 4
        ' Tabs separate columns and CRLF separates rows, so "one" to "four" fill header row 0,
        ' columns 0 to 3, and "five" to "eight" fill row 1.
        FpSpread1.ActiveSheet.ColumnHeader.SetClip(0, 0, 2, 4, "one" & vbTab & "two" & vbTab & "three" & vbTab & "four" & vbCrLf & _
                                     "five" & vbTab & "six" & vbTab & "seven" & vbTab & "eight")
        ' Reads the same 2 by 4 block back as tab- and newline-delimited text, which the list box
        ' shows as a single item.
        Dim str As String = FpSpread1.ActiveSheet.ColumnHeader.GetClip(0, 0, 2, 4)
        ListBox1.Items.Add(str)
    End Sub

    Private Sub MenuItem5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem5.Click
        FpSpread1.ActiveSheet.ColumnHeader.RowCount = 4
        FpSpread1.ActiveSheet.ColumnHeader.SetClip(0, 0, 2, 4, "one" & vbTab & "two" & vbTab & "three" & vbTab & "four" & vbCrLf & _
            "five" & vbTab & "six" & vbTab & "seven" & vbTab & "eight")
        ' Reads the same block as the previous handler but through GetClipValue, so the two list
        ' box entries can be compared.
        Dim str As String = FpSpread1.ActiveSheet.ColumnHeader.GetClipValue(0, 0, 2, 4)
        ListBox1.Items.Add(str)
    End Sub

    Private Sub MenuItem6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem6.Click
        FpSpread1.ActiveSheet.ColumnHeader.RowCount = 4
        FpSpread1.ActiveSheet.ColumnHeader.AlternatingRows(0).BackColor = Color.LightBlue
    End Sub

    Private Sub MenuItem7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem7.Click
        FpSpread1.ActiveSheet.ColumnHeader.AutoText = HeaderAutoText.Blank
    End Sub

    Private Sub MenuItem8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem8.Click
        FpSpread1.ActiveSheet.ColumnHeader.RowCount = 4
        ' With four header rows, index 1 makes the second header row carry the automatic column
        ' labels.
        FpSpread1.ActiveSheet.ColumnHeader.AutoTextIndex = 1
    End Sub

    Private Sub MenuItem9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem9.Click
        With FpSpread1.ActiveSheet.ColumnHeader
            .RowCount = 3
            Dim i As Integer
            ' Rows.Count is 3 after the line above, so i runs from 0 to 2 and colors only column 0
            ' in each header row.
            For i = 0 To .Rows.Count - 1
                .Cells(i, 0).BackColor = Color.Teal
            Next i
        End With
    End Sub

    Private Sub MenuItem10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem10.Click
        With FpSpread1.ActiveSheet.ColumnHeader
            .RowCount = 3
            Dim i As Integer
            ' Colors whole header columns, covering all three header rows at once.
            For i = 0 To .Columns.Count - 1
                .Columns(i).BackColor = Color.Teal
            Next i
        End With
    End Sub

    Private Sub MenuItem11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem11.Click
        Dim sty As StyleInfo = New StyleInfo
        With FpSpread1.ActiveSheet.ColumnHeader
            .RowCount = 3
            sty.BackColor = Color.Teal
            ' BackColor is set on the style before it becomes the header default.
            .DefaultStyle = sty
        End With
    End Sub

    Private Sub MenuItem12_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem12.Click
        Dim sty As NamedStyle = New NamedStyle("ColumnHeader")
        With FpSpread1.ActiveSheet.ColumnHeader
            .RowCount = 3
            sty.BackColor = Color.Teal
            ' The named style is registered before DefaultStyleName refers to it by name.
            FpSpread1.NamedStyles.Add(sty)
            .DefaultStyleName = "ColumnHeader"
        End With
    End Sub

    Private Sub MenuItem13_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem13.Click
        Dim sty As NamedStyle = New NamedStyle("ColumnHeader")
        With FpSpread1.ActiveSheet.ColumnHeader
            .RowCount = 3
            sty.BackColor = Color.Teal
            FpSpread1.NamedStyles.Add(sty)
            .DefaultStyleName = "ColumnHeader"
        End With
    End Sub

    Private Sub MenuItem14_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem14.Click
        With FpSpread1.ActiveSheet.ColumnHeader
            .RowCount = 3
            Dim i As Integer
            For i = 0 To .Rows.Count - 1
                .Rows(i).BackColor = Color.Teal
            Next i
        End With
    End Sub

    Private Sub MenuItem15_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem15.Click
        ' Undoes the changes made by earlier handlers, and clearing the list box removes the clip
        ' text they added.
        FpSpread1.Reset()
        ListBox1.Items.Clear()
    End Sub

    Private Sub MenuItem16_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem16.Click
        With FpSpread1.ActiveSheet.ColumnHeader
            .RowCount = 3
            ' Index 2 is the last of the three header rows, so the sort indicator appears there.
            .AutoSortIndex = 2
            ' A column index of -1 turns on automatic sorting for every column.
            FpSpread1.ActiveSheet.SetColumnAllowAutoSort(-1, True)
            MessageBox.Show("双击一个列头显示排序指示符。", "排序", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End With
    End Sub

End Class
