' Binds the Customers query result to the spreadsheet control on load, and lets the user split it
' into extra row or column viewports. Two check boxes switch the row and column split boxes
' between shown as needed and never. The two buttons pass the row or column chosen in their combo
' box to AddViewports, using -1 for the other axis. AddViewports cuts the active viewport at the
' left or top edge of that cell.
Namespace SpreadWinDemoVB
Public Class viewports

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

    Private Sub viewports_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        FpSpread1.DataSource = databinding.GetNWINDDataComplete("Select * from Customers")
    End Sub

    Private Sub ckRowViewports_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ckRowViewports.CheckedChanged
        If ckRowViewports.Checked = True Then
            FpSpread1.RowSplitBoxPolicy = FarPoint.Win.Spread.SplitBoxPolicy.AsNeeded
        Else
            FpSpread1.RowSplitBoxPolicy = FarPoint.Win.Spread.SplitBoxPolicy.Never
        End If
    End Sub

    Private Sub ckColViewports_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ckColViewports.CheckedChanged
        If ckColViewports.Checked = True Then
            FpSpread1.ColumnSplitBoxPolicy = FarPoint.Win.Spread.SplitBoxPolicy.AsNeeded
        Else
            FpSpread1.ColumnSplitBoxPolicy = FarPoint.Win.Spread.SplitBoxPolicy.Never
        End If
    End Sub

    ''' <summary>
    ''' The cell rectangle and the viewport rectangle are both measured before AddViewport, so they
    ''' describe the old, undivided viewport. GetCellRectangle throwing, which the handler reports
    ''' as an off-screen cell, aborts the split.
    ''' </summary>
    Public Sub AddViewports(ByVal row As Integer, ByVal col As Integer)
        Dim rect As System.Drawing.Rectangle
        Dim vpRect As System.Drawing.Rectangle = FpSpread1.GetViewportRectangle(FpSpread1.GetActiveRowViewportIndex(), _
         FpSpread1.GetActiveColumnViewportIndex())
        If row = -1 Then
            ' Column
            Try
                rect = FpSpread1.GetCellRectangle(FpSpread1.GetActiveRowViewportIndex(), FpSpread1.GetActiveColumnViewportIndex(), 0, col)
                FpSpread1.AddViewport(-1, FpSpread1.GetActiveColumnViewportIndex())
                ' The width reduces to rect.Left - vpRect.Left. For example, a viewport at x 20
                ' with width 400 (right edge 420) and a cell starting at x 150 gives 400 - 270 =
                ' 130 pixels for the viewport left of the active one.
                FpSpread1.SetViewportPreferredWidth(FpSpread1.GetActiveColumnViewportIndex() - 1, vpRect.Width - (vpRect.Right - rect.Left))
                FpSpread1.SetViewportLeftColumn(FpSpread1.GetActiveColumnViewportIndex(), col)
            Catch ex As Exception
                MessageBox.Show("The column must be visible on the screen to set this viewport. Please scroll the viewport into view.", _
                 "Viewport", MessageBoxButtons.OK)
            End Try
        Else
            ' Row
            Try
                rect = FpSpread1.GetCellRectangle(FpSpread1.GetActiveRowViewportIndex(), FpSpread1.GetActiveColumnViewportIndex(), row, 0)
                FpSpread1.AddViewport(FpSpread1.GetActiveRowViewportIndex(), -1)
                ' The height works the same way vertically, as rect.Top - vpRect.Top.
                FpSpread1.SetViewportPreferredHeight(FpSpread1.GetActiveRowViewportIndex() - 1, vpRect.Height - (vpRect.Bottom - rect.Top))
                FpSpread1.SetViewportTopRow(FpSpread1.GetActiveRowViewportIndex(), row)
            Catch ex As Exception
                MessageBox.Show("The row must be visible on the screen to set this viewport. Please scroll the viewport into view.", _
                 "Viewport", MessageBoxButtons.OK)
            End Try
        End If
    End Sub

    Private Sub btnRow_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRow.Click
        If cbRow.SelectedItem = "" Then
            Return
        End If
        ' -1 tells AddViewports to take the row branch. CInt requires the selected item to be
        ' numeric.
        AddViewports(CInt(cbRow.SelectedItem), -1)
    End Sub

    Private Sub btnCol_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCol.Click
        If cbCol.SelectedItem = "" Then
            Return
        End If
        AddViewports(-1, CInt(cbCol.SelectedItem))
    End Sub
End Class
End Namespace
