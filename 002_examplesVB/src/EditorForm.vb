''' <summary>
''' Puts a custom check-box editor on the first cell of the active sheet. The nested editor
''' implements the Spread IEditor contract around one check box. The spread asks the editor for that
''' control and loads the cell's value into it through SetEditorValue. When editing ends it reads
''' back the box's CheckState, so the cell ends up holding a CheckState value rather than a Boolean.
''' Because the box is Shared, every editor instance and every form of this class use the same
''' control and the same state.
''' </summary>
Public Class EditorForm

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
    End Sub

    ''' <summary>
    ''' Created once for the class and used both as the editor control and as the sender of the
    ''' editing events.
    ''' </summary>
    Private Shared ck As New CheckBox

    Private Sub MenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem1.Click

        ' Each click installs a new myEditor, but all of them wrap the same shared box, so its
        ' state carries over between edits.
        FpSpread1.ActiveSheet.Cells(0, 0).Editor = New myEditor
        MessageBox.Show("使第一个单元格进入编辑模式，会显示自定义编辑器。")

    End Sub


    'Creation of a simple Editor in VB.NET

    Public Class myEditor
        Implements FarPoint.Win.Spread.CellType.IEditor

        Public Event EditingStopped(ByVal sender As Object, ByVal e As System.EventArgs) Implements FarPoint.Win.Spread.CellType.IEditor.EditingStopped
        Public Event EditingCancelled(ByVal sender As Object, ByVal e As System.EventArgs) Implements FarPoint.Win.Spread.CellType.IEditor.EditingCanceled

        Public Function StopEditing() As Boolean Implements FarPoint.Win.Spread.CellType.IEditor.StopEditing
            ' The sender is the shared check box, not the editor instance.
            RaiseEvent EditingStopped(ck, EventArgs.Empty)
        End Function

        Public Sub CancelEditing() Implements FarPoint.Win.Spread.CellType.IEditor.CancelEditing
            RaiseEvent EditingCancelled(ck, EventArgs.Empty)
        End Sub

        Public Function IsReservedKey(ByVal e As System.Windows.Forms.KeyEventArgs) As Boolean Implements FarPoint.Win.Spread.CellType.IEditor.IsReservedKey
            ' No keys are claimed by the editor, so the spread handles all keys itself.
            Return False
        End Function

        Public Function IsValid(ByVal value As Object) As Boolean Implements FarPoint.Win.Spread.CellType.IEditor.IsValid
            ' Any value is accepted, so the spread never rejects an edit from this editor.
            Return True
        End Function

        Public Function GetReservedCursor(ByVal o As Object) As System.Windows.Forms.Cursor Implements FarPoint.Win.Spread.CellType.IEditor.GetReservedCursor
            Return Nothing
        End Function

        Public Function GetEditorControl(ByVal appr As FarPoint.Win.Spread.Appearance, ByVal zoom As Single) As System.Windows.Forms.Control Implements FarPoint.Win.Spread.CellType.IEditor.GetEditorControl
            Return ck
        End Function

        Public Function GetEditorValue() As Object Implements FarPoint.Win.Spread.CellType.IEditor.GetEditorValue
            ' Stores the enum itself, which SetEditorValue takes back directly on the next edit.
            Return ck.CheckState
        End Function

        Public Function GetPreferredSize(ByVal editor As System.Windows.Forms.Control) As System.Drawing.Size Implements FarPoint.Win.Spread.CellType.IEditor.GetPreferredSize
            ' Keeps the box at whatever size it already has instead of fitting it to the cell.
            Return editor.Size
        End Function

        Public Sub SetEditorValue(ByVal value As Object) Implements FarPoint.Win.Spread.CellType.IEditor.SetEditorValue
            ' The box shows the state the cell held when editing starts.
            If value Is Nothing OrElse value Is DBNull.Value Then
                ' Empty cells, whether Nothing or DBNull, show as unchecked.
                ck.CheckState = CheckState.Unchecked
            ElseIf TypeOf value Is CheckState Then
                ' A state saved by an earlier edit is restored as is, including Indeterminate.
                ck.CheckState = CType(value, CheckState)
            ElseIf Convert.ToBoolean(value) Then
                ' Other values go through Convert.ToBoolean, so True or 1 checks the box, and a
                ' value that cannot be converted throws.
                ck.CheckState = CheckState.Checked
            Else
                ck.CheckState = CheckState.Unchecked
            End If
        End Sub

        Public Function IsReservedLocation(ByVal g As System.Drawing.Graphics, ByVal x As Integer, ByVal y As Integer, ByVal r As System.Drawing.Rectangle, ByVal appr As FarPoint.Win.Spread.Appearance, ByVal value As Object, ByVal zoom As Single) As Object Implements FarPoint.Win.Spread.CellType.IEditor.IsReservedLocation
            Return Nothing
        End Function

        Public Sub StartEditing(ByVal e As System.EventArgs, ByVal selectAll As Boolean, ByVal autoclipboard As Boolean) Implements FarPoint.Win.Spread.CellType.IEditor.StartEditing
            selectAll = True
        End Sub

        Public Sub ShowSubEditor() Implements FarPoint.Win.Spread.CellType.IEditor.ShowSubEditor
            ' This editor has no sub-editor to show.
        End Sub

    End Class


End Class
