' On load, the form puts sample text in cell (1,1), widens its column and makes it the active
' cell, so it is ready to drag; a checkbox then switches the control's drag-fill on or off.
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.Model
Public Class dragFill

    Private Sub dragFill_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        FpSpread1.ActiveSheet.Cells(1, 1).Text = "拖拽-填充 数据"
        FpSpread1.ActiveSheet.Columns(1).Width = 100
        FpSpread1.ActiveSheet.SetActiveCell(1, 1)
        ' Drag-fill is enabled through the checkbox handler, which only runs if this assignment
        ' changes the checked state.
        ckAllowFill.Checked = True

    End Sub

    Private Sub ckAllowFill_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ckAllowFill.CheckedChanged
        If ckAllowFill.Checked = True Then
            FpSpread1.AllowDragFill = True
        Else
            FpSpread1.AllowDragFill = False
        End If
    End Sub

End Class
