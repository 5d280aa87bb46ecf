''' <summary>
''' Sets up a sheet with sample card-number text, then, whenever a cell enters edit mode, attaches a
''' KeyDown handler to that cell's editor so that pressing Ctrl selects part of the text being
''' edited.
''' </summary>
Public Class TextSelectionForm

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    Friend WithEvents cellControl As System.Windows.Forms.Control
    Dim gen As New FarPoint.Win.Spread.CellType.GeneralCellType

    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        FpSpread1.ActiveSheet.Cells(0, 0, 15, 15).CellType = gen

        FpSpread1.ActiveSheet.Cells(0, 0, 2, 2).Text = "CreditCard# - 1234567843218765"
        FpSpread1.ActiveSheet.Columns(0, 2).Width = 200
        Label1.Text = "使带文字的单元格进入编辑模式然后按""CTRL""键。"
    End Sub

    Private Sub FpSpread1_EditModeOn(ByVal sender As Object, ByVal e As System.EventArgs) Handles FpSpread1.EditModeOn
        ' Detaching from the previous editor first keeps a reused editing control from getting the
        ' handler twice.
        If cellControl IsNot Nothing Then RemoveHandler cellControl.KeyDown, AddressOf cellControl_KeyDown
        cellControl = FpSpread1.EditingControl
        AddHandler cellControl.KeyDown, AddressOf cellControl_KeyDown
    End Sub

    Private Sub cellControl_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        ' Ctrl selects the card number, the text after "CreditCard# - ", in the cell's editor.
        If e.KeyCode = Keys.ControlKey Then
            Dim box As TextBox = CType(sender, TextBox)
            ' IndexOf returns -1 when "- " is missing, which gives 1. For the sample text, "- " is
            ' at index 12, so start is 14 and the selection covers the 16 digits.
            Dim start As Integer = box.Text.IndexOf("- ") + 2
            ' When the separator is absent, the whole text is selected.
            If start < 2 Then start = 0
            box.Select(start, box.TextLength - start)
        End If
    End Sub

End Class
