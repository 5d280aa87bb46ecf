Imports System.Collections.Generic
Imports System.Reflection
Imports FarPoint.Win.Spread

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Form1 adds one of its own Spread* controls to the active cell for each choice of ComboBox2,
''' lists it, and takes the listed controls out of the grid when another sheet is shown.
''' </summary>
Public Class Form1Tests
    Implements IDisposable

    ''' <summary>
    ''' xUnit builds a new Form1Tests for each test, so each test starts from its own Form1, which
    ''' Dispose frees again.
    ''' </summary>
    Private ReadOnly form As New Form1()
    Private ReadOnly spread As FpSpread
    Private ReadOnly chooser As ComboBox

    Public Sub New()
        ' Showing the form and pumping messages creates its handles and runs its Load handling
        ' before the grid and the combo are read.
        form.Show()
        Application.DoEvents()
        spread = Member(Of FpSpread)("FpSpread1")
        chooser = Member(Of ComboBox)("ComboBox2")
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        form.Dispose()
    End Sub

    Private Function Member(Of T)(ByVal name As String) As T
        ' Reads a non-public instance property of Form1 by name. A wrong name makes GetProperty
        ' return Nothing, and this line then throws.
        Return CType(GetType(Form1).GetProperty(name, BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(form), T)
    End Function

    ''' <summary>Clicks a cell, then picks a control type in ComboBox2; returns the control added.</summary>
    Private Function AddTo(ByVal row As Integer, ByVal column As Integer, ByVal choice As Integer) As Control
        ' This is the cell's rectangle in the grid's first row and column viewport. The click
        ' lands five pixels inside its top-left corner, clear of the cell border.
        Dim cell As Rectangle = spread.GetCellRectangle(0, 0, row, column)
        Dim click As New MouseEventArgs(MouseButtons.Left, 1, cell.X + 5, cell.Y + 5, 0)
        ' OnMouseDown is protected, so it is called through reflection to make the cell active
        ' without real mouse input.
        GetType(Control).GetMethod("OnMouseDown", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(spread, New Object() {click})
        Dim before As New List(Of Control)(spread.Controls.Cast(Of Control)())
        ' Clearing the selection first makes the next line raise SelectedIndexChanged even when
        ' choice equals the index picked last time.
        chooser.SelectedIndex = -1
        chooser.SelectedIndex = choice
        spread.Refresh()
        ' Single throws unless exactly one control is new since the snapshot, so every call also
        ' checks that one choice adds exactly one control.
        Return spread.Controls.Cast(Of Control)().Single(Function(c) Not before.Contains(c))
    End Function

    <Fact>
    Public Sub EachChoiceAddsItsControlOverTheActiveCellAndListsIt()
        Dim expected() As Type = {GetType(SpreadTextBox), GetType(SpreadComboBox), GetType(SpreadButton),
                                  GetType(SpreadRadioButton), GetType(SpreadPropertyGrid), GetType(SpreadCheckBox)}
        Dim listed As ListBox = Member(Of ListBox)("ListBox1")
        For choice As Integer = 0 To 5
            ' Rows 0 to 5 differ for each choice while the columns cycle 0, 1, 2. Choice 4, for
            ' instance, lands on row 4, column 1.
            Dim added As Control = AddTo(choice, choice Mod 3, choice)
            Assert.IsType(expected(choice), added)
            ' Mono keeps single-line text and combo boxes at their font's height, so the height is
            ' only bounded by the cell's.
            Dim cell As Rectangle = spread.GetCellRectangle(0, 0, choice, choice Mod 3)
            Assert.Equal(cell.Location, added.Location)
            Assert.Equal(cell.Width, added.Width)
            Assert.InRange(added.Height, 1, cell.Height)
            Assert.True(added.Visible)
            ' Each pass adds one list entry, so the entry at index choice belongs to this control.
            Assert.Equal("添加: " & added.Name, listed.Items(choice))
        Next
        Dim grid As SpreadPropertyGrid = spread.Controls.OfType(Of SpreadPropertyGrid)().Single()
        ' Choice 4 is the only property grid added, and its SelectedObject must be a Cell.
        Assert.IsType(GetType(Cell), grid.SelectedObject)
    End Sub

    <Fact>
    Public Sub UsingTheControlsChangesTheirColours()
        Dim text As TextBox = CType(AddTo(0, 0, 0), TextBox)
        text.Text = "typed"
        Assert.Equal(Color.Beige, text.BackColor)

        Dim combo As ComboBox = CType(AddTo(1, 0, 1), ComboBox)
        combo.SelectedIndex = 2
        Assert.Equal(Color.Orange, combo.BackColor)

        Dim button As Button = CType(AddTo(2, 0, 2), Button)
        button.PerformClick()
        Assert.Equal(Color.Red, button.BackColor)

        Dim radio As RadioButton = CType(AddTo(3, 0, 3), RadioButton)
        radio.Checked = True
        Assert.Equal(Color.Plum, radio.BackColor)

        ' Choice 5 is the check box, since choice 4 is the property grid. It goes on row 4.
        Dim check As CheckBox = CType(AddTo(4, 0, 5), CheckBox)
        check.CheckState = CheckState.Checked
        Assert.Equal(Color.Green, check.BackColor)
        check.CheckState = CheckState.Unchecked
        Assert.Equal(Color.Coral, check.BackColor)
    End Sub

    <Fact>
    Public Sub SwitchingSheetsRemovesTheListedControls()
        Dim first As Control = AddTo(1, 1, 0)
        Dim second As Control = AddTo(2, 2, 2)

        ' Showing sheet 1 is what takes the listed controls out of the grid.
        spread.ActiveSheetIndex = 1

        Assert.DoesNotContain(first, spread.Controls.Cast(Of Control)())
        Assert.DoesNotContain(second, spread.Controls.Cast(Of Control)())
        spread.ActiveSheetIndex = 0
        spread.Refresh()
        ' Going back to sheet 0 does not bring them back: the first control stays without a
        ' parent.
        Assert.Null(first.Parent)
    End Sub
End Class
