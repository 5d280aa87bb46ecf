''' <summary>
''' Loads the Patients table through OLE DB into the first grid and lets the user right-drag a block
''' of its cells into the second grid. A mouse-up on the first grid stores the selected range in cr
''' and its clip text in s, and shows the range in the text boxes. A right mouse-down starts a drag
''' carrying s. While dragging over the second grid, its selection follows the pointer, sized like
''' cr. On drop, s is pasted into that selection and the source range is deselected. The load event
''' seeds s and cr with cell (0,0), so a drag before any mouse-up carries that first cell.
''' </summary>
Public Class Form1
    ''' <summary>
    ''' Clip text of the last recorded selection in the first sheet; it is both the drag payload and
    ''' the text pasted on drop.
    ''' </summary>
    Private s As String
    ''' <summary>
    ''' Range of that selection; its row and column counts size the target selection in the second
    ''' sheet, and it is deselected in the first sheet after a drop.
    ''' </summary>
    Private cr As FarPoint.Win.Spread.Model.CellRange
    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Dim InstallDir As String

        ' Define connection string to the patients database
        Dim my_reg_key As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.ClassesRoot.OpenSubKey("FarPoint.Win.Spread\Common")
        ' When the key exists but the value is missing, GetValue returns the same default path
        ' used when the key is absent.
        If my_reg_key IsNot Nothing Then
            InstallDir = my_reg_key.GetValue("v52005", "\Program Files\FarPoint Technologies\Spread.WinForms.5.dotNet20\Common\").ToString()
            my_reg_key.Close()
        Else
            InstallDir = "\Program Files\FarPoint Technologies\Spread.WinForms.5.dotNet20\Common\"
        End If
        ' The file name is appended directly, so InstallDir must end with a backslash.
        Dim strConnection As String = "Provider=Microsoft.JET.OLEDB.4.0;data source= " & InstallDir & "Patients2000.mdb"
        Dim strSelect As String = "SELECT * FROM Patients"

        'Create connection to the database
        Dim dbConnection As New OleDb.OleDbConnection(strConnection)
        ' Create and fill the data set
        Dim cb As New DataSet
        Dim da As OleDb.OleDbDataAdapter = New OleDb.OleDbDataAdapter(strSelect, dbConnection)
        'The sheet will ajust to the text size in the cell when enter data.
        FpSpread1.ActiveSheet.DataAutoSizeColumns = True
        ' Fill opens the closed connection itself and closes it again afterwards.
        da.Fill(cb)
        ' To set the first table "Spread1" from the patient data
        FpSpread1.ActiveSheet.DataSource = cb
        'To set the FpSpread1 allow drag or drop
        FpSpread1.AllowDragDrop = True
        'To set the second table "Spread2"  allow drop
        FpSpread2.AllowDrop = True
        Label2.Text = ""
        Label3.Text = "在第一个表中选择一些单元格，然后移动鼠标指针到选择区域的边界直到指定的指针出现。按下鼠标右键拖拽到第二个表中。鼠标指针发生改变时，松开鼠标。然后，在第一个表中的选择文字将会出现在第二个表中"
        'To cell value ,from database
        cr = New FarPoint.Win.Spread.Model.CellRange(0, 0, 1, 1)
        s = FpSpread1.ActiveSheet.GetClip(0, 0, 1, 1)
    End Sub
    Private Sub FpSpread1_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles FpSpread1.DragDrop
        'Empty
    End Sub
    Private Sub FpSpread2_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles FpSpread2.DragDrop
        'paste selection
        Dim curRow, curCol, RowCount, ColCount As Integer
        curRow = cr.Row
        curCol = cr.Column
        RowCount = cr.RowCount
        ColCount = cr.ColumnCount
        Dim tmpCR As FarPoint.Win.Spread.Model.CellRange
        ' This is the range DragOver last selected; when none exists, nothing is pasted.
        tmpCR = FpSpread2.ActiveSheet.GetSelection(0)
        If tmpCR IsNot Nothing Then
            FpSpread2.ActiveSheet.SetClip(tmpCR.Row, tmpCR.Column, tmpCR.RowCount, tmpCR.ColumnCount, s)
        End If
        ' Only deselects the source block; its cell values in the first sheet are left unchanged.
        FpSpread1.ActiveSheet.RemoveSelection(cr.Row, cr.Column, cr.RowCount, cr.ColumnCount)
    End Sub
    Private Sub FpSpread2_DragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles FpSpread2.DragEnter
        'To set the type of the drop action is move drop.
        If e.Data.GetDataPresent(DataFormats.Text) Then
            e.Effect = DragDropEffects.Move
        End If
    End Sub
    Private Sub FpSpread2_DragOver(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles FpSpread2.DragOver
        'Allow destination cell
        Dim curRow As Integer
        Dim curCol As Integer
        Dim tarPT As Point
        curRow = cr.Row
        curCol = cr.Column
        Dim tarRow As Integer
        Dim tarCol As Integer
        tarRow = cr.RowCount
        tarCol = cr.ColumnCount
        ' DragEventArgs gives screen coordinates, so they are converted to the grid's client
        ' coordinates before the hit test.
        tarPT = Me.FpSpread2.PointToClient(New Point(e.X, e.Y))
        Dim tmpCR As FarPoint.Win.Spread.Model.CellRange
        tmpCR = Me.FpSpread2.GetCellFromPixel(0, 0, tarPT.X, tarPT.Y)

        ' Both counts are -1 when the pointer is not over a cell, for example over a header or
        ' empty space; the previous selection is then kept.
        If tmpCR.ColumnCount = -1 And tmpCR.RowCount = -1 Then
            Exit Sub
        End If
        'Remove old selection
        Dim tmpCR2 As FarPoint.Win.Spread.Model.CellRange
        tmpCR2 = FpSpread2.ActiveSheet.GetSelection(0)
        If tmpCR2 IsNot Nothing Then
            FpSpread2.ActiveSheet.RemoveSelection(tmpCR2.Row, tmpCR2.Column, tmpCR2.RowCount, tmpCR2.ColumnCount)
        End If
        'Add selection
        FpSpread2.ActiveSheet.AddSelection(tmpCR.Row, tmpCR.Column, tarRow, tarCol)
    End Sub
    Private Sub FpSpread1_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles FpSpread1.MouseDown
        'only allow right button to drag
        If e.Button = MouseButtons.Right Then
            ' DoDragDrop blocks until the drop completes or is cancelled.
            FpSpread1.DoDragDrop(s, DragDropEffects.Copy Or DragDropEffects.Move)
        End If
    End Sub
    Private Sub FpSpread1_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles FpSpread1.MouseUp

        Try
            'Get current selection 
            Dim sel As FarPoint.Win.Spread.Model.CellRange = FpSpread1.ActiveSheet.GetSelection(0)
            s = FpSpread1.ActiveSheet.GetClip(sel.Row, sel.Column, sel.RowCount, sel.ColumnCount)
            cr = sel
        Catch ex As Exception
            MessageBox.Show("You didn't make a selection!!")
            Exit Sub

        End Try
        TextBox1.Text = "Row[" & cr.Row.ToString & "] ,Col[" & cr.Column.ToString & "]"
        TextBox2.Text = "RowCount[" & cr.RowCount & "] ,ColumnCount[" & cr.ColumnCount & "]"
        Label2.Text = "行和列都是从 0 开始计数的。 上面的选择表示起始行，起始列， 选择的行数和选择的列数。"
    End Sub
End Class
