' Demonstrates drop-down list cells in a spreadsheet control: each menu handler builds a fresh
' ComboBoxCellType, sets a different mix of options, and assigns it to a column range, a single
' column or one cell of the active sheet. The handlers share no state besides the FpSpread1
' control, so they can be clicked in any order and the last assignment to a given range wins. A
' reset handler returns the control to its defaults, and two handlers go on to change the combo's
' items after a yes/no prompt.
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.CellType

Partial Public Class ComboBoxForm

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' All arrow keys are accepted and the text part is not editable, so the user picks one of the
    ''' five items. The background picture comes from a path relative to the working directory, and
    ''' Image.FromFile throws if the file is missing there, before any cell type is assigned.
    ''' </summary>
    Private Sub MenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem2.Click
        Dim combo As New ComboBoxCellType
        combo.Items = New String() {"One", "Two", "Three", "Four", "Five"}
        combo.AcceptsArrowKeys = FarPoint.Win.SuperEdit.AcceptsArrowKeys.AllArrows
        combo.BackgroundImage = New FarPoint.Win.Picture(Image.FromFile("..\bin\skybg.gif"))
        combo.Editable = False
        FpSpread1.ActiveSheet.Columns(0, 2).CellType = combo
    End Sub

    ''' <summary>
    ''' Single-character auto-search lets a typed key move to a matching item, while Editable is
    ''' left at its default.
    ''' </summary>
    Private Sub MenuItem3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem3.Click
        Dim combo As New ComboBoxCellType
        combo.Items = New String() {"One", "Two", "Three", "Four", "Five"}
        combo.AutoSearch = FarPoint.Win.AutoSearch.SingleCharacter
        combo.BackgroundImage = New FarPoint.Win.Picture(Image.FromFile("..\bin\skybg.gif"))
        FpSpread1.ActiveSheet.Columns(0, 2).CellType = combo


    End Sub

    ''' <summary>
    ''' Uses the same settings as the MenuItem3 handler, loading a new copy of the image on each
    ''' click.
    ''' </summary>
    Private Sub MenuItem4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem4.Click
        Dim combo As New ComboBoxCellType
        combo.Items = New String() {"One", "Two", "Three", "Four", "Five"}
        combo.AutoSearch = FarPoint.Win.AutoSearch.SingleCharacter
        combo.BackgroundImage = New FarPoint.Win.Picture(Image.FromFile("..\bin\skybg.gif"))
        FpSpread1.ActiveSheet.Columns(0, 2).CellType = combo

    End Sub

    ''' <summary>
    ''' Combines single-character auto-search with a non-editable text part and no background
    ''' picture.
    ''' </summary>
    Private Sub MenuItem5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem5.Click
        Dim combo As New ComboBoxCellType
        combo.Items = New String() {"One", "Two", "Three", "Four", "Five"}
        combo.AutoSearch = FarPoint.Win.AutoSearch.SingleCharacter
        combo.Editable = False
        FpSpread1.ActiveSheet.Columns(0, 2).CellType = combo

    End Sub

    Private Sub MenuItem6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem6.Click
        Dim combo As New ComboBoxCellType
        combo.Items = New String() {"One", "Two", "Three", "Four", "Five"}
        combo.AutoSearch = FarPoint.Win.AutoSearch.SingleCharacter
        combo.Editable = False
        FpSpread1.ActiveSheet.Columns(0, 2).CellType = combo

    End Sub

    ''' <summary>
    ''' A separate ListBox supplies the drop-down rows while Items holds three empty strings, so
    ''' both collections have three entries. Only column 0 gets this cell type.
    ''' </summary>
    Private Sub MenuItem7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem7.Click
        Dim combo As New ComboBoxCellType
        Dim list As New ListBox
        combo.Items = New String() {"", "", ""}
        list.Items.AddRange(New Object() {"One", "Two", "Three"})
        combo.ListControl = list

        FpSpread1.ActiveSheet.Columns(0).CellType = combo
    End Sub

    ''' <summary>
    ''' An 8 for ListOffset is the only change from the MenuItem7 handler.
    ''' </summary>
    Private Sub MenuItem8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem8.Click
        Dim combo As New ComboBoxCellType
        Dim list As New ListBox
        combo.Items = New String() {"", "", ""}
        list.Items.AddRange(New Object() {"One", "Two", "Three"})
        combo.ListControl = list
        combo.ListOffset = 8

        FpSpread1.ActiveSheet.Columns(0).CellType = combo
    End Sub

    Private Sub MenuItem9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem9.Click
        Dim combo As New ComboBoxCellType
        Dim list As New ListBox
        combo.Items = New String() {"", "", ""}
        list.Items.AddRange(New Object() {"One", "Two", "Three"})
        combo.ListControl = list
        combo.ListOffset = 8
        ' Sets the list width to 90 and caps the dropped rows at 2, so with three list entries one
        ' row is out of view until scrolled.
        combo.ListWidth = 90
        combo.MaxDrop = 2

        FpSpread1.ActiveSheet.Columns(0).CellType = combo

    End Sub

    ''' <summary>
    ''' Repeats the MenuItem9 configuration option for option.
    ''' </summary>
    Private Sub MenuItem10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem10.Click
        Dim combo As New ComboBoxCellType
        Dim list As New ListBox
        combo.Items = New String() {"", "", ""}
        list.Items.AddRange(New Object() {"One", "Two", "Three"})
        combo.ListControl = list
        combo.ListOffset = 8
        combo.ListWidth = 90
        combo.MaxDrop = 2

        FpSpread1.ActiveSheet.Columns(0).CellType = combo

    End Sub

    ''' <summary>
    ''' Resets FpSpread1 to its default state, so cell types set by the other handlers no longer
    ''' apply.
    ''' </summary>
    Private Sub MenuItem11_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem11.Click
        FpSpread1.Reset()
    End Sub

    Private Sub MenuItem12_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem12.Click
        Dim combo As New ComboBoxCellType
        Dim list As New ListBox
        combo.Items = New String() {"", "", ""}
        list.Items.AddRange(New Object() {"One", "Two", "Three"})
        ' Right list alignment is the only setting added to the MenuItem9 configuration.
        combo.ListAlignment = FarPoint.Win.ListAlignment.Right
        combo.ListControl = list
        combo.ListOffset = 8
        combo.ListWidth = 90
        combo.MaxDrop = 2

        FpSpread1.ActiveSheet.Columns(0).CellType = combo
    End Sub

    Private Sub MenuItem13_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem13.Click
        Dim combo As New ComboBoxCellType
        Dim list As New ListBox
        combo.Items = New String() {"One", "Two", "Three", "Four", "Five"}
        combo.AutoSearch = FarPoint.Win.AutoSearch.SingleCharacter
        combo.Editable = False
        Me.FpSpread1.ActiveSheet.Cells(0, 0).CellType = combo
        ' Clear runs on the combo only after it has been assigned to cell (0, 0), and only when
        ' the user answers Yes. Answering No leaves all five items in place.
        Dim result As DialogResult = MessageBox.Show("是否清除项目?", "清除", MessageBoxButtons.YesNo)
        If result = DialogResult.Yes Then
            combo.Clear()
        End If
    End Sub

    Private Sub MenuItem14_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem14.Click
        Dim combo As New ComboBoxCellType
        Dim list As New ListBox
        combo.Items = New String() {"One", "Two", "Three", "Four", "Five"}
        combo.Editable = False
        Me.FpSpread1.ActiveSheet.Cells(0, 0).CellType = combo
        Dim result As DialogResult = MessageBox.Show("是否移除项目?", "移除", MessageBoxButtons.YesNo)
        If result = DialogResult.Yes Then
            ' Removes the entry at index 2 of the five items, and only when the user answers Yes.
            combo.RemoveItem(2)
        End If
    End Sub
End Class
