' Demonstrates dragging rows and columns in a spreadsheet control bound to customer data. Four
' check boxes each switch one move setting on the control as they change, so a setting follows its
' box. The column drag handler sets MoveContent, which applies to column drags only.
Option Strict Off
Option Explicit On

Imports FarPoint.Win.Spread.CellType
Imports FarPoint.Win


Namespace SpreadWinDemoVB
Public Class moveRowCol

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    Private Sub moveRowCol_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Binds the grid on load to the result of querying every column of Customers, so each drag
        ' moves real data.
        FpSpread1.DataSource = databinding.GetNWINDDataComplete("Select * from Customers")
    End Sub

    Private Sub ckColMove_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ckColMove.CheckedChanged
        ' Setting AllowColumnMove in both branches keeps the grid's setting equal to the box's
        ' state.
        If ckColMove.Checked = True Then
            FpSpread1.AllowColumnMove = True
        Else
            FpSpread1.AllowColumnMove = False
        End If
    End Sub

    Private Sub ckRowMove_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ckRowMove.CheckedChanged
        If ckRowMove.Checked = True Then
            FpSpread1.AllowRowMove = True
        Else
            FpSpread1.AllowRowMove = False
        End If
    End Sub

    Private Sub FpSpread1_ColumnDragMove(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.DragMoveEventArgs) Handles FpSpread1.ColumnDragMove
        ' This is set on every column drag; only columns get this handler, so row drags keep
        ' the grid's default.
        e.MoveContent = True
    End Sub

    Private Sub ckAllowMultiRowMov_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ckAllowMultiRowMov.CheckedChanged
        ' Passes the box's state straight through, so unchecking turns off multi-row moves at
        ' once.
        Me.FpSpread1.AllowRowMoveMultiple = ckAllowMultiRowMov.Checked
    End Sub

    Private Sub ckAllowMultiColumnMove_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ckAllowMultiColumnMove.CheckedChanged
        Me.FpSpread1.AllowColumnMoveMultiple = ckAllowMultiColumnMove.Checked
    End Sub

End Class
End Namespace
