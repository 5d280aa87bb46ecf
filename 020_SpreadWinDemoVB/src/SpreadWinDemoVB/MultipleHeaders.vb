' Styles a spreadsheet control's first sheet when the form loads and builds multi-level headers.
' The load handler applies a skin, then a back color, and only then calls InitSpread.
Option Strict Off
Option Explicit On

Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.CellType
Imports System.Drawing.Printing

Namespace SpreadWinDemoVB
Public Class MultipleHeaders

    Public Sub New()
        InitializeComponent()
    End Sub

    Private Sub New_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        FarPoint.Win.Spread.DefaultSkins.GetAt(11).Apply(Me.fpSpread1.Sheets(0))
        fpSpread1.Sheets(0).DefaultStyle.BackColor = Color.DarkSeaGreen
        InitSpread()
    End Sub


    Public Sub InitSpread()
        fpSpread1.Sheets(0).ColumnHeader.RowCount = 2
        fpSpread1.Sheets(0).ColumnHeader.Cells(0, 2).Text = "文字"
        fpSpread1.Sheets(0).RowHeader.ColumnCount = 2
        fpSpread1.Sheets(0).RowHeader.Cells(0, 0).Text = "文本"
        ' Spans row 0, column 0 for one row and two columns, so the row-header text spreads across
        ' both row-header columns.
        fpSpread1.Sheets(0).Models.RowHeaderSpan.Add(0, 0, 1, 2)
    End Sub

End Class
End Namespace
