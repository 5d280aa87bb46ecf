' Sets up a demonstration of remapping spreadsheet keys when the form loads. The label and rich
' text box get instruction text, and the active sheet's top-left cell becomes a date-time cell so
' the date and calendar actions have a cell to act on. Plain C, D and P keystrokes with no
' modifiers are then put into the control's WhenAncestorOfFocused input map, bound to clearing the
' cell, inserting the current date and time, and showing the sub-editor. Each Put replaces any
' action already bound to that keystroke in that map. The constructor only runs the designer's
' InitializeComponent.
Partial Public Class SetActionKeyForm

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Label1.Text = "Put the first cell in edit mode, then hit the D key to put the current date in the cell, then hit the P key to display the calendar, then hit the C key to clear the date."

        rtb.Text = "In Spread6 the default actions for the F2, F3 and F4 keys were as follows: The F2 key cleared the data from the active cell, the F3 key put the current date and time in a date or time cell and the F4 key displayed a pop-up calendar in a date cell.  If a user wanted to change or alter the behavior of those keys, the SetActionKey method allowed them to do so.  For example, if the user wanted to use the C key to clear the data from the active cell, the following code would be appropriate:" + _
                    "  FpSpread1.SetActionKey 0, False, False, 67. In Spread For Windows Forms, the same functions apply to the F2, F3 and F4 keys, but you must use InputMaps to alter the behavior of those keys.  In this case, we'll use the C key to clear the data from the active cell, the D key to put the date in a date cell and the P key to display the pop-up calendar.  The code can be found in the Form_Load event."

        FpSpread1.ActiveSheet.Cells(0, 0).CellType = New FarPoint.Win.Spread.CellType.DateTimeCellType

        FpSpread1.GetInputMap(FarPoint.Win.Spread.InputMapMode.WhenAncestorOfFocused).Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.C, System.Windows.Forms.Keys.None), FarPoint.Win.Spread.SpreadActions.ClearCell)
        FpSpread1.GetInputMap(FarPoint.Win.Spread.InputMapMode.WhenAncestorOfFocused).Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.D, System.Windows.Forms.Keys.None), FarPoint.Win.Spread.SpreadActions.DateTimeNow)
        FpSpread1.GetInputMap(FarPoint.Win.Spread.InputMapMode.WhenAncestorOfFocused).Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.P, System.Windows.Forms.Keys.None), FarPoint.Win.Spread.SpreadActions.ShowSubEditor)


    End Sub
End Class
