' Builds a one-row control panel in fpSpread2 and uses it to set how many sheets fpSpread1 has. On
' load, InitCntSpread lays out a title header, a label cell, a combo cell holding counts 1 to 9,
' and a button cell. Clicking the button reads the combo's text and applies it as fpSpread1's
' sheet count.
Imports FarPoint.Win

Namespace SpreadWinDemoVB
Public Class MultipleSheets
    Inherits System.Windows.Forms.Form

    Public Sub New()
        InitializeComponent()
    End Sub

    ' On Load Event
    Private Sub New_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.InitCntSpread()

        ' Always shows the sheet tabs, so even a single sheet keeps its tab visible and a changed
        ' count appears as more or fewer tabs.
        Me.fpSpread1.TabStripPolicy = FarPoint.Win.Spread.TabStripPolicy.Always
    End Sub


    Public Sub InitCntSpread()

        Dim typeCombo As New FarPoint.Win.Spread.CellType.ComboBoxCellType
        Dim type As New FarPoint.Win.Spread.CellType.ButtonCellType

        ' Hides the row header column so the panel shows only its three data cells.
        Me.fpSpread2.Sheets(0).Models.RowHeaderColumnAxis.SetVisible(0, False)

        Me.fpSpread2.Sheets(0).ColumnCount = 3
        Me.fpSpread2.Sheets(0).RowCount = 1

        Me.fpSpread2.Sheets(0).Columns(0).Width = 200
        Me.fpSpread2.Sheets(0).ColumnHeader.AutoText = FarPoint.Win.Spread.HeaderAutoText.Blank
        Me.fpSpread2.Sheets(0).ColumnHeader.Cells(0, 0).Text = "Sheet Count"

        ' Spans header cell (0,0) over 1 row and 3 columns, so the title covers the whole panel;
        ' the Blank AutoText above keeps the other header cells empty.
        Me.fpSpread2.Sheets(0).Models.ColumnHeaderSpan.Add(0, 0, 1, 3)

        'Enter Message
        Me.fpSpread2.Sheets(0).Cells(0, 0).Text = "输入工作表的数量: "
        Me.fpSpread2.Sheets(0).Cells(0, 0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right

        'Add Sheet Count by Combo Box
        typeCombo.Items = New String() {"1", "2", "3", "4", "5", "6", "7", "8", "9"}
        Me.fpSpread2.Sheets(0).Cells(0, 1).CellType = typeCombo
        ' The default "1" gives the button handler a parsable value before the user picks
        ' anything.
        Me.fpSpread2.Sheets(0).Cells(0, 1).Text = "1"
        Me.fpSpread2.Sheets(0).Cells(0, 1).Border = New LineBorder(Color.Red, 2)

        'Add Button
        type.Text = "更新"
        Me.fpSpread2.Sheets(0).Cells(0, 2).CellType = type

        Me.fpSpread2.Sheets(0).SetColumnWidth(2, 50)
    End Sub

    Private Sub fpSpread2_ButtonClicked(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.EditorNotifyEventArgs) Handles fpSpread2.ButtonClicked
        ' The combo only offers "1" to "9", so the parse sees one of those; choosing "4" and
        ' clicking the button gives fpSpread1 four sheets.
        Dim sheetCount As Integer = Integer.Parse(Me.fpSpread2.ActiveSheet.Cells(0, 1).Text)
        Me.fpSpread1.Sheets.Count = sheetCount
    End Sub

End Class
End Namespace
