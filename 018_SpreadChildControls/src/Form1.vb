''' <summary>
''' Lets the user place a Spread child control (text box, combo box, button, radio button, property
''' grid or check box) into the active cell of FpSpread1 by picking an entry in ComboBox2. Each new
''' control is named from its type plus a per-type counter, sized to the active cell's row height
''' and column width, and logged in ListBox1 behind a fixed four-character prefix. When the active
''' sheet changes, the handler reads that log back, strips the prefix and asks the newly active
''' sheet to remove each logged name. The log is the only shared record linking the two handlers, so
''' its entry format must stay in step with the parsing.
''' </summary>
Public Class Form1
    Dim cb As New SpreadComboBox
    Dim tb As New SpreadTextBox
    Dim btn As New SpreadButton
    Dim pg As New SpreadPropertyGrid
    Dim rb As New SpreadRadioButton
    Dim ch As New SpreadCheckBox
    ''' <summary>
    ''' Per-type counters used to number control names: i text boxes, j combo boxes, x buttons, z
    ''' radio buttons, y property grids, h check boxes. Each starts at 1, so the first text box is
    ''' SpreadTextBox1.
    ''' </summary>
    Dim h As Integer = 1, i As Integer = 1, j As Integer = 1, x As Integer = 1, y As Integer = 1, z As Integer = 1

    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ListBox1.Items.Clear()
        FpSpread1.Sheets.Count = 3
        ' These defaults are set only on the sheet active at load. New controls copy the active
        ' cell's size, so on that sheet they come out 100 wide and 40 tall.
        FpSpread1.ActiveSheet.Columns.Default.Width = 100

        'Lets make the row taller
        FpSpread1.ActiveSheet.Rows.Default.Height = 40
    End Sub

    Private Sub FpSpread1_ActiveSheetChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles FpSpread1.ActiveSheetChanged
        Dim o As Object
        Dim s As String
        Dim ctlName As String
        ' Each log entry is the four-character prefix added below followed by a control name.
        ' Remove(0, 4) strips the prefix, so "添加: SpreadButton2" yields "SpreadButton2".
        For Each o In ListBox1.Items
            s = o.ToString
            ctlName = s.Remove(0, 4)
            ' RemoveControl runs against the sheet that is active after the switch. ListBox1 is
            ' not cleared here, so the names stay logged and are tried again on later switches.
            FpSpread1.ActiveSheet.RemoveControl(ctlName)
        Next o
    End Sub

    Private Sub ComboBox2_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox2.SelectedIndexChanged
        ' Index 0 to 5 map to text box, combo box, button, radio button, property grid and check
        ' box. Any other index, such as -1, adds nothing.
        Select Case ComboBox2.SelectedIndex
            Case 0
                Dim tb As New SpreadTextBox
                tb.Name = "SpreadTextBox" & i.ToString
                tb.BackColor = Color.PaleTurquoise
                tb.ForeColor = Color.Blue
                ' Row heights and column widths are Single values, so CInt rounds them to whole
                ' pixels. A row height of 40.6 gives a 41-pixel control.
                tb.Height = CInt(FpSpread1.ActiveSheet.Rows(FpSpread1.ActiveSheet.ActiveRowIndex).Height)
                tb.Width = CInt(FpSpread1.ActiveSheet.Columns(FpSpread1.ActiveSheet.ActiveColumnIndex).Width)
                tb.AutoSize = False
                tb.Text = tb.Name
                tb.Left = 50
                tb.Top = 75
                ' The control goes into the active sheet at the active row and column.
                FpSpread1.AddControl(tb, FpSpread1.ActiveSheetIndex, FpSpread1.ActiveSheet.ActiveRowIndex, FpSpread1.ActiveSheet.ActiveColumnIndex)
                ' Keep this prefix exactly four characters long, because ActiveSheetChanged strips
                ' four characters to recover the name.
                ListBox1.Items.Add("添加: " & tb.Name)
                ' The counter is bumped only after the name has been used, so the next text box
                ' gets the next number.
                i = i + 1
            Case 1
                Dim cb As New SpreadComboBox
                cb.Name = "SpreadComboBox" & j.ToString
                cb.BackColor = Color.Yellow
                cb.ForeColor = Color.Black
                cb.Height = CInt(FpSpread1.ActiveSheet.Rows(FpSpread1.ActiveSheet.ActiveRowIndex).Height)
                cb.Width = CInt(FpSpread1.ActiveSheet.Columns(FpSpread1.ActiveSheet.ActiveColumnIndex).Width)
                cb.Text = cb.Name
                cb.Left = 50
                cb.Top = 75
                cb.Items.AddRange(New Object() {"One", "Two", "Three"})
                FpSpread1.AddControl(cb, FpSpread1.ActiveSheetIndex, FpSpread1.ActiveSheet.ActiveRowIndex, FpSpread1.ActiveSheet.ActiveColumnIndex)
                ListBox1.Items.Add("添加: " & cb.Name)
                j = j + 1
            Case 2
                Dim btn As New SpreadButton
                btn.Name = "SpreadButton" & x.ToString
                btn.BackColor = Color.Yellow
                btn.ForeColor = Color.Black
                btn.Height = CInt(FpSpread1.ActiveSheet.Rows(FpSpread1.ActiveSheet.ActiveRowIndex).Height)
                btn.Width = CInt(FpSpread1.ActiveSheet.Columns(FpSpread1.ActiveSheet.ActiveColumnIndex).Width)
                btn.Text = btn.Name
                btn.Left = 50
                btn.Top = 75
                FpSpread1.AddControl(btn, FpSpread1.ActiveSheetIndex, FpSpread1.ActiveSheet.ActiveRowIndex, FpSpread1.ActiveSheet.ActiveColumnIndex)
                ListBox1.Items.Add("添加: " & btn.Name)
                x = x + 1
            Case 3
                Dim rb As New SpreadRadioButton
                rb.Name = "SpreadRadioButton" & z.ToString
                rb.BackColor = Color.White
                rb.ForeColor = Color.Black
                rb.Height = CInt(FpSpread1.ActiveSheet.Rows(FpSpread1.ActiveSheet.ActiveRowIndex).Height)
                rb.Width = CInt(FpSpread1.ActiveSheet.Columns(FpSpread1.ActiveSheet.ActiveColumnIndex).Width)
                rb.Text = rb.Name
                rb.Left = 50
                rb.Top = 75
                FpSpread1.AddControl(rb, FpSpread1.ActiveSheetIndex, FpSpread1.ActiveSheet.ActiveRowIndex, FpSpread1.ActiveSheet.ActiveColumnIndex)
                ListBox1.Items.Add("添加: " & rb.Name)
                z = z + 1
            Case 4
                Dim pg As New SpreadPropertyGrid
                pg.Name = "SpreadPropertyGrid" & y.ToString
                pg.BackColor = Color.IndianRed
                pg.ForeColor = Color.Black
                pg.Height = CInt(FpSpread1.ActiveSheet.Rows(FpSpread1.ActiveSheet.ActiveRowIndex).Height)
                pg.Width = CInt(FpSpread1.ActiveSheet.Columns(FpSpread1.ActiveSheet.ActiveColumnIndex).Width)
                ' The grid shows the cell two rows below the active one. With the active cell at
                ' row 3, column 1, it inspects the cell at row 5, column 1.
                pg.SelectedObject = FpSpread1.ActiveSheet.Cells(FpSpread1.ActiveSheet.ActiveRowIndex + 2, FpSpread1.ActiveSheet.ActiveColumnIndex)
                pg.Left = 50
                pg.Top = 75
                FpSpread1.AddControl(pg, FpSpread1.ActiveSheetIndex, FpSpread1.ActiveSheet.ActiveRowIndex, FpSpread1.ActiveSheet.ActiveColumnIndex)
                ListBox1.Items.Add("添加: " & pg.Name)
                y = y + 1
            Case 5
                Dim ch As New SpreadCheckBox
                ch.Name = "SpreadCheckBox" & h.ToString
                ch.BackColor = Color.White
                ch.ForeColor = Color.Black
                ch.Height = CInt(FpSpread1.ActiveSheet.Rows(FpSpread1.ActiveSheet.ActiveRowIndex).Height)
                ch.Width = CInt(FpSpread1.ActiveSheet.Columns(FpSpread1.ActiveSheet.ActiveColumnIndex).Width)
                ch.Text = ch.Name
                ch.Left = 50
                ch.Top = 75
                FpSpread1.AddControl(ch, FpSpread1.ActiveSheetIndex, FpSpread1.ActiveSheet.ActiveRowIndex, FpSpread1.ActiveSheet.ActiveColumnIndex)
                ListBox1.Items.Add("添加: " & ch.Name)
                h = h + 1
        End Select
    End Sub
End Class
