' Demonstrates the members of the active sheet's selection model through a menu, one menu item per
' member. Each click handler fetches FpSpread1.ActiveSheet.Models.Selection, casts it to
' BaseSheetSelectionModel, calls a single member with fixed row and column numbers, and writes any
' result as text to ListBox1. The sheet's selection is the only state the handlers share, so each
' result depends on earlier clicks unless the handler first calls SetSelection. The model field
' links to the Changed event only after MenuItem23 has run, and MenuItem24 resets the spread and
' clears the output list.
Imports FarPoint.Win.Spread.Model


Public Class BaseSheetSelectionModelForm

    ''' <summary>
    ''' Declared WithEvents so the Handles model.Changed clause on FpSpread1_SelectionModelChanged
    ''' subscribes whenever this field is assigned; it stays Nothing, with no subscription, until
    ''' MenuItem23 is clicked.
    ''' </summary>
    Friend WithEvents model As FarPoint.Win.Spread.Model.BaseSheetSelectionModel

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
    End Sub

    Private Sub MenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem2.Click
        'Add selection  
        Dim s As BaseSheetSelectionModel
        ' CType throws InvalidCastException if the sheet's selection model does not derive from
        ' BaseSheetSelectionModel, and every handler below repeats this cast.
        s = CType(FpSpread1.ActiveSheet.Models.Selection, BaseSheetSelectionModel) 'does not work for CheckModel   
        ' The arguments follow the same row, column, row count, column count order that
        ' RemoveSelection is given from a CellRange further down.
        s.AddSelection(0, 0, 3, 4)
    End Sub

    Private Sub MenuItem3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem3.Click
        'ClearSelection
        Dim s As BaseSheetSelectionModel
        s = CType(FpSpread1.ActiveSheet.Models.Selection, BaseSheetSelectionModel) 'does not work for CheckModel   
        s.ClearSelection()
    End Sub

    Private Sub MenuItem4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem4.Click
        'ExtendSelection

        Dim s As BaseSheetSelectionModel
        s = CType(FpSpread1.ActiveSheet.Models.Selection, BaseSheetSelectionModel) 'does not work for CheckModel   
        s.ExtendSelection(4, 5)
    End Sub

    Private Sub MenuItem5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem5.Click
        'GetEnumerator        
        Dim s As BaseSheetSelectionModel
        s = CType(FpSpread1.ActiveSheet.Models.Selection, BaseSheetSelectionModel) 'does not work for CheckModel   
        ' Only the first MoveNext is shown, so the list gets True when the selection holds at
        ' least one range and False when it is empty, following IEnumerator rules.
        ListBox1.Items.Add(s.GetEnumerator.MoveNext.ToString)
    End Sub

    Private Sub MenuItem6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem6.Click
        'IsAnyCellInColumnSelected
        Dim s As BaseSheetSelectionModel
        Dim b As Boolean
        s = CType(FpSpread1.ActiveSheet.Models.Selection, BaseSheetSelectionModel) 'does not work for CheckModel   
        ' Both this check and the row check in the next handler use index 2, so with the range
        ' AddSelection adds (rows 0 to 2, columns 0 to 3) either one is expected to report True.
        b = s.IsAnyCellInColumnSelected(2)
        ListBox1.Items.Add(b.ToString)
    End Sub

    Private Sub MenuItem7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem7.Click
        'IsAnyCellInRowSelected
        Dim s As BaseSheetSelectionModel
        Dim b As Boolean
        s = CType(FpSpread1.ActiveSheet.Models.Selection, BaseSheetSelectionModel) 'does not work for CheckModel   
        b = s.IsAnyCellInRowSelected(2)
        ListBox1.Items.Add(b.ToString)
    End Sub

    Private Sub MenuItem8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem8.Click
        'IsEmpty
        Dim s As BaseSheetSelectionModel
        Dim b As Boolean
        s = CType(FpSpread1.ActiveSheet.Models.Selection, BaseSheetSelectionModel) 'does not work for CheckModel   
        b = s.IsEmpty()
        ListBox1.Items.Add(b.ToString)
    End Sub

    Private Sub MenuItem9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem9.Click
        'IsSelected
        Dim s As BaseSheetSelectionModel
        Dim b As Boolean
        s = CType(FpSpread1.ActiveSheet.Models.Selection, BaseSheetSelectionModel) 'does not work for CheckModel   
        ' Checks a single cell, row 1 and column 1, against the current selection.
        b = s.IsSelected(1, 1)
        ListBox1.Items.Add(b.ToString)
    End Sub

    Private Sub MenuItem10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem10.Click
        'RemoveSelection
        Dim s As BaseSheetSelectionModel
        Dim cr As CellRange
        s = CType(FpSpread1.ActiveSheet.Models.Selection, BaseSheetSelectionModel) 'does not work for CheckModel   
        ' Reads the first selected range from the sheet and removes that same range through the
        ' model; the Nothing check skips the removal when the sheet returns no range.
        cr = Me.FpSpread1.ActiveSheet.GetSelection((0))
        If cr IsNot Nothing Then
            s.RemoveSelection(cr.Row, cr.Column, cr.RowCount, cr.ColumnCount)
        End If

    End Sub

    Private Sub MenuItem11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem11.Click
        'SetAnchor
        Dim s As BaseSheetSelectionModel
        s = CType(FpSpread1.ActiveSheet.Models.Selection, BaseSheetSelectionModel) 'does not work for CheckModel   
        ' The anchor is set first so that ExtendSelection stretches the selection from cell (1,1)
        ' to (3,3), not from an anchor left over from earlier clicks.
        s.SetAnchor(1, 1)
        s.ExtendSelection(3, 3)
    End Sub

    Private Sub MenuItem12_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem12.Click
        'SetSelection
        Dim s As BaseSheetSelectionModel
        s = CType(FpSpread1.ActiveSheet.Models.Selection, BaseSheetSelectionModel) 'does not work for CheckModel   
        s.SetSelection(0, 0, 3, 3)

    End Sub

    Private Sub MenuItem14_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem14.Click
        'AnchorColumn
        Dim s As BaseSheetSelectionModel
        Dim i As Integer
        s = CType(FpSpread1.ActiveSheet.Models.Selection, BaseSheetSelectionModel) 'does not work for CheckModel   
        ' SetSelection runs before each property is read so the value shown comes from a known
        ' range, not from whatever the user selected last.
        s.SetSelection(0, 0, 3, 3)
        i = s.AnchorColumn
        ListBox1.Items.Add(i.ToString)
    End Sub

    Private Sub MenuItem15_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem15.Click
        'AnchorRow
        Dim s As BaseSheetSelectionModel
        Dim i As Integer
        s = CType(FpSpread1.ActiveSheet.Models.Selection, BaseSheetSelectionModel) 'does not work for CheckModel   
        s.SetSelection(0, 0, 3, 3)
        i = s.AnchorRow
        ListBox1.Items.Add(i.ToString)
    End Sub

    Private Sub MenuItem16_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem16.Click
        'Count
        Dim s As BaseSheetSelectionModel
        Dim i As Integer
        s = CType(FpSpread1.ActiveSheet.Models.Selection, BaseSheetSelectionModel) 'does not work for CheckModel   
        s.SetSelection(0, 0, 3, 3)
        i = s.Count
        ListBox1.Items.Add(i.ToString)
    End Sub

    Private Sub MenuItem17_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem17.Click
        'Item 
        Dim s As BaseSheetSelectionModel
        Dim i As CellRange
        s = CType(FpSpread1.ActiveSheet.Models.Selection, BaseSheetSelectionModel) 'does not work for CheckModel   
        s.SetSelection(0, 0, 3, 3)
        ' Index 0 is the first range in the model; CellRange.ToString provides the text placed in
        ' the list.
        i = s.Item(0)
        ListBox1.Items.Add(i.ToString)
    End Sub

    Private Sub MenuItem18_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem18.Click
        'LeadColumn
        Dim s As BaseSheetSelectionModel
        Dim i As Integer
        Dim j As Integer
        s = CType(FpSpread1.ActiveSheet.Models.Selection, BaseSheetSelectionModel) 'does not work for CheckModel   
        s.SetSelection(0, 0, 3, 3)
        ' The lead column is added to the list before the lead row, so two lines appear per click.
        i = s.LeadColumn
        j = s.LeadRow
        ListBox1.Items.AddRange(New Object() {i.ToString, j.ToString})
    End Sub

    Private Sub MenuItem20_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem20.Click
        'SelectionPolicy
        Dim s As BaseSheetSelectionModel
        s = CType(FpSpread1.ActiveSheet.Models.Selection, BaseSheetSelectionModel) 'does not work for CheckModel   
        ' The policy is set from a raw integer converted to the SelectionPolicy enum, not from a
        ' named member.
        s.SelectionPolicy = CType(2, SelectionPolicy)
    End Sub

    Private Sub MenuItem21_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem21.Click
        'SelectionUnit
        Dim s As BaseSheetSelectionModel
        s = CType(FpSpread1.ActiveSheet.Models.Selection, BaseSheetSelectionModel) 'does not work for CheckModel   
        ' The same integer-to-enum conversion as above, here for SelectionUnit.
        s.SelectionUnit = CType(3, SelectionUnit)
    End Sub

    Private Sub MenuItem23_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem23.Click
        'Changed
        model = CType(Me.FpSpread1.ActiveSheet.Models.Selection, BaseSheetSelectionModel)
        model.SetSelection(0, 0, 2, 2)
        'The following event handler will fire
    End Sub

    ''' <summary>
    ''' Runs for Changed events raised by the model stored in the field; before MenuItem23 has been
    ''' clicked no model is attached, so selection changes write nothing.
    ''' </summary>
    Private Sub FpSpread1_SelectionModelChanged(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.Model.SheetSelectionModelEventArgs) Handles model.Changed
        ListBox1.Items.Add("Changed Event Fired")
    End Sub

    Private Sub MenuItem24_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem24.Click
        ' Resetting the spread and clearing the list lets the next demonstration start from empty
        ' output.
        FpSpread1.Reset()
        ListBox1.Items.Clear()
    End Sub

    Private Sub MenuItem19_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem19.Click
        'LeadRow
        Dim s As BaseSheetSelectionModel
        Dim i As Integer
        Dim j As Integer
        s = CType(FpSpread1.ActiveSheet.Models.Selection, BaseSheetSelectionModel) 'does not work for CheckModel   
        s.SetSelection(0, 0, 3, 3)
        ' Writes the same two values as MenuItem18, lead column first and then lead row.
        i = s.LeadColumn
        j = s.LeadRow
        ListBox1.Items.AddRange(New Object() {i.ToString, j.ToString})
    End Sub

    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub
End Class
