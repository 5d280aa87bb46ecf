' Edits a page header or footer as nine rows of left, centre and right text cells, and converts
' between that grid and a slash-marker string held in pi.Header or pi.Footer. InitSpread lays out
' the sheet. GetHeaderDetail parses a string into cells, keeping a running font state in the class
' fields, and AddCellData applies that state whenever an alignment marker names a cell.
' SaveConfiguration goes the other way, calling GetCellData for each filled cell. The option
' control picks whether the header or the footer is loaded and saved, a "..." button beside each
' text column opens a font dialog, and a right-click toggles a page-number placeholder.
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.CellType
Imports FarPoint.Win
Namespace SpreadWinDemoVB
Public Class headerfooter
    ''' <summary>
    ''' Running font state for parsing: GetHeaderDetail sets these from the f-markers and
    ''' AddCellData reads them. They persist between cells, rows and calls, so a cell takes whatever
    ''' font markers were seen last.
    ''' </summary>
    Private fpfontbold, fpfontunderline, fpfontstrikethru As Boolean
    Private fpfontname As String
    Private fpfontsize As Short
    Private fpfontitalic As Boolean

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    ''' <summary>
    ''' Rebuilds the marker string from the grid and stores it in the header or the footer,
    ''' depending on the option.
    ''' </summary>
    Sub SaveConfiguration()
        Dim tempstring As String = ""
        ' Ending edit mode first commits any cell still being typed in, so its text is included in
        ' the output.
        Me.fpSpread1.GetRootWorkbook.EditMode = False
        Dim R, C As Integer
        ' Every row up to NonEmptyRowCount ends with the two literal characters "/n", even when it
        ' is empty. The parser counts these to move down a row, so a blank middle row keeps the
        ' rows after it in place.
        For R = 0 To CType(Me.fpSpread1.Sheets(0).Models.Data, FarPoint.Win.Spread.Model.BaseSheetDataModel).NonEmptyRowCount - 1
            C = 0
            ' Only columns 0, 2 and 4 hold text; stepping by 2 skips the button columns.
            Do While C <= 5
                If Me.fpSpread1.Sheets(0).Cells(R, C).Text <> "" Then
                    tempstring &= GetCellData(R, C)
                End If
                C += 2
            Loop
            tempstring &= "/n"
        Next
        ' The checked option means header, and the unchecked one means footer, matching the load
        ' in the CheckedChanged handler.
        If _Option3_0.Checked Then
            pi.Header = tempstring
        Else
            pi.Footer = tempstring
        End If
    End Sub
    ''' <summary>
    ''' Sets the sheet to 6 columns and 9 rows with no grid lines. The even columns hold text, and
    ''' each odd column holds a "..." button for the text cell on its left.
    ''' </summary>
    Sub InitSpread()
        Me.fpSpread1.Sheets(0).ColumnHeader.AutoText = HeaderAutoText.Blank
        Me.fpSpread1.Sheets(0).ColumnCount = 6
        Me.fpSpread1.Sheets(0).Columns(0).Width = 5
        Me.fpSpread1.Sheets(0).RowCount = 9
        Me.fpSpread1.Sheets(0).HorizontalGridLine = New GridLine(GridLineType.None)
        Me.fpSpread1.Sheets(0).VerticalGridLine = New GridLine(GridLineType.None)
        Me.fpSpread1.Sheets(0).ColumnHeaderVisible = True
        Me.fpSpread1.Sheets(0).RowHeaderVisible = True
        Me.fpSpread1.GetRootWorkbook.ScrollBarTrackPolicy = FarPoint.Win.Spread.ScrollBarTrackPolicy.Vertical
        Dim bt As New FarPoint.Win.Spread.CellType.ButtonCellType
        Dim I As Integer
        I = 1
        ' Gives columns 1, 3 and 5 the button cell type; all three share the one ButtonCellType
        ' instance.
        Do While I <= 5
            Me.fpSpread1.Sheets(0).Columns(I).Font = New Font(Me.fpSpread1.Font.Name, 10, FontStyle.Bold)
            bt.Text = "..."
            Me.fpSpread1.Sheets(0).Columns(I).CellType = bt
            I += 2
        Loop
        Me.fpSpread1.GetRootWorkbook.ButtonDrawMode = FarPoint.Win.Spread.ButtonDrawModes.CurrentColumn
        I = 0

        ' Widens columns 0, 2 and 4 to 145, overriding the width of 5 set on column 0 above.
        Do While I <= 5
            Me.fpSpread1.Sheets(0).Columns(I).Width = 145
            I += 2
        Loop

        ' Labels the row headers 1 to 9 for display; the row index the parser uses starts at 0.
        For I = 0 To Me.fpSpread1.Sheets(0).RowCount - 1
            Me.fpSpread1.Sheets(0).RowHeader.Cells(I, 0).Text = "行 " + (I + 1).ToString
            Me.fpSpread1.Sheets(0).RowHeader.Columns(0).Width = 60
        Next
        Me.fpSpread1.Sheets(0).ColumnHeader.Cells(0, 0).Text = "左适应"
        Me.fpSpread1.Sheets(0).ColumnHeader.Cells(0, 2).Text = "中间"
        Me.fpSpread1.Sheets(0).ColumnHeader.Cells(0, 4).Text = "右适应"
        I = 1
        ' Runs for I = 1, 3 and 5 (7 exceeds 6). It narrows the button columns to 18 and gives the
        ' same-numbered rows a light-gray one-pixel border.
        Do While I <= 6
            Me.fpSpread1.Sheets(0).Rows(I).Border = New LineBorder(Color.FromArgb(192, 192, 192), 1, False, False, True, False)
            Me.fpSpread1.Sheets(0).Columns(I).Width = 18
            I += 2
        Loop


    End Sub
    ''' <summary>
    ''' Encodes one cell as markers. A bold centre cell reading "Title" gives
    ''' "/fb1/fi0/fu0/fk0/cTitle", preceded by the font's /fn"name"/fz"size".
    ''' </summary>
    Function GetCellData(ByVal Row As Integer, ByVal Col As Integer) As String
        ' The composite style merges the cell's own style with inherited row, column and sheet
        ' styles, so a font set at any of those levels is found.
        Dim tempstyle As FarPoint.Win.Spread.StyleInfo = Me.fpSpread1.Sheets(0).Models.Style.GetCompositeInfo(Row, Col, -1, Nothing)
        Dim retval As String
        retval = ""
        ' When no font is found, the default font is substituted. The font's name and size are
        ' written in quotes, e.g. /fz"10".
        If tempstyle.Font Is Nothing Then
            tempstyle.Font = New Font("宋体", 10, FontStyle.Regular)
        End If
        retval = "/fn" + ControlChars.Quote + tempstyle.Font.Name + ControlChars.Quote + "/fz" + ControlChars.Quote + tempstyle.Font.Size.ToString() + ControlChars.Quote
        If tempstyle.Font.Bold Then
            retval = retval + "/fb1"
        Else
            retval = retval + "/fb0"
        End If
        If tempstyle.Font.Italic Then
            retval = retval + "/fi1"
        Else
            retval = retval + "/fi0"
        End If
        If tempstyle.Font.Underline Then
            retval = retval + "/fu1"
        Else
            retval = retval + "/fu0"
        End If
        If tempstyle.Font.Strikeout Then
            retval = retval + "/fk1"
        Else
            retval = retval + "/fk0"
        End If
        ' The alignment marker must come after the font markers, because the parser applies the
        ' collected font at the moment it reads /l, /c or /r.
        If Col = 0 Then retval = retval + "/l"
        If Col = 2 Then retval = retval + "/c"
        If Col = 4 Then retval = retval + "/r"
        ' The placeholder text is saved as the /p marker instead of as literal text, and is turned
        ' back into the placeholder when parsed.
        If Me.fpSpread1.Sheets(0).Cells(Row, Col).Text <> "<Page Number>" Then
            retval &= Me.fpSpread1.Sheets(0).Cells(Row, Col).Text
        Else
            retval &= "/p"
        End If
        GetCellData = retval
    End Function
    ''' <summary>
    ''' Clears the grid and refills it from a marker string. For example,
    ''' "/fn"Arial"/fz"10"/fb1/fi0/fu0/fk0/cTitle/n" sets the font state, applies it to row 0 column
    ''' 2, and writes "Title" there.
    ''' </summary>
    Sub GetHeaderDetail(ByVal detailtext As String)

        ' The clear runs before the empty-input checks, so a Nothing or empty string leaves an
        ' empty grid.
        Me.fpSpread1.Sheets(0).ClearRange(0, 0, Me.fpSpread1.Sheets(0).RowCount, Me.fpSpread1.Sheets(0).ColumnCount, True)

        If detailtext Is Nothing Then
            Return
        End If
        If detailtext.Length = 0 Then
            Return
        End If
        ' These hold the cursor: row advances on each /n, and col is set by the last alignment
        ' marker. Text and /p are written at this position.
        Dim row As Long = 0
        Dim col As Long = 0
        Dim Start As Integer
        Dim I As Integer = 0
        Start = 1
        Do While I < detailtext.Length

            If detailtext.Substring(I, 1) = "/" Then
                I += 1
                Select Case detailtext.Substring(I, 1)
                    Case "n"
                        row += 1
                    Case "l"
                        ' Each alignment marker applies the current font state to its cell and
                        ' moves the cursor there.
                        AddCellData(row, 0)
                        col = 0
                    Case "r"
                        AddCellData(row, 4)
                        col = 4
                    Case "c"
                        AddCellData(row, 2)
                        col = 2
                    Case "p"
                        ' Rebuilds the locked, gray placeholder in the same form the right-click
                        ' handler creates.
                        Me.fpSpread1.Sheets(0).Cells(row, col).Locked = True
                        Me.fpSpread1.Sheets(0).Cells(row, col).ForeColor = Color.Gray
                        Me.fpSpread1.Sheets(0).Cells(row, col).Text = "<Page Number>"
                    Case "f"
                        I += 1
                        Select Case detailtext.Substring(I, 1)
                            Case "n"
                                I += 2
                                Start = I
                                Do While detailtext.Substring(I, 1) <> ControlChars.Quote
                                    I += 1
                                    ' Any quoted value or text run of 100 characters stops the
                                    ' parse with a message, leaving the cells already filled in
                                    ' place.
                                    If I - Start = 100 Then
                                        MessageBox.Show("Error parsing FONT NAME", "GetHeaderDetail")
                                        Return
                                    End If
                                Loop
                                fpfontname = detailtext.Substring(Start, I - Start)
                            Case "z"
                                I += 2
                                Start = I
                                Do While detailtext.Substring(I, 1) <> ControlChars.Quote
                                    I += 1
                                    If I - Start = 100 Then
                                        MessageBox.Show("Error parsing FONT SIZE", "GetHeaderDetail")
                                        Return
                                    End If
                                Loop
                                fpfontsize = Short.Parse(detailtext.Substring(Start, I - Start))
                            ' For the flag markers, only "0" means off; any other character after
                            ' the letter turns the flag on.
                            Case "b"
                                I += 1
                                If detailtext.Substring(I, 1) = "0" Then
                                    fpfontbold = False
                                Else
                                    fpfontbold = True
                                End If
                            Case "i"
                                I += 1
                                If detailtext.Substring(I, 1) = "0" Then
                                    fpfontitalic = False
                                Else
                                    fpfontitalic = True
                                End If
                            Case "u"
                                I += 1
                                If detailtext.Substring(I, 1) = "0" Then
                                    fpfontunderline = False
                                Else
                                    fpfontunderline = True
                                End If
                            Case "k"
                                I += 1
                                If detailtext.Substring(I, 1) = "0" Then
                                    fpfontstrikethru = False
                                Else
                                    fpfontstrikethru = True
                                End If
                        End Select
                End Select
            Else
                ' A text run continues up to the next slash. Saved strings always end a row with
                ' "/n", so text written by SaveConfiguration is followed by one.
                Start = I
                Do While detailtext.Substring(I, 1) <> "/"
                    I += 1
                    If I - Start = 100 Then
                        MessageBox.Show("Error parsing TEXT", "GetHeaderDetail")
                        Return
                    End If

                Loop
                Me.fpSpread1.Sheets(0).Cells(row, col).Text = detailtext.Substring(Start, I - Start)
                ' Steps back so that the shared increment below lands on the slash, which the next
                ' pass then reads as a marker.
                I -= 1
            End If
            I += 1
        Loop
    End Sub

    ''' <summary>
    ''' Builds a Font from the parsed name, size and the four flags, combined as FontStyle bits, and
    ''' sets it on the cell.
    ''' </summary>
    Sub AddCellData(ByVal row As Integer, ByVal col As Integer)
        Dim tempstyle As FontStyle
        tempstyle = System.Drawing.FontStyle.Regular
        If fpfontbold Then
            tempstyle = tempstyle Or System.Drawing.FontStyle.Bold
        End If
        If fpfontunderline Then
            tempstyle = tempstyle Or System.Drawing.FontStyle.Underline
        End If
        If fpfontitalic Then
            tempstyle = tempstyle Or System.Drawing.FontStyle.Italic
        End If
        If fpfontstrikethru Then
            tempstyle = tempstyle Or System.Drawing.FontStyle.Strikeout
        End If
        Me.fpSpread1.Sheets(0).Cells(row, col).Font = New Font(fpfontname, CSng(fpfontsize), tempstyle)
    End Sub
    Private Sub New_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' InitSpread must run first, because it sets the 9-by-6 size that the clear and the parsed
        ' cell writes rely on. The form always opens on the header.
        InitSpread()
        GetHeaderDetail(pi.Header)
    End Sub

    Private Sub button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles button3.Click
        ' Saves, then closes the form.
        Me.SaveConfiguration()
        Me.Close()
    End Sub

    Private Sub button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles button4.Click
        ' Closes the form without saving, so grid edits are not written back.
        Me.Close()
    End Sub

    Private Sub button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles button1.Click
        Me.SaveConfiguration()
        ' The save button stays disabled until the grid changes again; EditModeOn and the
        ' right-click handler enable it.
        Me.button1.Enabled = False
    End Sub

    Private Sub button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles button2.Click
        ' After confirmation, empties the selected string and reparses it. That clears the grid
        ' and returns early on the empty input.
        Dim Result As DialogResult = MessageBox.Show("是否清除文字并格式化所选的表头?", "清除", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
        If Result = DialogResult.Yes Then
            If _Option3_0.Checked Then
                pi.Header = ""
                GetHeaderDetail(pi.Header)
            Else
                pi.Footer = ""
                GetHeaderDetail(pi.Footer)
            End If
        End If
    End Sub

    Private Sub fpSpread1_ButtonClicked(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.EditorNotifyEventArgs) Handles fpSpread1.ButtonClicked
        ' The button sits one column to the right of the text cell it styles, so e.Column - 1 is
        ' the cell whose font is loaded and replaced.
        Me.fontDialog1.Font = Me.fpSpread1.Sheets(0).Cells(e.Row, e.Column - 1).Font
        Me.fontDialog1.Color = Me.fpSpread1.Sheets(0).Cells(e.Row, e.Column - 1).ForeColor
        Me.fontDialog1.ShowColor = True
        Me.fontDialog1.ShowDialog()
        ' The dialog result is not checked; on cancel the dialog still holds the preloaded font,
        ' so the cell keeps it. Any exception from the assignment is ignored.
        Try
            Me.fpSpread1.Sheets(0).Cells(e.Row, e.Column - 1).Font = Me.fontDialog1.Font
        Catch
        End Try
    End Sub

    Private Sub fpSpread1_EditModeOn(ByVal sender As Object, ByVal e As System.EventArgs) Handles fpSpread1.EditModeOn
        ' Starting an edit marks the grid as changed, so saving is allowed again.
        If Not (Me.button1.Enabled) Then
            Me.button1.Enabled = True
        End If
    End Sub
    ''' <summary>
    ''' On a right-click in a text column, acts on the active cell. An empty cell becomes the
    ''' page-number placeholder, the placeholder becomes an empty unlocked cell, and any other text
    ''' is replaced only after the user confirms.
    ''' </summary>
    Private Sub fpSpread1_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles fpSpread1.MouseUp
        Dim dr As DialogResult

        Dim ARow As Integer = Me.fpSpread1.Sheets(0).ActiveRowIndex
        Dim ACol As Integer = Me.fpSpread1.Sheets(0).ActiveColumnIndex
        If e.Button = System.Windows.Forms.MouseButtons.Right Then
            Select Case Me.fpSpread1.Sheets(0).ActiveColumnIndex
                Case 0
                    If Me.fpSpread1.Sheets(0).Cells(ARow, ACol).Text = "" Then
                        Me.fpSpread1.Sheets(0).Cells(ARow, ACol).Locked = True
                        Me.fpSpread1.Sheets(0).Cells(ARow, ACol).ForeColor = Color.Gray
                        Me.fpSpread1.Sheets(0).Cells(ARow, ACol).Text = "<Page Number>"
                    ElseIf Me.fpSpread1.Sheets(0).Cells(ARow, ACol).Text = "<Page Number>" Then
                        Me.fpSpread1.Sheets(0).Cells(ARow, ACol).Locked = False
                        Me.fpSpread1.Sheets(0).Cells(ARow, ACol).ForeColor = Color.Black
                        Me.fpSpread1.Sheets(0).Cells(ARow, ACol).Text = ""
                    Else
                        dr = MessageBox.Show("插入页码将会覆盖已有文字  是否替换已有文字？", "是否替换", MessageBoxButtons.YesNo)
                        If dr = DialogResult.Yes Then
                            Me.fpSpread1.Sheets(0).Cells(ARow, ACol).Locked = True
                            Me.fpSpread1.Sheets(0).Cells(ARow, ACol).ForeColor = Color.Gray
                            Me.fpSpread1.Sheets(0).Cells(ARow, ACol).Text = "<Page Number>"
                        End If
                    End If
                Case 2
                    If Me.fpSpread1.Sheets(0).Cells(ARow, ACol).Text = "" Then
                        Me.fpSpread1.Sheets(0).Cells(ARow, ACol).Locked = True
                        Me.fpSpread1.Sheets(0).Cells(ARow, ACol).ForeColor = Color.Gray
                        Me.fpSpread1.Sheets(0).Cells(ARow, ACol).Text = "<Page Number>"
                    ElseIf Me.fpSpread1.Sheets(0).Cells(ARow, ACol).Text = "<Page Number>" Then
                        Me.fpSpread1.Sheets(0).Cells(ARow, ACol).Locked = False
                        Me.fpSpread1.Sheets(0).Cells(ARow, ACol).ForeColor = Color.Black
                        Me.fpSpread1.Sheets(0).Cells(ARow, ACol).Text = ""
                    Else
                        dr = MessageBox.Show("插入页码将会覆盖已有文字  是否替换已有文字？", "是否替换", MessageBoxButtons.YesNo)
                        If dr = DialogResult.Yes Then
                            Me.fpSpread1.Sheets(0).Cells(ARow, ACol).Locked = True
                            Me.fpSpread1.Sheets(0).Cells(ARow, ACol).ForeColor = Color.Gray
                            Me.fpSpread1.Sheets(0).Cells(ARow, ACol).Text = "<Page Number>"
                        End If
                    End If
                Case 4
                    If Me.fpSpread1.Sheets(0).Cells(ARow, ACol).Text = "" Then
                        Me.fpSpread1.Sheets(0).Cells(ARow, ACol).Locked = True
                        Me.fpSpread1.Sheets(0).Cells(ARow, ACol).ForeColor = Color.Gray
                        Me.fpSpread1.Sheets(0).Cells(ARow, ACol).Text = "<Page Number>"
                    ElseIf Me.fpSpread1.Sheets(0).Cells(ARow, ACol).Text = "<Page Number>" Then
                        Me.fpSpread1.Sheets(0).Cells(ARow, ACol).Locked = False
                        Me.fpSpread1.Sheets(0).Cells(ARow, ACol).ForeColor = Color.Black
                        Me.fpSpread1.Sheets(0).Cells(ARow, ACol).Text = ""
                    Else
                        dr = MessageBox.Show("插入页码将会覆盖已有文字  是否替换已有文字？", "是否替换", MessageBoxButtons.YesNo)
                        If dr = DialogResult.Yes Then
                            Me.fpSpread1.Sheets(0).Cells(ARow, ACol).Locked = True
                            Me.fpSpread1.Sheets(0).Cells(ARow, ACol).ForeColor = Color.Gray
                            Me.fpSpread1.Sheets(0).Cells(ARow, ACol).Text = "<Page Number>"
                        End If
                    End If
            End Select
            ' Any right-click, even outside columns 0, 2 and 4, enables the save button.
            If Not (Me.button1.Enabled) Then
                Me.button1.Enabled = True
            End If
        End If
    End Sub


    ''' <summary>
    ''' Switching between header and footer bolds the selected option, reloads the grid from that
    ''' string, and relabels the save button. Unsaved grid edits are cleared by the reload. The
    ''' sheet-count check makes the handler return while the spread still has no sheets.
    ''' </summary>
    Private Sub _Option3_0_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles _Option3_0.CheckedChanged
        If Me.fpSpread1.Sheets.Count = 0 Then
            Return
        End If
        If _Option3_0.Checked Then
            Me._Option3_0.Font = New Font(Me._Option3_0.Font.Name, Me._Option3_0.Font.Size, FontStyle.Bold)
            Me._Option3_1.Font = New Font(Me._Option3_1.Font.Name, Me._Option3_1.Font.Size, FontStyle.Regular)
            GetHeaderDetail(pi.Header)
            button1.Text = "保存页眉文字"
        Else
            Me._Option3_1.Font = New Font(Me._Option3_1.Font.Name, Me._Option3_1.Font.Size, FontStyle.Bold)
            Me._Option3_0.Font = New Font(Me._Option3_0.Font.Name, Me._Option3_0.Font.Size, FontStyle.Regular)
            GetHeaderDetail(pi.Footer)
            button1.Text = "保存页脚文字"
        End If
    End Sub
End Class
End Namespace
