' Lets the user pick a mouse pointer from a combo box and applies it to the spreadsheet control.
' On load, the combo box is filled with pointer names, the selection handler is attached and the
' sheet is reduced to two rows and two columns. Each selection is matched by its exact text
' against the same names and passed to SetCursor under the OtherCursor type. The last entry
' instead asks for a .cur file and builds a cursor from it.
Namespace SpreadWinDemoVB
Public Class cursorType

    ''' <summary>
    ''' The list is filled before the handler is attached, and no item is selected here, so no
    ''' cursor is applied until the user picks one.
    ''' </summary>
    Private Sub cursorType_Load(ByVal sender As System.Object, ByVal e As System.EventArgs)

        Me.CreateDataForComboBox()
        AddHandler Me.comboBox1.SelectedIndexChanged, AddressOf Me.comboBox1_SelectedIndexChanged
        ' A 2 by 2 sheet leaves four cells on which to try the chosen pointer.
        Me.FpSpread1.ActiveSheet.RowCount = 2
        Me.FpSpread1.ActiveSheet.ColumnCount = 2

    End Sub 'cursorType_Load
    Private Sub comboBox1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

        ' The item text is compared by exact string match with the Case labels, so each name added
        ' in CreateDataForComboBox must be spelled the same here. Text that matches no label falls
        ' through and leaves the cursor unchanged.
        Select Case Me.comboBox1.SelectedItem.ToString
            Case "AppStarting"
                Me.FpSpread1.SetCursor(FarPoint.Win.Spread.CursorType.OtherCursor, Cursors.AppStarting)
            Case "Arrow"
                Me.FpSpread1.SetCursor(FarPoint.Win.Spread.CursorType.OtherCursor, Cursors.Arrow)
            Case "Cross"
                Me.FpSpread1.SetCursor(FarPoint.Win.Spread.CursorType.OtherCursor, Cursors.Cross)
            Case "Default"
                Me.FpSpread1.SetCursor(FarPoint.Win.Spread.CursorType.OtherCursor, Cursors.Default)
            Case "Hand"
                Me.FpSpread1.SetCursor(FarPoint.Win.Spread.CursorType.OtherCursor, Cursors.Hand)
            Case "Help"
                Me.FpSpread1.SetCursor(FarPoint.Win.Spread.CursorType.OtherCursor, Cursors.Help)
            Case "HSplit"
                Me.FpSpread1.SetCursor(FarPoint.Win.Spread.CursorType.OtherCursor, Cursors.HSplit)
            Case "IBeam"
                Me.FpSpread1.SetCursor(FarPoint.Win.Spread.CursorType.OtherCursor, Cursors.IBeam)
            Case "No"
                Me.FpSpread1.SetCursor(FarPoint.Win.Spread.CursorType.OtherCursor, Cursors.No)
            Case "NoMove2D"
                Me.FpSpread1.SetCursor(FarPoint.Win.Spread.CursorType.OtherCursor, Cursors.NoMove2D)
            Case "NoMoveHoriz"
                Me.FpSpread1.SetCursor(FarPoint.Win.Spread.CursorType.OtherCursor, Cursors.NoMoveHoriz)
            Case "NoMoveVert"
                Me.FpSpread1.SetCursor(FarPoint.Win.Spread.CursorType.OtherCursor, Cursors.NoMoveVert)
            Case "PanEast"
                Me.FpSpread1.SetCursor(FarPoint.Win.Spread.CursorType.OtherCursor, Cursors.PanEast)
            Case "PanNE"
                Me.FpSpread1.SetCursor(FarPoint.Win.Spread.CursorType.OtherCursor, Cursors.PanNE)
            Case "PanNorth"
                Me.FpSpread1.SetCursor(FarPoint.Win.Spread.CursorType.OtherCursor, Cursors.PanNorth)
            Case "PanSouth"
                Me.FpSpread1.SetCursor(FarPoint.Win.Spread.CursorType.OtherCursor, Cursors.PanSouth)
            Case "PanSW"
                Me.FpSpread1.SetCursor(FarPoint.Win.Spread.CursorType.OtherCursor, Cursors.PanSW)
            Case "PanWest"
                Me.FpSpread1.SetCursor(FarPoint.Win.Spread.CursorType.OtherCursor, Cursors.PanWest)
            Case "SizeAll"
                Me.FpSpread1.SetCursor(FarPoint.Win.Spread.CursorType.OtherCursor, Cursors.SizeAll)
            Case "SizeNESW"
                Me.FpSpread1.SetCursor(FarPoint.Win.Spread.CursorType.OtherCursor, Cursors.SizeNESW)
            Case "SizeNS"
                Me.FpSpread1.SetCursor(FarPoint.Win.Spread.CursorType.OtherCursor, Cursors.SizeNS)
            Case "SizeNWSE"
                Me.FpSpread1.SetCursor(FarPoint.Win.Spread.CursorType.OtherCursor, Cursors.SizeNWSE)
            Case "SizeWE"
                Me.FpSpread1.SetCursor(FarPoint.Win.Spread.CursorType.OtherCursor, Cursors.SizeWE)
            Case "UpArrow"
                Me.FpSpread1.SetCursor(FarPoint.Win.Spread.CursorType.OtherCursor, Cursors.UpArrow)
            Case "VSplit"
                Me.FpSpread1.SetCursor(FarPoint.Win.Spread.CursorType.OtherCursor, Cursors.VSplit)
            Case "WaitCursor"
                Me.FpSpread1.SetCursor(FarPoint.Win.Spread.CursorType.OtherCursor, Cursors.WaitCursor)
            Case "CustomImage"
                ' The dialog is disposed at End Using whether or not a file was chosen. The filter
                ' lists only .cur files, and RestoreDirectory puts the current directory back
                ' after the dialog closes.
                Using op As New OpenFileDialog()
                op.Filter = "(*.cur)|*.cur"
                op.RestoreDirectory = True
                Dim s As String
                ' On Cancel nothing is set, so the previous cursor stays in place.
                If op.ShowDialog = Windows.Forms.DialogResult.OK Then
                    s = op.FileName
                    Me.FpSpread1.SetCursor(FarPoint.Win.Spread.CursorType.OtherCursor, New Cursor(s))
                End If
                End Using
        End Select
    End Sub
    ''' <summary>
    ''' Adds 27 names: 26 members of the Windows Forms Cursors class, then CustomImage, which leads
    ''' to the file-dialog branch. A new name needs a matching Case in
    ''' comboBox1_SelectedIndexChanged, or selecting it does nothing.
    ''' </summary>
    Sub CreateDataForComboBox()

        Me.comboBox1.Items.Add("AppStarting")
        Me.comboBox1.Items.Add("Arrow")
        Me.comboBox1.Items.Add("Cross")
        Me.comboBox1.Items.Add("Default")
        Me.comboBox1.Items.Add("Hand")
        Me.comboBox1.Items.Add("Help")
        Me.comboBox1.Items.Add("HSplit")
        Me.comboBox1.Items.Add("IBeam")
        Me.comboBox1.Items.Add("No")
        Me.comboBox1.Items.Add("NoMove2D")
        Me.comboBox1.Items.Add("NoMoveHoriz")
        Me.comboBox1.Items.Add("NoMoveVert")
        Me.comboBox1.Items.Add("PanEast")
        Me.comboBox1.Items.Add("PanNE")
        Me.comboBox1.Items.Add("PanNorth")
        Me.comboBox1.Items.Add("PanSouth")
        Me.comboBox1.Items.Add("PanSW")
        Me.comboBox1.Items.Add("PanWest")
        Me.comboBox1.Items.Add("SizeAll")
        Me.comboBox1.Items.Add("SizeNESW")
        Me.comboBox1.Items.Add("SizeNS")
        Me.comboBox1.Items.Add("SizeNWSE")
        Me.comboBox1.Items.Add("SizeWE")
        Me.comboBox1.Items.Add("UpArrow")
        Me.comboBox1.Items.Add("VSplit")
        Me.comboBox1.Items.Add("WaitCursor")
        Me.comboBox1.Items.Add("CustomImage")
    End Sub

End Class
End Namespace
