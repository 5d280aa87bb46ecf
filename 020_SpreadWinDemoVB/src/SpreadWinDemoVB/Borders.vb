' Builds a picture-framing order form on one Spread sheet. The Load handler lays out a frame-style
' combo box, two color pickers, a matte checkbox, a picture cell and price, tax and total rows,
' then draws the first frame. Each editor event handler (combo selection, color edit, checkbox or
' button click) reads the style index, frame color, matte flag and matte color from fixed cells
' and passes them to DoBorder. DoBorder builds the border, puts it on the picture cell and writes
' the price, and sheet formulas derive tax and total from that price. The handlers rely on the
' cell positions set in Load staying unchanged.
Imports System.Reflection
Imports FarPoint.Win.Spread.Model
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.CellType

Namespace SpreadWinDemoVB
    Partial Public Class Borders
        Inherits System.Windows.Forms.Form

        Public Sub New()
            MyBase.New()

            'This call is required by the Windows Form Designer.
            InitializeComponent()

            'Add any initialization after the InitializeComponent() call

        End Sub

        ''' <summary>
        ''' Fires while a color picker is being edited. The edited row's color is read from the
        ''' picker control, because the cell may not hold it yet, and the other color is read from
        ''' its cell. Row 1 holds the frame color and row 2 the matte color.
        ''' </summary>
        Private Sub fpSpread1_EditChange(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.EditorNotifyEventArgs) Handles fpSpread1.EditChange
            If TypeOf e.EditingControl Is FpColorPicker Then
                Dim type As Integer = CInt(fpSpread1.ActiveSheet.Cells(0, 1).Value)
                Dim color1 As New Color(), color2 As New Color()
                If e.Row = 1 Then
                    color1 = CType(e.EditingControl, FpColorPicker).Color
                    color2 = CType(fpSpread1.ActiveSheet.Cells(2, 1).Value, Color)
                ElseIf e.Row = 2 Then
                    color2 = CType(e.EditingControl, FpColorPicker).Color
                    color1 = CType(fpSpread1.ActiveSheet.Cells(1, 1).Value, Color)

                End If
                Dim matte As Boolean = CBool(fpSpread1.ActiveSheet.Cells(2, 0).Value)
                ' Ends editing so the picked color is stored in its cell, because the other
                ' handlers read both colors back from cells (1,1) and (2,1).
                fpSpread1.StopCellEditing()
                DoBorder(type, color1, matte, color2)
            End If
        End Sub
        ''' <summary>
        ''' Handles clicks on the matte checkbox at (2,0) and on button cells. The checkbox state
        ''' comes from the editing control rather than the cell. A button in row 1, which is the
        ''' image button Load places at column 4, opens a file dialog.
        ''' </summary>
        Private Sub fpSpread1_ButtonClicked(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.EditorNotifyEventArgs) Handles fpSpread1.ButtonClicked
            If TypeOf e.EditingControl Is FarPoint.Win.FpCheckBox Then
                Dim matteCheck As FarPoint.Win.FpCheckBox = CType(e.EditingControl, FarPoint.Win.FpCheckBox)

                Dim color1 As System.Drawing.Color = CType(fpSpread1.ActiveSheet.Cells(1, 1).Value, System.Drawing.Color)
                Dim color2 As System.Drawing.Color = CType(fpSpread1.ActiveSheet.Cells(2, 1).Value, System.Drawing.Color)
                Dim type As Integer = CInt(fpSpread1.ActiveSheet.Cells(0, 1).Value)
                DoBorder(type, color1, matteCheck.Checked, color2)

            ElseIf e.Row = 1 Then
                'Insert an Image
                Dim fileDialog As OpenFileDialog = New OpenFileDialog
                fileDialog.Filter = "Image Files(*.BMP;*.JPG;*.GIF)|*.BMP;*.JPG;*.GIF|All files (*.*)|*.*"
                fileDialog.FilterIndex = 0
                If fileDialog.ShowDialog() = DialogResult.OK Then
                    Dim img As Image
                    ' The file is copied into a new Bitmap and the loaded image is disposed at
                    ' once, so the cell never holds an image tied to the open file.
                    Using loaded As Image = Image.FromFile(fileDialog.FileName)
                        img = New Bitmap(loaded)
                    End Using
                    ' The old picture is kept aside and disposed only after the cell points at the
                    ' new one, so the sheet never references a disposed image.
                    Dim oldImg As Image = TryCast(fpSpread1.ActiveSheet.Cells(3, 2).Value, Image)
                    fpSpread1.ActiveSheet.Cells(3, 2).Value = img
                    If oldImg IsNot Nothing Then oldImg.Dispose()

                    ' Redraws with the current settings so the border is reapplied around the new
                    ' picture and the columns are resized.
                    Dim type As Integer = CInt(fpSpread1.ActiveSheet.Cells(0, 1).Value)
                    Dim color1 As System.Drawing.Color = CType(fpSpread1.ActiveSheet.Cells(1, 1).Value, Color)
                    Dim color2 As System.Drawing.Color = CType(fpSpread1.ActiveSheet.Cells(2, 1).Value, Color)
                    Dim matte As Boolean = CBool(fpSpread1.ActiveSheet.Cells(2, 0).Value)
                    DoBorder(type, color1, matte, color2)
                End If
            End If
        End Sub
        ''' <summary>
        ''' Only the style combo at (0,1) triggers a redraw. SelectedIndex comes from the control
        ''' because the new choice may not be in the cell yet. Indexes 0, 1 and 2 follow the item
        ''' order Solid, Antique, Glossy set in Load.
        ''' </summary>
        Private Sub fpSpread1_ComboSelChange(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.EditorNotifyEventArgs) Handles fpSpread1.ComboSelChange
            If e.Row = 0 And e.Column = 1 Then
                Dim type As Integer = CType(e.EditingControl, FarPoint.Win.FpCombo).SelectedIndex
                Dim color1 As System.Drawing.Color = CType(fpSpread1.ActiveSheet.Cells(1, 1).Value, Color)
                Dim color2 As System.Drawing.Color = CType(fpSpread1.ActiveSheet.Cells(2, 1).Value, Color)
                Dim matte As Boolean = CBool(fpSpread1.ActiveSheet.Cells(2, 0).Value)
                DoBorder(type, color1, matte, color2)
            End If
        End Sub

        ''' <summary>
        ''' Maps the style index to a border object and a base price, adds 9.99 for a matte, writes
        ''' the price to B5 and sets the border on the picture cell (3,2). For example, Antique with
        ''' matte gives 19.99 + 9.99 = 29.98, and the formulas then give tax .15 * 29.98 = 4.497 and
        ''' a total of 34.477.
        ''' </summary>
        Private Sub DoBorder(ByVal type As Integer, ByVal c As System.Drawing.Color, ByVal matte As Boolean, ByVal matteColor As System.Drawing.Color)

            Dim b As FarPoint.Win.IBorder = Nothing
            Dim w As Decimal = 0
            Select Case type
                Case 0
                    b = New LineBorderNew(c, matte, matteColor)
                    w = 12.99D
                Case 1
                    b = New AntiqueBorder(c, matte, matteColor)
                    w = 19.99D
                Case 2
                    b = New GlossyBorder(c, matte, matteColor)
                    w = 17.99D

            End Select
            If matte Then w += 9.99D
            fpSpread1.ActiveSheet.Cells(4, 1).Value = w
            fpSpread1.ActiveSheet.Cells(3, 2).Border = b
            ' Columns 1, 4 and 0 are set to their preferred widths after the price and border
            ' change, so their contents fit the new values.
            fpSpread1.ActiveSheet.SetColumnWidth(1, CInt(fpSpread1.ActiveSheet.GetPreferredColumnWidth(1, True)))
            fpSpread1.ActiveSheet.SetColumnWidth(4, CInt(fpSpread1.ActiveSheet.GetPreferredColumnWidth(4, True)))
            fpSpread1.ActiveSheet.SetColumnWidth(0, CInt(fpSpread1.ActiveSheet.GetPreferredColumnWidth(0, True)))

        End Sub
        ''' <summary>
        ''' Lays out the whole form. The handlers read values from the cell positions set here, so
        ''' moving a control means changing those handlers too.
        ''' </summary>
        Private Sub New_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
            fpSpread1.FocusRenderer = Nothing
            fpSpread1.ActiveSheet.RowHeaderVisible = False
            fpSpread1.ActiveSheet.ColumnHeaderAutoText = HeaderAutoText.Blank
            fpSpread1.ActiveSheet.RowHeaderAutoText = HeaderAutoText.Blank
            ' Grid lines are turned off so the sheet reads as a form rather than a grid.
            fpSpread1.ActiveSheet.HorizontalGridLine = New FarPoint.Win.Spread.GridLine(FarPoint.Win.Spread.GridLineType.None)
            fpSpread1.ActiveSheet.VerticalGridLine = New FarPoint.Win.Spread.GridLine(FarPoint.Win.Spread.GridLineType.None)

            fpSpread1.ActiveSheet.Columns.Count = 6
            fpSpread1.ActiveSheet.Rows.Count = 7

            fpSpread1.ActiveSheet.Cells(0, 0).Text = "框架样式..."
            'combo box
            Dim combo As ComboBoxCellType = New ComboBoxCellType
            combo.Items = New String() {"Solid", "Antique", "Glossy"}
            ' The cell stores the selected position rather than the text, which is why the
            ' handlers read cell (0,1) with CInt.
            combo.EditorValue = EditorValue.Index
            fpSpread1.ActiveSheet.Cells(0, 1).CellType = combo
            fpSpread1.ActiveSheet.Cells(0, 1).Value = 0

            fpSpread1.ActiveSheet.Cells(1, 0).Text = "选择颜色..."
            'color picker
            Dim colorPicker As ColorPickerCellType = New ColorPickerCellType
            colorPicker.DropDown = True
            ' One picker cell type covers rows 1 and 2 of column 1: the frame color in row 1 and
            ' the matte color in row 2.
            fpSpread1.ActiveSheet.Cells(1, 1, 2, 1).CellType = colorPicker
            fpSpread1.ActiveSheet.Cells(1, 1).Value = Color.SandyBrown
            fpSpread1.ActiveSheet.Cells(2, 1).Value = Color.White

            'image
            Dim s As System.IO.Stream = Assembly.GetExecutingAssembly().GetManifestResourceStream("SpreadWinDemoVB.babyd.PNG")
            ' If the embedded resource is not found, the stream is Nothing and the picture cell
            ' starts empty.
            If Not s Is Nothing Then fpSpread1.ActiveSheet.Cells(3, 2).Value = New Bitmap(s)
            Dim imageCell As ImageCellType = New ImageCellType(FarPoint.Win.RenderStyle.Stretch)
            fpSpread1.ActiveSheet.Cells(3, 2).Locked = True

            fpSpread1.ActiveSheet.Cells(3, 2).CellType = imageCell
            fpSpread1.ActiveSheet.Cells(3, 2).HorizontalAlignment = CellHorizontalAlignment.Center
            fpSpread1.ActiveSheet.Cells(3, 2).VerticalAlignment = CellVerticalAlignment.Center

            'checkbox
            Dim check As CheckBoxCellType = New CheckBoxCellType
            check.Caption = "Add Matte"
            fpSpread1.ActiveSheet.Cells(2, 0).CellType = check
            fpSpread1.ActiveSheet.Cells(2, 0).Value = True

            Dim currency As CurrencyCellType = New CurrencyCellType
            ' Currency formatting applies to price, tax and total in B5:B7.
            fpSpread1.ActiveSheet.Cells(4, 1, 6, 1).CellType = currency


            Dim buttonType As ButtonCellType = New ButtonCellType
            buttonType.Text = "签出"
            fpSpread1.ActiveSheet.Cells(6, 4).CellType = buttonType
            Dim button2Type As ButtonCellType = New ButtonCellType
            button2Type.Text = "选择图片"
            fpSpread1.ActiveSheet.Cells(1, 4).CellType = button2Type

            ' The labels, picture and price cells in rows 3 to 6 are marked locked. The picture
            ' changes only through the image button.
            fpSpread1.ActiveSheet.Cells(3, 0, 6, 2).Locked = True

            fpSpread1.ActiveSheet.Cells(4, 0).Text = "价格"
            fpSpread1.ActiveSheet.Cells(5, 0).Text = "税收"
            fpSpread1.ActiveSheet.Cells(6, 0).Text = "合计"
            fpSpread1.ActiveSheet.Cells(5, 1).Border = New underlineborder(2, Nothing)

            ' Tax is 15% of the price in B5, and the total is B5 plus B6, so both follow each
            ' price DoBorder writes. For example, 22.98 gives 3.447 and 26.427.
            fpSpread1.ActiveSheet.Cells(5, 1).Formula = ".15*B5"
            fpSpread1.ActiveSheet.Cells(6, 1).Formula = "B5+B6"
            ' Keeps the last three rows (price, tax, total) frozen at the bottom of the view.
            fpSpread1.ActiveSheet.FrozenTrailingRowCount = 3
            ' Column 2 and row 3 take the picture cell's preferred size so the stretched image has
            ' room, and column 3 becomes a narrow gap.
            fpSpread1.ActiveSheet.SetColumnWidth(2, fpSpread1.ActiveSheet.GetPreferredCellSize(3, 2).Width)
            fpSpread1.ActiveSheet.SetRowHeight(3, fpSpread1.ActiveSheet.GetPreferredCellSize(3, 2).Height)
            fpSpread1.ActiveSheet.SetColumnWidth(3, 5)

            ' The header title spans all six columns and is centered across them.
            fpSpread1.ActiveSheet.ColumnHeader.Cells(0, 0).ColumnSpan = 6
            fpSpread1.ActiveSheet.ColumnHeader.Cells(0, 0).HorizontalAlignment = CellHorizontalAlignment.Center
            fpSpread1.ActiveSheet.ColumnHeader.Cells(0, 0).Text = "FarPoint Framing Service"
            fpSpread1.ActiveSheet.ColumnHeader.Cells(0, 0).ForeColor = Color.Orange
            fpSpread1.ActiveSheet.ColumnHeader.Cells(0, 0).Font = New Font("宋体", 14, FontStyle.Bold)
            fpSpread1.ActiveSheet.Cells(0, 0, 2, 0).Font = New Font("宋体", 9, FontStyle.Bold)

            fpSpread1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
            fpSpread1.SelectionBlockOptions = SelectionBlockOptions.None

            ' Draws the first frame with the same values placed in the cells above: Solid style,
            ' sandy-brown frame, matte on, white matte. The starting price is 12.99 + 9.99 =
            ' 22.98.
            DoBorder(0, Color.SandyBrown, True, Color.White)
        End Sub
    End Class
End Namespace
