' Sets up a two-sheet spreadsheet control with coloured titles for the whole control and for each
' sheet, then lets the form's controls edit those titles live. The Load handler fills in the
' titles first and copies their state into the check boxes, numeric boxes and text boxes. Only
' then does it attach the text-box handlers, so typed text is committed by pressing Enter or by
' leaving the box. Every other handler writes one setting straight from its control. Control-level
' settings go through FpSpread1.TitleInfo; sheet settings go through ActiveSheet.TitleInfo, so
' they land on whichever sheet is active when the event fires.
Imports FarPoint.Win.Spread

Namespace SpreadWinDemoVB
Public Class titleSubTitle


    ''' <summary>
    ''' Configures both title levels, then mirrors them into the editing controls, in that order, so
    ''' the controls start out showing the values just set.
    ''' </summary>
    Private Sub titleSubTitle_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.FpSpread1.TitleInfo.Visible = True
        Me.FpSpread1.TitleInfo.BackColor = Color.LightGreen
        Me.FpSpread1.TitleInfo.ForeColor = Color.Red
        Me.FpSpread1.TitleInfo.Text = "这是Spread的标题"

        ' The count must reach 2 before Sheets(1) is used below, otherwise that index does not
        ' exist.
        Me.FpSpread1.Sheets.Count = 2

        Me.FpSpread1.Sheets(0).TitleInfo.Visible = True
        Me.FpSpread1.Sheets(0).TitleInfo.Text = "这是Spread Win version 5的新功能"
        Me.FpSpread1.Sheets(0).TitleInfo.BackColor = Color.LightSkyBlue
        Me.FpSpread1.Sheets(0).TitleInfo.ForeColor = Color.Yellow

        Me.FpSpread1.Sheets(1).TitleInfo.Visible = True
        Me.FpSpread1.Sheets(1).TitleInfo.Text = "你能够在标题上做很多的设置"
        Me.FpSpread1.Sheets(1).TitleInfo.BackColor = Color.LightPink
        Me.FpSpread1.Sheets(1).TitleInfo.ForeColor = Color.Blue


        ' The CheckedChanged and ValueChanged handlers are bound with Handles, so these
        ' assignments fire them when they change a control's value; each handler then writes the
        ' same value back to the title. Assigning a height outside the NumericUpDown's Minimum to
        ' Maximum range throws ArgumentOutOfRangeException.
        Me.ckSpreadVisible.Checked = Me.FpSpread1.TitleInfo.Visible
        Me.nrTitleHeight.Value = Me.FpSpread1.TitleInfo.Height
        Me.txtSpreadTitle.Text = Me.FpSpread1.TitleInfo.Text

        ' The sheet-title controls start from the sheet that is active at load time.
        Me.ckSheetTitle.Checked = Me.FpSpread1.ActiveSheet.TitleInfo.Visible
        Me.nrSheetTitleHeight.Value = Me.FpSpread1.ActiveSheet.TitleInfo.Height
        Me.txtSheetTitle.Text = Me.FpSpread1.ActiveSheet.TitleInfo.Text

        ' The text-box handlers are wired only after the boxes were filled above, so they exist
        ' only once Load has run.
        AddHandler txtSheetTitle.KeyUp, AddressOf txtSheetTitle_KeyUp
        AddHandler txtSpreadTitle.KeyUp, AddressOf txtSpreadTitle_KeyUp

        AddHandler txtSpreadTitle.Leave, AddressOf txtSpreadTitle_Leave
        AddHandler txtSheetTitle.Leave, AddressOf txtSheetTitle_Leave
    End Sub

    ''' <summary>
    ''' Committing on Leave means a title typed without pressing Enter still reaches the sheet when
    ''' focus moves away.
    ''' </summary>
    Private Sub txtSheetTitle_Leave(ByVal sender As Object, ByVal e As System.EventArgs)
        If Me.txtSheetTitle.Text IsNot Nothing Then
            FpSpread1.ActiveSheet.TitleInfo.Text = Me.txtSheetTitle.Text
        End If
    End Sub

    ''' <summary>
    ''' Same commit-on-Leave rule as the sheet title, applied to the control-level title.
    ''' </summary>
    Private Sub txtSpreadTitle_Leave(ByVal sender As Object, ByVal e As System.EventArgs)
        If Me.txtSpreadTitle.Text IsNot Nothing Then
            Me.FpSpread1.TitleInfo.Text = Me.txtSpreadTitle.Text
        End If
    End Sub

    ''' <summary>
    ''' KeyUp fires for every key, but only Enter commits, so the title does not change on each
    ''' keystroke.
    ''' </summary>
    Private Sub txtSpreadTitle_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        If (e.KeyCode = Keys.Enter) And (Me.txtSpreadTitle.Text IsNot Nothing) Then
            Me.FpSpread1.TitleInfo.Text = Me.txtSpreadTitle.Text
        End If
    End Sub

    ''' <summary>
    ''' Enter commits the sheet title to whichever sheet is active at that moment.
    ''' </summary>
    Private Sub txtSheetTitle_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        If (e.KeyCode = Keys.Enter) And (Me.txtSheetTitle.Text IsNot Nothing) Then
            Me.FpSpread1.ActiveSheet.TitleInfo.Text = Me.txtSheetTitle.Text
        End If
    End Sub

    Private Sub ckSpreadVisible_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ckSpreadVisible.CheckedChanged
        Me.FpSpread1.TitleInfo.Visible = Me.ckSpreadVisible.Checked
    End Sub

    Private Sub ckSheetTitle_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ckSheetTitle.CheckedChanged
        Me.FpSpread1.ActiveSheet.TitleInfo.Visible = Me.ckSheetTitle.Checked
    End Sub

    Private Sub nrTitleHeight_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nrTitleHeight.ValueChanged
        ' Convert.ToInt16 on a Decimal rounds to the nearest whole number, with ties going to the
        ' even neighbour: 20.5 becomes 20 and 21.5 becomes 22. Values above 32767 raise
        ' OverflowException.
        Me.FpSpread1.TitleInfo.Height = Convert.ToInt16(Me.nrTitleHeight.Value)
    End Sub

    Private Sub nrSheetTitleHeight_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nrSheetTitleHeight.ValueChanged
        ' Same rounding and range rule as the control-level height, applied to the active sheet's
        ' title.
        Me.FpSpread1.ActiveSheet.TitleInfo.Height = Convert.ToInt16(Me.nrSheetTitleHeight.Value)
    End Sub

    Private Sub btnBackColor_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBackColor.Click
        ' The dialog is seeded with the current colour and its ShowDialog result is not checked.
        ' If the colour comes back unchanged, for example after Cancel, the comparison below skips
        ' both the write and the repaint.
        colorDialog1.Color = Me.FpSpread1.TitleInfo.BackColor
        colorDialog1.ShowDialog()
        If Not colorDialog1.Color.Equals(Me.FpSpread1.TitleInfo.BackColor) Then
            Me.FpSpread1.TitleInfo.BackColor = colorDialog1.Color
            ' Refresh repaints the spreadsheet at once so the new colour shows.
            Me.FpSpread1.Refresh()
        End If
    End Sub

    Private Sub btnSheetTitleBackColor_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSheetTitleBackColor.Click
        ' Same seed-compare-write pattern as the control title, targeting the active sheet's title
        ' background.
        colorDialog1.Color = Me.FpSpread1.ActiveSheet.TitleInfo.BackColor
        colorDialog1.ShowDialog()
        If Not colorDialog1.Color.Equals(Me.FpSpread1.ActiveSheet.TitleInfo.BackColor) Then
            Me.FpSpread1.ActiveSheet.TitleInfo.BackColor = colorDialog1.Color
            Me.FpSpread1.Refresh()
        End If
    End Sub

    Private Sub btnForeColor_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnForeColor.Click
        ' Same pattern for the control title's text colour.
        colorDialog1.Color = Me.FpSpread1.TitleInfo.ForeColor
        colorDialog1.ShowDialog()
        If Not colorDialog1.Color.Equals(Me.FpSpread1.TitleInfo.ForeColor) Then
            Me.FpSpread1.TitleInfo.ForeColor = colorDialog1.Color
            Me.FpSpread1.Refresh()
        End If
    End Sub

    Private Sub btnSheetTitleForeColor_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSheetTitleForeColor.Click
        ' Same pattern for the active sheet title's text colour.
        colorDialog1.Color = Me.FpSpread1.ActiveSheet.TitleInfo.ForeColor
        colorDialog1.ShowDialog()
        If Not colorDialog1.Color.Equals(Me.FpSpread1.ActiveSheet.TitleInfo.ForeColor) Then
            Me.FpSpread1.ActiveSheet.TitleInfo.ForeColor = colorDialog1.Color
            Me.FpSpread1.Refresh()
        End If
    End Sub

    Private Sub cboVertical_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboVertical.SelectedIndexChanged
        ' The item's text is compared case-sensitively with the alignment names, and text matching
        ' none of them leaves the alignment unchanged. The handler expects an item to be selected,
        ' because a SelectedItem of Nothing would make ToString throw.
        Dim selectedStr As String = cboVertical.SelectedItem.ToString()
        If selectedStr = "Top" Then
            Me.FpSpread1.TitleInfo.VerticalAlign = CellVerticalAlignment.Top
        ElseIf selectedStr = "Center" Then
            Me.FpSpread1.TitleInfo.VerticalAlign = CellVerticalAlignment.Center
        ElseIf selectedStr = "Bottom" Then
            Me.FpSpread1.TitleInfo.VerticalAlign = CellVerticalAlignment.Bottom
        ElseIf selectedStr = "General" Then
            Me.FpSpread1.TitleInfo.VerticalAlign = CellVerticalAlignment.General
        ElseIf selectedStr = "Justify" Then
            Me.FpSpread1.TitleInfo.VerticalAlign = CellVerticalAlignment.Justify
        ElseIf selectedStr = "Distributed" Then
            Me.FpSpread1.TitleInfo.VerticalAlign = CellVerticalAlignment.Distributed
        End If
    End Sub

    Private Sub cbSheetTitleVertical_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbSheetTitleVertical.SelectedIndexChanged
        ' Same string-to-alignment mapping as the control title, applied to the active sheet.
        Dim selectedStr As String = cbSheetTitleVertical.SelectedItem.ToString()
        If selectedStr = "Top" Then
            Me.FpSpread1.ActiveSheet.TitleInfo.VerticalAlign = CellVerticalAlignment.Top
        ElseIf selectedStr = "Center" Then
            Me.FpSpread1.ActiveSheet.TitleInfo.VerticalAlign = CellVerticalAlignment.Center
        ElseIf selectedStr = "Bottom" Then
            Me.FpSpread1.ActiveSheet.TitleInfo.VerticalAlign = CellVerticalAlignment.Bottom
        ElseIf selectedStr = "General" Then
            Me.FpSpread1.ActiveSheet.TitleInfo.VerticalAlign = CellVerticalAlignment.General
        ElseIf selectedStr = "Justify" Then
            Me.FpSpread1.ActiveSheet.TitleInfo.VerticalAlign = CellVerticalAlignment.Justify
        ElseIf selectedStr = "Distributed" Then
            Me.FpSpread1.ActiveSheet.TitleInfo.VerticalAlign = CellVerticalAlignment.Distributed
        End If
    End Sub

    Private Sub cboHorizontal_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboHorizontal.SelectedIndexChanged
        ' The horizontal names are Left and Right where the vertical list has Top and Bottom. Any
        ' unmatched text leaves the alignment as it was.
        Dim selectedStr As String = cboHorizontal.SelectedItem.ToString()
        If selectedStr = "Left" Then
            Me.FpSpread1.TitleInfo.HorizontalAlign = CellHorizontalAlignment.Left
        ElseIf selectedStr = "Center" Then
            Me.FpSpread1.TitleInfo.HorizontalAlign = CellHorizontalAlignment.Center
        ElseIf selectedStr = "Right" Then
            Me.FpSpread1.TitleInfo.HorizontalAlign = CellHorizontalAlignment.Right
        ElseIf selectedStr = "General" Then
            Me.FpSpread1.TitleInfo.HorizontalAlign = CellHorizontalAlignment.General
        ElseIf selectedStr = "Justify" Then
            Me.FpSpread1.TitleInfo.HorizontalAlign = CellHorizontalAlignment.Justify
        ElseIf selectedStr = "Distributed" Then
            Me.FpSpread1.TitleInfo.HorizontalAlign = CellHorizontalAlignment.Distributed
        End If
    End Sub

    Private Sub cbSheetTitleHorizontal_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbSheetTitleHorizontal.SelectedIndexChanged
        ' Same horizontal mapping, written to the title of the sheet active when the selection
        ' changes.
        Dim selectedStr As String = cbSheetTitleHorizontal.SelectedItem.ToString()
        If selectedStr = "Left" Then
            Me.FpSpread1.ActiveSheet.TitleInfo.HorizontalAlign = CellHorizontalAlignment.Left
        ElseIf selectedStr = "Center" Then
            Me.FpSpread1.ActiveSheet.TitleInfo.HorizontalAlign = CellHorizontalAlignment.Center
        ElseIf selectedStr = "Right" Then
            Me.FpSpread1.ActiveSheet.TitleInfo.HorizontalAlign = CellHorizontalAlignment.Right
        ElseIf selectedStr = "General" Then
            Me.FpSpread1.ActiveSheet.TitleInfo.HorizontalAlign = CellHorizontalAlignment.General
        ElseIf selectedStr = "Justify" Then
            Me.FpSpread1.ActiveSheet.TitleInfo.HorizontalAlign = CellHorizontalAlignment.Justify
        ElseIf selectedStr = "Distributed" Then
            Me.FpSpread1.ActiveSheet.TitleInfo.HorizontalAlign = CellHorizontalAlignment.Distributed
        End If
    End Sub
End Class
End Namespace
