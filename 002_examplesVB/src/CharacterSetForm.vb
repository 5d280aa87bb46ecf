' Demonstrates how a TextCellType's CharacterSet setting limits what can be typed into a
' spreadsheet cell. Four menu handlers each build a new text cell type with one character set,
' assign it to the top-left cell of the active sheet in place of its previous type, and show a
' message describing a keystroke to try. Another handler resets the control.
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.CellType

Public Class CharacterSetForm

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    Private Sub MenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem2.Click
        Dim t As TextCellType = New TextCellType
        t.CharacterSet = CellType.CharacterSet.Ascii
        ' Cells(0, 0) is the first row and column, so only this one cell gets the restriction and
        ' other cells are not changed.
        FpSpread1.ActiveSheet.Cells(0, 0).CellType = t
        System.Windows.Forms.MessageBox.Show("Turn NumLock on and hold down the ALT key and type 163 on the keypad.  This should put a ?in the cell")
    End Sub

    Private Sub MenuItem3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem3.Click
        Dim t As TextCellType = New TextCellType
        ' Alpha is expected to refuse digits, which the message asks the user to try.
        t.CharacterSet = CellType.CharacterSet.Alpha
        FpSpread1.ActiveSheet.Cells(0, 0).CellType = t
        System.Windows.Forms.MessageBox.Show("Type a 7 in the first cell.  It shouldn't allow you to do it")
    End Sub

    Private Sub MenuItem4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem4.Click
        Dim t As TextCellType = New TextCellType
        ' AlphaNumeric admits letters and digits, so the Alt-code character in the message is
        ' expected to be refused.
        t.CharacterSet = CellType.CharacterSet.AlphaNumeric
        FpSpread1.ActiveSheet.Cells(0, 0).CellType = t
        System.Windows.Forms.MessageBox.Show("Turn NumLock on and hold down the ALT key and type 156 on the keypad.  This will try and put a ?in the cell, but it shouldn't work.")
    End Sub

    Private Sub MenuItem5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem5.Click
        Dim t As TextCellType = New TextCellType
        ' Numeric is the reverse of the Alpha case, so letters such as A are expected to be
        ' refused.
        t.CharacterSet = CellType.CharacterSet.Numeric
        FpSpread1.ActiveSheet.Cells(0, 0).CellType = t
        System.Windows.Forms.MessageBox.Show("Type an A in the first cell.  It shouldn't allow you to do it")
    End Sub

    Private Sub MenuItem6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem6.Click
        ' Reset returns the control to its initial state, which removes the restriction set by the
        ' other handlers.
        FpSpread1.Reset()
    End Sub


    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub
End Class
