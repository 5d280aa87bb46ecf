''' <summary>
''' Shows a note on cell (1,1) and lets the user switch its style between popup and sticky with two
''' radio buttons, while a checkbox toggles note editing and is enabled only in sticky mode.
''' </summary>
Public Class notes
    Inherits System.Windows.Forms.Form

    Public Sub New()
        InitializeComponent()
    End Sub

    Private Sub notes_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim sheet As FarPoint.Win.Spread.SheetView = FpSpread1.ActiveSheet
        sheet.Columns(1).Width = 100

        'A note that is shown on mouse over
        sheet.Cells(1, 1).Text = "在这个单元格中批注！"
        sheet.Cells(1, 1).Note = "This is a cell note that can contain additional information about the contents of this cell."
        ' The note starts in popup style, matching the state the rbPopup handler sets.
        sheet.Cells(1, 1).NoteStyle = FarPoint.Win.Spread.NoteStyle.PopupNote
        sheet = Nothing
    End Sub

    Private Sub rbSticky_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbSticky.CheckedChanged
        FpSpread1.ActiveSheet.Cells(1, 1).NoteStyle = FarPoint.Win.Spread.NoteStyle.StickyNote
        ' Note editing only makes sense for a sticky note, so the checkbox becomes usable here.
        ckAllowEditing.Enabled = True
    End Sub

    Private Sub rbPopup_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbPopup.CheckedChanged
        FpSpread1.ActiveSheet.Cells(1, 1).NoteStyle = FarPoint.Win.Spread.NoteStyle.PopupNote
        ' Disables the checkbox but leaves AllowNoteEdit at its last value.
        ckAllowEditing.Enabled = False
    End Sub

    Private Sub ckAllowEditing_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ckAllowEditing.CheckedChanged
        If ckAllowEditing.Checked = True Then
            ' Sets the flag on Sheets(0), while the style handlers change the ActiveSheet.
            FpSpread1.Sheets(0).AllowNoteEdit = True
        Else
            FpSpread1.Sheets(0).AllowNoteEdit = False
        End If
    End Sub
End Class
