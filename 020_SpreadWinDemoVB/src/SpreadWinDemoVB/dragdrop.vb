Option Strict On
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.Model

Namespace SpreadWinDemoVB
Public Class dragDrop

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    '////////////////////////////////////////////////////////////////////////////////////////
    '     NOTE:  This demo is intended to show you how to use cut and past in your batch from
    '            one place to another in the spread. 
    '
    '            To illustrate this we have two spread sheets. The mouse events are setup such
    '            that you can hold down the right mouse button to drag select from one spread 
    '            object, than release the mouse button to drop it into another spread. 
    '
    '////////////////////////////////////////////////////////////////////////////////////////


    'In the mouse up procedure you will notice a 'CR' object, this is simply
    'a cell range. This is the 'index' that will be used when clicking and
    'selecting the what will be selected for the drag.

    Dim s As String
    ''' <summary>
    ''' cr and s are set only in FpSpread1_MouseUp, and both drag handlers read cr, so a selection
    ''' has to be made before any drag.
    ''' </summary>
    Dim cr As CellRange

    Dim i As Integer

    Private Sub dragDrop_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Turn on dragdrop for the first spread.
        FpSpread1.AllowDragDrop = True

        ' You must turn on AllowDrop for the second spread in order to allow dropping
        FpSpread2.AllowDrop = True

        ' Use the GetNWINDDataComplete method from the DataBinding class
        ' to fill the first spread with data
        ' this is dynamic data, so your spread must be set to DynamicColumns and DynamicRows
        FpSpread1.DataSource = DataBinding.GetNWINDDataComplete("Select CompanyName, ContactName, ContactTitle, Country from Customers")

    End Sub

    Private Sub FpSpread2_DragDrop(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles FpSpread2.DragDrop

        'This is where we select an area and drop it on the second sheet.
        'This method (SetClip) will attempt to set the spread from the clip
        'to drop into the first cell, and auto-expand until it reachs the end
        'of the data.

        Dim dr As CellRange 'Drop cell Range - use this to select where the drop takes place
        Dim row As Integer
        Dim column As Integer
        Dim rowCount As Integer
        Dim columnCount As Integer

        row = cr.Row
        column = cr.Column
        rowCount = cr.RowCount
        columnCount = cr.ColumnCount

        ' The paste goes to the selection set during DragOver, and the text comes from s as stored
        ' by MouseUp, not from e.Data.
        dr = FpSpread2.ActiveSheet.GetSelection(0)
        FpSpread2.ActiveSheet.SetClip(dr.Row, dr.Column, dr.RowCount, dr.ColumnCount, s)
        FpSpread1.ActiveSheet.RemoveSelection(cr.Row, cr.Column, cr.RowCount, cr.ColumnCount)

    End Sub

    Private Sub FpSpread2_DragEnter(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles FpSpread2.DragEnter
        ' Any other data leaves Effect at None, so WinForms does not raise DragDrop for it.
        If e.Data.GetDataPresent(DataFormats.Text) Then
            e.Effect = DragDropEffects.Move
        End If


    End Sub

    ''' <summary>
    ''' The dragged text is whatever the last MouseUp stored, not the selection under the pointer
    ''' now.
    ''' </summary>
    Private Sub FpSpread1_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles FpSpread1.MouseDown
        ' We will be using the right mouse button to control drag selection
        ' You only need this if statement if you want to use the right mouse button for
        ' your drag and drop control, if not just remove the 'if' statement
        If e.Button = Windows.Forms.MouseButtons.Right AndAlso s IsNot Nothing Then

            ' Notice that I am 'Copying' the text, I'm not physically moving the text. Although
            ' you will notice when you do the drop, it is replaced with spaces
            FpSpread1.DoDragDrop(CType(s, Object), DragDropEffects.Copy Or DragDropEffects.Move)
        End If


    End Sub

    Private Sub FpSpread1_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles FpSpread1.MouseUp

        ' The is where mouse events are handled for selection.
        ' On the 'MouseUp' you will notice we get the active selection, and get the cliped
        ' text for that selection.

        Try
            ' On failure the text boxes keep the previous block, and if only GetClip throws, cr
            ' has already moved to the new selection while s keeps the old text.
            cr = FpSpread1.ActiveSheet.GetSelection(0)
            s = FpSpread1.ActiveSheet.GetClip(cr.Row, cr.Column, cr.RowCount, cr.ColumnCount)
        Catch ex As Exception
            MessageBox.Show("You didn't make a selection!!")
            Exit Sub
        End Try

        ' Indexes are zero-based, so the second row and third column show as Row[1] ,Col[2].
        Me.TextBox1.Text = "Row[" & cr.Row.ToString & "] ,Col[" & cr.Column.ToString & "]"
        Me.TextBox2.Text = "RowCount[" & cr.RowCount & "] ,ColumnCount[" & cr.ColumnCount & "]"

        Me.Label4.Text = "行和列都是从0开始计数的。上面的选择表示起始行，起始列，选择的行数和选择的列数。"

    End Sub

    Private Sub FpSpread2_DragOver(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles FpSpread2.DragOver

        ' The drag over is where we must select the target area before the drop
        ' The drag and drop does not automatically call for a re-paint of the form.
        ' So when we move the selection highlight, you really do not see the repaint but
        ' it is happening in the background. If you move your mouse over the form you will
        ' see the selection highlight move.

        Dim dr As CellRange ' drop cell range
        Dim row As Integer
        Dim column As Integer
        Dim p As Point
        Dim cellR As CellRange

        If cr Is Nothing Then
            e.Effect = DragDropEffects.None
            Exit Sub
        End If


        Dim rowCount As Integer
        Dim columnCount As Integer

        row = cr.Row
        column = cr.Column
        rowCount = cr.RowCount
        columnCount = cr.ColumnCount

        ' DragEventArgs gives screen coordinates, but GetCellFromPixel needs coordinates relative
        ' to FpSpread2.
        p = FpSpread2.PointToClient(New Point(e.X, e.Y))

        ' A row or column count of -1 means the pointer is not over a cell, and the target
        ' selection is then left unchanged.
        cellR = FpSpread2.GetCellFromPixel(0, 0, p.X, p.Y)

        If cellR.ColumnCount <> -1 And cellR.RowCount <> -1 Then

            dr = FpSpread2.ActiveSheet.GetSelection(0)
            If Not dr Is Nothing Then
                ' The old highlight is removed first, so the drop handler's GetSelection(0) reads
                ' the block placed here.
                FpSpread2.ActiveSheet.RemoveSelection(dr.Row, dr.Column, dr.RowCount, dr.ColumnCount)
            End If

            ' The target block takes its size from the source selection and its top-left corner
            ' from the cell under the pointer. Dragging a 3-row by 2-column block over cell (1,4)
            ' selects rows 1 to 3 and columns 4 to 5.
            FpSpread2.ActiveSheet.AddSelection(cellR.Row, cellR.Column, rowCount, columnCount)
        End If


    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        'To reset the spread just call reset() and clear the spreadsheet
        Me.FpSpread2.Reset()

        'DO NOT FORGET to turn on AllowDrop again
        FpSpread2.AllowDrop = True
    End Sub


End Class
End Namespace
