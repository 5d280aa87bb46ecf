Imports System.Collections.Generic
Imports System.Reflection
Imports FarPoint.Win.Spread

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' The jobs of Form1 over Common/Patients2000.sql (found through ./start --settings): a block of
''' patients selected in the first grid is dragged with the right button into the second.
''' </summary>
Public Class Form1Tests
    Implements IDisposable

    ''' <summary>
    ''' xUnit builds a new instance for each fact, so every test gets a fresh form that is shown in
    ''' the constructor and disposed in Dispose.
    ''' </summary>
    Private ReadOnly form As New Form1()
    Private ReadOnly source As FpSpread
    Private ReadOnly target As FpSpread

    Public Sub New()
        form.Show()
        Application.DoEvents()
        ' The grids are read after Show, so the form's controls already exist and belong to this
        ' test's form.
        source = Member(Of FpSpread)("FpSpread1")
        target = Member(Of FpSpread)("FpSpread2")
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        form.Dispose()
    End Sub

    Private Function Member(Of T)(ByVal name As String) As T
        ' Only non-public properties are looked up; a name that is not a property makes
        ' GetProperty return Nothing and the call throw.
        Return CType(GetType(Form1).GetProperty(name, BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(form), T)
    End Function

    Private Shared Sub Raise(ByVal control As Control, ByVal method As String, ByVal e As EventArgs)
        GetType(Control).GetMethod(method, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(control, New Object() {e})
    End Sub

    ''' <summary>
    ''' The centre of a cell in viewport (0, 0), in the grid's own pixel coordinates.
    ''' </summary>
    Private Shared Function Middle(ByVal spread As FpSpread, ByVal row As Integer, ByVal column As Integer) As Point
        Dim cell As Rectangle = spread.GetCellRectangle(0, 0, row, column)
        Return New Point(cell.X + cell.Width \ 2, cell.Y + cell.Height \ 2)
    End Function

    ''' <summary>A left-button drag over the first grid from one cell to another.</summary>
    Private Sub SelectBlock(ByVal row As Integer, ByVal column As Integer, ByVal row2 As Integer, ByVal column2 As Integer)
        ' A press at the centre of the first cell, a move with the left button held (0 clicks),
        ' and a release over the second cell make the grid select the block between them; either
        ' corner may come first.
        Dim from As Point = Middle(source, row, column)
        Dim [to] As Point = Middle(source, row2, column2)
        Raise(source, "OnMouseDown", New MouseEventArgs(MouseButtons.Left, 1, from.X, from.Y, 0))
        Raise(source, "OnMouseMove", New MouseEventArgs(MouseButtons.Left, 0, [to].X, [to].Y, 0))
        Raise(source, "OnMouseUp", New MouseEventArgs(MouseButtons.Left, 1, [to].X, [to].Y, 0))
    End Sub

    ''' <summary>Runs an action and closes the message boxes it shows, returning their texts.</summary>
    Private Shared Function MessagesOf(ByVal action As Action) As List(Of String)
        Dim shown As New List(Of String)
        ' A Windows Forms timer ticks on the UI thread even while MessageBox.Show is running its
        ' modal loop, so the tick can close a box that is blocking action. Disposing the timer at
        ' the end of Using stops any further ticks.
        Using timer As New Timer() With {.Interval = 50}
            AddHandler timer.Tick,
                Sub(sender, e)
                    ' The open forms are copied to a list first, because closing one changes
                    ' Application.OpenForms while the loop is walking it.
                    For Each open As Form In New List(Of Form)(Application.OpenForms.Cast(Of Form)())
                        If open.GetType().Name = "MessageBoxForm" Then
                            ' The box is recognised by its type name, and its text is read from a
                            ' private field before it closes.
                            shown.Add(CStr(open.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(open)))
                            open.Close()
                        End If
                    Next
                End Sub
            timer.Start()
            action()
        End Using
        Return shown
    End Function

    <Fact>
    Public Sub SelectingABlockShowsItsStartAndSize()
        ' The block from (1, 0) to (3, 2) starts at row 1, column 0 and spans three rows and three
        ' columns.
        SelectBlock(1, 0, 3, 2)
        Assert.Equal("Row[1] ,Col[0]", Member(Of TextBox)("TextBox1").Text)
        Assert.Equal("RowCount[3] ,ColumnCount[3]", Member(Of TextBox)("TextBox2").Text)
    End Sub

    <Fact>
    Public Sub AMouseUpWithNoSelectionSaysSo()
        ' A release at (5, 5) with no press or drag before it leaves the grid with nothing
        ' selected.
        Dim shown As List(Of String) = MessagesOf(Sub() Raise(source, "OnMouseUp", New MouseEventArgs(MouseButtons.Left, 1, 5, 5, 0)))
        Assert.Equal(New String() {"You didn't make a selection!!"}, shown)
        ' No selection means the start box is not filled.
        Assert.Equal("", Member(Of TextBox)("TextBox1").Text)
    End Sub

    <Fact>
    Public Sub DroppingTheBlockOnTheSecondGridPastesItThereAndClearsTheSource()
        ' The drag runs upward, from (4, 0) to (2, 1), so the selected block is rows 2 to 4 and
        ' columns 0 and 1, three rows by two columns.
        SelectBlock(4, 0, 2, 1)
        ' The text the form's right-button MouseDown hands to DoDragDrop.
        Dim dragged As String = CStr(GetType(Form1).GetField("s", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(form))
        Dim data As New DataObject(DataFormats.Text, dragged)
        ' DragEventArgs carries screen coordinates, so the centre of target cell (5, 3) is
        ' converted with PointToScreen.
        Dim over As Point = target.PointToScreen(Middle(target, 5, 3))
        ' Copy and Move are both allowed, and the key state is 0, which means no key or button is
        ' held.
        Dim drag As New DragEventArgs(data, 0, over.X, over.Y, DragDropEffects.Copy Or DragDropEffects.Move, DragDropEffects.None)
        Raise(target, "OnDragEnter", drag)
        ' On DragEnter, the form picks Move from the effects it is offered.
        Assert.Equal(DragDropEffects.Move, drag.Effect)
        Raise(target, "OnDragOver", drag)
        Raise(target, "OnDragDrop", drag)

        Dim pasted As SheetView = target.ActiveSheet
        ' The paste is anchored at the cell under the drop. The three rows land in rows 5 to 7 and
        ' the two columns in columns 3 and 4, so row 8 and column 5 stay empty.
        Assert.Equal("Carver", pasted.Cells(5, 3).Text)
        Assert.Equal("Cora", pasted.Cells(5, 4).Text)
        Assert.Equal("Ellison", pasted.Cells(7, 3).Text)
        Assert.Equal("Eve", pasted.Cells(7, 4).Text)
        Assert.Equal("", pasted.Cells(8, 3).Text)
        Assert.Equal("", pasted.Cells(5, 5).Text)
        ' After a move, the first grid has no selection left.
        Assert.Null(source.ActiveSheet.GetSelection(0))
    End Sub
End Class
