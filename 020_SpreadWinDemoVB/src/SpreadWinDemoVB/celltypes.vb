' Sets up and drives a Windows Forms demo of the Spread control's cell types, with one sheet per
' type at indexes 0 through 19. When the form loads, each Init method fills its own sheet with
' sample cells, cell types, values and sizes. Event handlers then respond as the user works.
' Switching sheets scrolls the tab strip, rewrites the two labels and starts or stops the progress
' timer. Editor events copy slider and combo values into neighbouring cells, follow in-sheet
' hyperlinks and change a radio group's look, and a checkbox regroups the multi-column combo's
' drop-down. Several handlers find sheets by fixed index, so the sheet order must match them.
Imports System.Globalization
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.CellType
Imports FP = FarPoint.Win

Namespace SpreadWinDemoVB
    ''' <summary>
    ''' Form class that uses the fields fpSpread1, Label1, Label2, progTimer and the named sheet
    ''' fields. The Load handler fills the sheets, and the other handlers only read or adjust cells
    ''' set up there. Sheets are reached two ways: by field in the Init methods and by index in the
    ''' handlers (0 for BarCode, 15 for Progress, 16 for RegularExpression, 18 for Slider). Both
    ''' must refer to the same sheets.
    ''' </summary>
    Public Class celltypes

        ''' <summary>
        ''' InitializeComponent has to run first, because it creates the control and sheet fields
        ''' that the Load handler and every other handler use.
        ''' </summary>
        Public Sub New()
            MyBase.New()

            'This call is required by the Windows Form Designer.
            InitializeComponent()

        End Sub

        ''' <summary>
        ''' Runs when a cell opens a sub-editor. Only a sub-editor that is itself an FpSpread is
        ''' handled, which covers the multi-column combo's drop-down list. Each opening re-reads the
        ''' checkbox at (0,1) on MultiColumnComboSheet and brings the list in line with it. Checked
        ''' means the first column is frozen, grouping is allowed and the data is grouped. Unchecked
        ''' means no frozen column, no grouping and the plain data model. Because this runs on every
        ''' opening, toggling the checkbox takes effect the next time the list drops down.
        ''' </summary>
        Private Sub fpSpread1_SubEditorOpening(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.SubEditorOpeningEventArgs) Handles fpSpread1.SubEditorOpening
            If TypeOf e.SubEditor Is FarPoint.Win.Spread.FpSpread Then
                ' The checkbox holds a Boolean once clicked, and InitMulitColumnCombo seeds it
                ' with False. A CType of Nothing to Boolean also gives False, so an unset cell
                ' reads as plain mode.
                Dim multiColActive As Boolean = CType(MultiColumnComboSheet.Cells(0, 1).Value, Boolean)
                With CType(e.SubEditor, FarPoint.Win.Spread.FpSpread)
                    ' Horizontal scrolling is off for the drop-down in both modes. Only the frozen
                    ' column and grouping differ between them.
                    .HorizontalScrollBarPolicy = ScrollBarPolicy.Never
                    ' IIf evaluates both branches and returns Object, hence the CInt. With the
                    ' option on, column 0 of the list stays in place while the rest scrolls.
                    .ActiveSheet.FrozenColumnCount = CInt(IIf(multiColActive, 1, 0))
                    ' AllowGroup follows the checkbox, while the group bar is hidden in both
                    ' modes.
                    .ActiveSheet.AllowGroup = IIf(multiColActive, True, False)
                    .ActiveSheet.GroupBarVisible = False
                    ' Wraps the data model only when it isn't already a GroupDataModel, so opening
                    ' the list twice with the option on doesn't wrap the wrapper again. The plain
                    ' And evaluates both sides, which does no harm here since both are simple
                    ' reads.
                    If Not TypeOf .Sheets(0).Models.Data Is FarPoint.Win.Spread.Model.GroupDataModel And multiColActive Then
                        ' The new GroupDataModel takes the current data model as its target. It is
                        ' unwrapped again through TargetModel, so the original model stays
                        ' reachable underneath.
                        Dim groupModel As New FarPoint.Win.Spread.Model.GroupDataModel(.Sheets(0).Models.Data)
                        ' One sort key: column index 3 with the ascending flag set. Group then
                        ' groups the rows by that key.
                        Dim sorts As SortInfo() = _
                            New SortInfo() {New SortInfo(3, True)}
                        groupModel.Group(sorts)
                        ' Replacing the sheet's data model is what makes the drop-down show the
                        ' grouped rows.
                        .Sheets(0).Models.Data = groupModel
                    ElseIf Not CBool(multiColActive) And TypeOf .Sheets(0).Models.Data Is FarPoint.Win.Spread.Model.GroupDataModel Then
                        ' This branch runs when the option is off but a grouped model is still in
                        ' place from an earlier opening. TargetModel gives back the model that was
                        ' wrapped above, restoring the flat list. When neither branch applies, the
                        ' model is already in the wanted state and nothing changes.
                        .Sheets(0).Models.Data = CType(.Sheets(0).Models.Data, FarPoint.Win.Spread.Model.GroupDataModel).TargetModel
                    End If
                End With
            End If
        End Sub

        ''' <summary>
        ''' Each time a slider editor's value changes, copies it into sheet 18, one column to the
        ''' left of the edited cell. InitSlider puts read-out cells holding 0 at (1,0), (3,0) and
        ''' (9,0), beside the sliders at (1,1), (3,1) and (9,1). For example, dragging the slider in
        ''' (1,1) to 40 writes 40 into (1,0) while the edit is still going. Only FpSlider editors
        ''' are handled; other editors pass through untouched.
        ''' </summary>
        Private Sub fpSpread1_EditChange(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.EditorNotifyEventArgs) Handles fpSpread1.EditChange
            If TypeOf e.EditingControl Is FarPoint.Win.FpSlider Then
                fpSpread1.Sheets(18).Cells(e.Row, e.Column - 1).Value = CType(e.EditingControl, FarPoint.Win.FpSlider).Value
            End If
        End Sub

        ''' <summary>
        ''' Starts or stops the animation of the progress cell. Starting attaches the Tick handler
        ''' and stopping detaches it, so the handler is present only while the timer should run.
        ''' fpSpread1_ActiveSheetChanged always calls doTimer(False) before it calls doTimer(True),
        ''' which keeps the handler attached at most once. RemoveHandler on a handler that isn't
        ''' attached does nothing, so stopping an idle timer does no harm.
        ''' </summary>
        Private Sub doTimer(ByVal start As Boolean)
            If start Then
                ' At 100 ms per tick and 5 added per tick, a run from 0 up to 100 takes 20 ticks,
                ' about two seconds. The next tick drops the value back to 0.
                progTimer.Interval = 100
                AddHandler progTimer.Tick, AddressOf progTimer_Tick
                progTimer.Start()
            Else
                RemoveHandler progTimer.Tick, AddressOf progTimer_Tick
                progTimer.Stop()
            End If
        End Sub

        ''' <summary>
        ''' Advances the Progress sheet's cell (1,3) by 5 each tick and recolours its bar. The
        ''' colour is picked from the value read before the increment, so it lags one step: 45 is
        ''' written as 50 but painted Yellow. The cell starts at 33 from InitProgress, so the first
        ''' pass runs 33, 38 and so on up to 98. Since 98 is still under 100, the next value is 103,
        ''' and after that the tick writes 0. Later passes use multiples of 5.
        ''' </summary>
        Private Sub progTimer_Tick(ByVal sender As Object, ByVal e As System.EventArgs)
            ' Sets the fill color based on the progress value        
            Dim tempColor As Color = Color.Empty
            ' Convert.ToInt32 accepts the Integer stored by InitProgress and also a numeric
            ' string. A cell with no value reads as 0.
            Dim progValue As Integer = Convert.ToInt32(fpSpread1.Sheets(15).Cells(1, 3).Value)
            ' IIf evaluates both branches, and either way the result is an Integer.
            fpSpread1.Sheets(15).Cells(1, 3).Value = IIf(progValue < 100, progValue + 5, 0)
            ' Bands by the old value: under 25 is Blue, 25 to 49 Yellow, 50 to 74 Orange, and 75
            ' and up Red.
            If progValue < 25 Then
                tempColor = System.Drawing.Color.Blue
            ElseIf (progValue < 50) Then
                tempColor = System.Drawing.Color.Yellow
            ElseIf (progValue < 75) Then
                tempColor = System.Drawing.Color.Orange
            Else
                tempColor = System.Drawing.Color.Red
            End If
            ' DirectCast needs the cell's type to be the ProgressCellType set in InitProgress and
            ' throws InvalidCastException otherwise. The colour is only assigned when it differs,
            ' so most ticks leave the cell type unchanged. For example, the ticks reading 0, 5,
            ' 10, 15 and 20 all choose Blue, and only the first of them can assign it.
            If DirectCast(fpSpread1.Sheets(15).Cells(1, 3).CellType, ProgressCellType).FillColor <> tempColor Then
                DirectCast(fpSpread1.Sheets(15).Cells(1, 3).CellType, ProgressCellType).FillColor = tempColor
            End If
        End Sub

        ''' <summary>
        ''' Keeps the tab strip scrolled to the block of eight tabs that holds the sheet being
        ''' activated. Indexes 0 to 7 show from tab 0, 8 to 15 from tab 8, and 16 and up from tab
        ''' 16. Select Case takes the first matching Case, so index 11 fails Is &lt; 8, matches Is
        ''' &lt; 16 and sets LeftTab to 8.
        ''' </summary>
        Private Sub fpSpread1_ActiveSheetChanging(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.ActiveSheetChangingEventArgs) Handles fpSpread1.ActiveSheetChanging
            Select Case e.ActivatedSheetIndex
                Case Is < 8
                    fpSpread1.LeftTab = 0
                Case Is < 16
                    fpSpread1.LeftTab = 8
                Case Else
                    fpSpread1.LeftTab = 16
            End Select
        End Sub

        ''' <summary>
        ''' Runs after the active sheet changes. It stops the progress timer first, then writes the
        ''' heading and description for the new sheet into Label1 and Label2. Only the Progress case
        ''' (index 15) restarts the timer, so the animation runs only while that sheet is shown.
        ''' Indexes outside 0 to 19 leave both labels as they were.
        ''' </summary>
        Private Sub fpSpread1_ActiveSheetChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles fpSpread1.ActiveSheetChanged
            doTimer(False)
            ' The case numbers are sheet indexes and must follow the order of the sheets. The
            ' handlers that read sheets 15, 16 and 18 by index rely on the same order.
            Select Case fpSpread1.ActiveSheetIndex
                Case 0
                    Me.Label1.Text = "单元格类型 - BarCode"
                    Me.Label2.Text = "这个例子演示了在Spread for Windows Forms当中不同的Barcode样式"
                Case 1
                    Me.Label1.Text = "单元格类型 - Button"
                    Me.Label2.Text = "图片, 渐变背景, 旋转文字和双态是 ButtonCellType 的主要功能。"
                Case 2
                    Me.Label1.Text = "单元格类型 - CheckBox"
                    Me.Label2.Text = "自定义CheckBox单元格的外观，使用不同的图片，不同的状态设置，以及不同的对齐方式和方向。"
                Case 3
                    Me.Label1.Text = "单元格类型 - ColorPicker"
                    Me.Label2.Text = "ColorPicker单元格类型能够用来显示颜色对话框或者下来的颜色对话框."
                Case 4
                    Me.Label1.Text = "单元格类型 - ComboBox"
                    Me.Label2.Text = "组合框可以返回选择的索引, 返回字符串或者用户自定义的项数据。 您也可以用您自己的列表控件来替换下拉列表。"
                Case 5
                    Me.Label1.Text = "单元格类型 - Currency"
                    Me.Label2.Text = "使用Currency单元格来管理数值类型的数据. 可以定制正数，负数，小数符号等等. 展开D列可以看保护的数据."
                Case 6
                    Me.Label1.Text = "单元格类型 - DateTime"
                    Me.Label2.Text = "DateTime类型可以用来显示任何有效的日期格式。 从内置的长格式和短格式到自定义的格式。 从下拉框中可以方便的选择日期。"
                Case 7
                    Me.Label1.Text = "单元格类型 - General"
                    Me.Label2.Text = "General单元格类型模拟了Excel的单元格类型. 根据用户的输入可以自动格式化数据."
                Case 8
                    Me.Label1.Text = "单元格类型 - HyperLink"
                    ' The description names cells in letter-number form. D2 and B6 are the
                    ' zero-based cells (1,3) and (5,1) that fpSpread1_ButtonClicked handles.
                    Me.Label2.Text = "超链接单元格可以导航到Web (cells B2, B4 和 D6) 或者根据您的偏好编码。 单元格 B4 有多个链接，而单元格 D2 和 B6 能导航到表中的位置。"
                Case 9
                    Me.Label1.Text = "单元格类型 - ListBox"
                    Me.Label2.Text = "使用ListBox单元格来显示一组选择项.  选择项的值或者索引能够被存储到单元格的值."
                Case 10
                    Me.Label1.Text = "单元格类型 - Mask"
                    Me.Label2.Text = "Mask单元格用来限制输入数据到用户指定的格式。添加多达10个自定义掩码字符。"
                Case 11
                    Me.Label1.Text = "单元格类型 - MultiColumnComboBox"
                    Me.Label2.Text = "MultiColumnComboBox单元格显示了一个可编程的,绑定并且多列的下拉Spread. "
                Case 12
                    Me.Label1.Text = "单元格类型 - MultiOption"
                    Me.Label2.Text = "MultiOption构建了一个标准的Radio button控件, 允许自定义图片,方向等."
                Case 13
                    Me.Label1.Text = "单元格类型 - Number"
                    Me.Label2.Text = "Number单元格类型能够用来显示各种格式的数据. 包括小数的格式."
                Case 14
                    Me.Label1.Text = "单元格类型 - Percent"
                    Me.Label2.Text = "百分比单元格类型可以用来把小数的数据格式化为百分比的形式。"
                Case 15
                    Me.Label1.Text = "单元格类型 - Progress"
                    Me.Label2.Text = "使用Progress单元格来表现你的数据作为一个可视的形式. 你可以用图片，渐变色来定义它的外观."
                    ' Restarted after the unconditional stop above, so the Tick handler is
                    ' attached exactly once while this sheet is active.
                    doTimer(True)
                Case 16
                    Me.Label1.Text = "单元格类型 - RegularExpression"
                    Me.Label2.Text = "RegularExpression单元格类型允许你根据离开编辑的模式来指定一个表达式. 在下面的单元格C3仅仅校验邮件地址. 通过修改C2单元格的表达式来制定C3单元格的表达式"
                Case 17
                    Me.Label1.Text = "单元格类型 - RichText"
                    Me.Label2.Text = "这个例子演示了在Spread for Windows Forms当中不同的Barcode样式"
                Case 18
                    Me.Label1.Text = "单元格类型 - Slider"
                    Me.Label2.Text = "Slider类型可以完全的自定义。 从滑块，轨道和刻度的颜色到方向和值等等。"
                Case 19
                    Me.Label1.Text = "单元格类型 - Text"
                    Me.Label2.Text = "文字单元格用来显示和编辑文字. 可以设置成一个密码单元格, 或者一个自动完成单元格类型!"
                Case Else
                    ' Do nothing
            End Select
        End Sub

        ''' <summary>
        ''' Reacts to clicks in button-like editors. The hyperlink editors at (1,3) and (5,1)
        ''' navigate inside the workbook: (1,3) moves the active cell to (5,1) on the same sheet,
        ''' and (5,1) switches to sheet 0. A multi-option editor at (1,3) changes the look of its
        ''' own radio buttons according to the chosen item. The row and column tests don't look at
        ''' the sheet, so the two uses of (1,3) are told apart only by the editor's type.
        ''' </summary>
        Private Sub fpSpread1_ButtonClicked(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.EditorNotifyEventArgs) Handles fpSpread1.ButtonClicked
            If TypeOf e.EditingControl Is FarPoint.Win.FpHyperlink Then
                If e.Row = 1 And e.Column = 3 Then
                    ' Zero-based (5,1) is cell B6, the hyperlink cell set up by InitHyperLink
                    ' whose own click leads to the first sheet.
                    fpSpread1.ActiveSheet.SetActiveCell(5, 1)
                ElseIf e.Row = 5 And e.Column = 1 Then
                    ' Switches sheets from code. The target, index 0, is the BarCode sheet.
                    fpSpread1.ActiveSheetIndex = 0
                End If
            ElseIf TypeOf e.EditingControl Is FarPoint.Win.FpMultiOption Then
                ' Only the radio group in (1,3), whose items are Default, Visual Style and User
                ' Images, gets this treatment. Other multi-option cells keep their settings.
                If e.Row = 1 And e.Column = 3 Then
                    With CType(e.EditingControl, FarPoint.Win.FpMultiOption)
                        ' Value is the index of the chosen item, 0 to 2, in the order of the Items
                        ' array given in InitMultiOption.
                        Select Case .Value
                            Case 0 ' Default
                                ' Each case changes both the open editor control, through the With
                                ' block, and the cell's MultiOptionCellType, so the control being
                                ' edited and the cell's own type carry the same settings. For
                                ' Default, pictures are cleared and visual styles turned off,
                                ' which matches the cell's starting state.
                                fpSpread1.ActiveSheet.Cells.Get(1, 3).VisualStyles = FarPoint.Win.VisualStyles.Off
                                .Picture = Nothing
                                .VisualStyles = FarPoint.Win.VisualStyles.Off
                                .Invalidate()
                                DirectCast(fpSpread1.ActiveSheet.Cells.Get(1, 3).CellType, FarPoint.Win.Spread.CellType.MultiOptionCellType).Picture = Nothing
                            Case 1 ' Visual Styles
                                ' Visual styles are switched on for both the cell and the editor.
                                ' Any user pictures left from the third option are cleared so the
                                ' themed buttons show.
                                fpSpread1.ActiveSheet.Cells.Get(1, 3).VisualStyles = FarPoint.Win.VisualStyles.On
                                .VisualStyles = FarPoint.Win.VisualStyles.On
                                .Picture = Nothing
                                DirectCast(fpSpread1.ActiveSheet.Cells.Get(1, 3).CellType, FarPoint.Win.Spread.CellType.MultiOptionCellType).Picture = Nothing
                                .Invalidate()
                                Exit Sub
                            Case 2 ' User Images
                                ' Visual styles are off in this case, and the pictures set below
                                ' replace the radio glyph for each state.
                                fpSpread1.ActiveSheet.Cells.Get(1, 3).VisualStyles = FarPoint.Win.VisualStyles.Off
                                ' Both images come from embedded resources. The names must match
                                ' the resource names exactly, namespace prefix and case included,
                                ' or GetManifestResourceStream returns Nothing.
                                Dim strm1 As IO.Stream = Me.GetType.Assembly.GetManifestResourceStream("SpreadWinDemoVB.face_sad.GIF")
                                Dim strm2 As IO.Stream = Me.GetType.Assembly.GetManifestResourceStream("SpreadWinDemoVB.face_happy.GIF")
                                ' Unselected and disabled buttons show the sad face; checked and
                                ' disabled-checked ones show the happy face. Each assignment
                                ' builds a separate Image from the stream.
                                .Picture(FP.RadioPictureType.Normal) = Image.FromStream(strm1)
                                .Picture(FP.RadioPictureType.Disabled) = Image.FromStream(strm1)
                                .Picture(FP.RadioPictureType.Checked) = Image.FromStream(strm2)
                                .Picture(FP.RadioPictureType.DisabledChecked) = Image.FromStream(strm2)
                                .VisualStyles = FarPoint.Win.VisualStyles.Off
                                ' The same four pictures are set on the cell's
                                ' MultiOptionCellType, so the cell type carries the same pictures
                                ' as the open editor.
                                DirectCast(fpSpread1.ActiveSheet.Cells.Get(1, 3).CellType, FarPoint.Win.Spread.CellType.MultiOptionCellType).Picture(FP.RadioPictureType.Normal) = Image.FromStream(strm1)
                                DirectCast(fpSpread1.ActiveSheet.Cells.Get(1, 3).CellType, FarPoint.Win.Spread.CellType.MultiOptionCellType).Picture(FP.RadioPictureType.Disabled) = Image.FromStream(strm1)
                                DirectCast(fpSpread1.ActiveSheet.Cells.Get(1, 3).CellType, FarPoint.Win.Spread.CellType.MultiOptionCellType).Picture(FP.RadioPictureType.Checked) = Image.FromStream(strm2)
                                DirectCast(fpSpread1.ActiveSheet.Cells.Get(1, 3).CellType, FarPoint.Win.Spread.CellType.MultiOptionCellType).Picture(FP.RadioPictureType.DisabledChecked) = Image.FromStream(strm2)
                        End Select
                    End With
                End If
            End If
        End Sub

        ''' <summary>
        ''' When a combo list closes, writes the cell type's editor value into the cell one column
        ''' to the right. On the ComboBox sheet that lands in column 2, under the Value heading, and
        ''' shows the three return kinds. Picking Oranges in (1,1) writes the item text. Picking
        ''' Georgia in (3,1) writes its ItemData, GA. Picking Blake in (5,1) writes its index, 3.
        ''' The cell type must implement IEditor, or the CType throws.
        ''' </summary>
        Private Sub fpSpread1_ComboCloseUp(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.EditorNotifyEventArgs) Handles fpSpread1.ComboCloseUp
            fpSpread1.ActiveSheet.Cells(e.Row, e.Column + 1).Value = CType(fpSpread1.ActiveSheet.Cells(e.Row, e.Column).CellType, FarPoint.Win.Spread.CellType.IEditor).GetEditorValue()
        End Sub

        Public Sub fpSpread1_Error(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.ErrorEventArgs) Handles fpSpread1.Error

        End Sub

        ''' <summary>
        ''' Editing B3 of the RegularExpression sheet (index 16) starts with the pattern typed into
        ''' B2, so the check made when the edit ends follows B2, as the description says.
        ''' </summary>
        Private Sub fpSpread1_EditModeOn(ByVal sender As Object, ByVal e As System.EventArgs) Handles fpSpread1.EditModeOn
            ' Only sheet 16 with active cell (2,1), which is B3, is handled. Any other edit start
            ' leaves every cell type alone.
            Dim sheet As SheetView = fpSpread1.ActiveSheet
            If fpSpread1.ActiveSheetIndex = 16 AndAlso sheet.ActiveRowIndex = 2 AndAlso sheet.ActiveColumnIndex = 1 Then
                ' Text rather than Value is read, so the pattern used is what B2 shows. The cast
                ' requires (2,1) to still carry the RegularExpressionCellType set in
                ' InitRegularExpression.
                CType(sheet.Cells(2, 1).CellType, RegularExpressionCellType).RegularExpression = sheet.Cells(1, 1).Text
            End If
        End Sub

        ''' <summary>
        ''' Builds every demo sheet once when the form loads. Each Init method touches only its own
        ''' sheet, plus the data source fetched for the multi-column combo, so the calls don't
        ''' depend on one another's order. They run in sheet-index order.
        ''' </summary>
        Private Sub New_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
            ' Turning off the insert tab keeps users from adding sheets through the tab strip, so
            ' the fixed indexes used in the event handlers keep pointing at the same sheets.
            fpSpread1.TabStripInsertTab = False
            InitBarCode()
            InitButton()
            InitCheckBox()
            InitColorPicker()
            InitCombo()
            InitCurrency()
            InitDateTime()
            InitGeneral()
            InitHyperLink()
            InitListBox()
            InitMask()
            InitMulitColumnCombo()
            InitMultiOption()
            InitNumber()
            InitPercent()
            InitProgress()
            InitRegularExpression()
            InitRichText()
            InitSlider()
            InitText()
        End Sub

#Region "Init"

#Region " BarCode"
        ''' <summary>
        ''' Fills the BarCode sheet as a grid of label and barcode pairs. Rows 1, 3, 5, 7 and 9 each
        ''' hold a label in column 0, 2 or 4, with its barcode one column to the right, and the
        ''' label cells are coloured Aqua. Every barcode cell gets its own BarCodeCellType object
        ''' with padding, a drawn size in millimetres, a symbology and a sample value. Row heights
        ''' and column widths set at the end give the drawn codes room.
        ''' </summary>
        Public Sub InitBarCode()
            ' The en-US culture is created with user overrides off, so the number formats cloned
            ' from it don't change with the machine's regional settings.
            Dim ci As New System.Globalization.CultureInfo("en-US", False)

            Dim bct39 As New BarCodeCellType
            Dim bct128 As New BarCodeCellType
            Dim bct49 As New BarCodeCellType
            Dim txt As New TextCellType
            Dim bctj8 As New BarCodeCellType
            Dim bct93 As New BarCodeCellType
            Dim txt2 As New TextCellType
            Dim bctj13 As New BarCodeCellType
            Dim bct2 As New BarCodeCellType
            Dim itf As New BarCodeCellType
            Dim postNet As New BarCodeCellType
            Dim bctupc As New BarCodeCellType
            Dim bctnw7 As New BarCodeCellType
            Dim eanu As New TextCellType
            Dim bctJP As New BarCodeCellType
            Dim pdf417 As New BarCodeCellType
            Dim qrCode As New BarCodeCellType

            'code 39
            BarCodeSheet.Cells(1, 0).ParseFormatString = "G"
            BarCodeSheet.Cells(1, 0).Value = "Code 39"
            BarCodeSheet.Cells(1, 0).BackColor = System.Drawing.Color.Aqua
            bct39.BarCodePadding = New BarCode.Quiet("", "")
            ' BarSize takes width and height as strings with a unit suffix. The column widths and
            ' row heights set at the end of the method give these cells their room.
            bct39.BarSize = New BarCode.BarSize("30.691mm", "17.197mm")
            bct39.Type = New BarCode.Code39("")
            BarCodeSheet.Cells(1, 1).CellType = bct39
            BarCodeSheet.Cells(1, 1).Value = "12345"

            ' code 128
            BarCodeSheet.Cells(1, 2).ParseFormatString = "G"
            BarCodeSheet.Cells(1, 2).Value = "Code 128"
            BarCodeSheet.Cells(1, 2).BackColor = System.Drawing.Color.Aqua
            bct128.BarCodePadding = New BarCode.Quiet("", "")
            bct128.BarSize = New BarCode.BarSize("32.014mm", "17.197mm")
            bct128.Type = New BarCode.Code128
            BarCodeSheet.Cells(1, 3).CellType = bct128
            ' Each cell gets its own clone of the en-US NumberFormatInfo, and the clone is then
            ' edited. No decimal digits and a single group size of 0 turn off both the fraction
            ' and digit grouping. With the "n" format string, 12345 comes out as 12345 instead of
            ' the default 12,345.00. Cloning keeps these edits from reaching the culture object or
            ' the other cells.
            BarCodeSheet.Cells(1, 3).ParseFormatInfo = CType(ci.NumberFormat.Clone(), System.IFormatProvider)
            CType(BarCodeSheet.Cells(1, 3).ParseFormatInfo, System.Globalization.NumberFormatInfo).NumberDecimalDigits = 0
            CType(BarCodeSheet.Cells(1, 3).ParseFormatInfo, System.Globalization.NumberFormatInfo).NumberGroupSizes = New Integer() {0}
            BarCodeSheet.Cells(1, 3).ParseFormatString = "n"
            BarCodeSheet.Cells(1, 3).Value = 12345

            'code 49 
            BarCodeSheet.Cells(1, 4).ParseFormatString = "G"
            BarCodeSheet.Cells(1, 4).Value = "Code 49"
            BarCodeSheet.Cells(1, 4).BackColor = System.Drawing.Color.Aqua
            bct49.BarCodePadding = New BarCode.Quiet("5.027mm", "5.027mm")
            bct49.BarSize = New BarCode.BarSize("30.691mm", "14.816mm")
            bct49.Type = New BarCode.Code49("")
            BarCodeSheet.Cells(1, 5).CellType = bct49
            ' Same integer-only parse format as the Code 128 cell, but the value stored here is
            ' the string "12345" rather than the number.
            BarCodeSheet.Cells(1, 5).ParseFormatInfo = CType(ci.NumberFormat.Clone(), System.IFormatProvider)
            CType(BarCodeSheet.Cells(1, 5).ParseFormatInfo, System.Globalization.NumberFormatInfo).NumberDecimalDigits = 0
            CType(BarCodeSheet.Cells(1, 5).ParseFormatInfo, System.Globalization.NumberFormatInfo).NumberGroupSizes = New Integer() {0}
            BarCodeSheet.Cells(1, 5).ParseFormatString = "n"
            BarCodeSheet.Cells(1, 5).Value = "12345"

            'jan-8
            BarCodeSheet.Cells(3, 0).BackColor = System.Drawing.Color.Aqua
            ' The label Jan 8 reads like a date, so this cell gets an explicit TextCellType plus a
            ' date-format parse setting with no format string. The other labels only set
            ' ParseFormatString "G".
            BarCodeSheet.Cells(3, 0).CellType = txt
            BarCodeSheet.Cells(3, 0).ParseFormatInfo = CType(ci.DateTimeFormat.Clone(), DateTimeFormatInfo)
            BarCodeSheet.Cells(3, 0).ParseFormatString = Nothing
            BarCodeSheet.Cells(3, 0).Value = "Jan 8"
            bctj8.BarCodePadding = New BarCode.Quiet("", "")
            bctj8.BarSize = New BarCode.BarSize("32.014mm", "14.816mm")
            bctj8.Type = New BarCode.JAN8
            BarCodeSheet.Cells(3, 1).CellType = bctj8
            ' Integer-only parse format again, as for the Code 128 cell, so the number 12345
            ' parses and shows without grouping or decimals.
            BarCodeSheet.Cells(3, 1).ParseFormatInfo = CType(ci.NumberFormat.Clone(), System.IFormatProvider)
            CType(BarCodeSheet.Cells(3, 1).ParseFormatInfo, System.Globalization.NumberFormatInfo).NumberDecimalDigits = 0
            CType(BarCodeSheet.Cells(3, 1).ParseFormatInfo, System.Globalization.NumberFormatInfo).NumberGroupSizes = New Integer() {0}
            BarCodeSheet.Cells(3, 1).ParseFormatString = "n"
            BarCodeSheet.Cells(3, 1).Value = 12345

            BarCodeSheet.Cells(3, 2).ParseFormatString = "G"
            BarCodeSheet.Cells(3, 2).Value = "Code 93"
            BarCodeSheet.Cells(3, 2).BackColor = System.Drawing.Color.Aqua
            bct93.BarCodePadding = New BarCode.Quiet("", "")
            bct93.BarSize = New BarCode.BarSize("30.691mm", "16.933mm")
            bct93.Type = New BarCode.Code93
            BarCodeSheet.Cells(3, 3).CellType = bct93
            BarCodeSheet.Cells(3, 3).ParseFormatInfo = CType(ci.NumberFormat.Clone(), System.IFormatProvider)
            CType(BarCodeSheet.Cells(3, 3).ParseFormatInfo, System.Globalization.NumberFormatInfo).NumberDecimalDigits = 0
            CType(BarCodeSheet.Cells(3, 3).ParseFormatInfo, System.Globalization.NumberFormatInfo).NumberGroupSizes = New Integer() {0}
            BarCodeSheet.Cells(3, 3).ParseFormatString = "n"
            BarCodeSheet.Cells(3, 3).Value = 12345

            ' Jan-13
            BarCodeSheet.Cells(3, 4).CellType = txt2
            BarCodeSheet.Cells(3, 4).ParseFormatInfo = CType(ci.DateTimeFormat.Clone(), DateTimeFormatInfo)
            BarCodeSheet.Cells(3, 4).ParseFormatString = Nothing
            ' The Jan 13 label gets the same treatment as Jan 8: its own TextCellType, so the
            ' date-like text stays text.
            BarCodeSheet.Cells(3, 4).Value = "Jan 13"
            BarCodeSheet.Cells(3, 4).BackColor = System.Drawing.Color.Aqua
            bctj13.BarCodePadding = New BarCode.Quiet("", "")
            bctj13.BarSize = New BarCode.BarSize("32.014mm", "16.933mm")
            bctj13.Type = New BarCode.JAN13
            BarCodeSheet.Cells(3, 5).CellType = bctj13
            BarCodeSheet.Cells(3, 5).ParseFormatInfo = CType(ci.NumberFormat.Clone(), System.IFormatProvider)
            CType(BarCodeSheet.Cells(3, 5).ParseFormatInfo, System.Globalization.NumberFormatInfo).NumberDecimalDigits = 0
            CType(BarCodeSheet.Cells(3, 5).ParseFormatInfo, System.Globalization.NumberFormatInfo).NumberGroupSizes = New Integer() {0}
            BarCodeSheet.Cells(3, 5).ParseFormatString = "n"
            BarCodeSheet.Cells(3, 5).Value = 123345

            ' Ean 128
            BarCodeSheet.Cells(5, 0).ParseFormatString = "G"
            BarCodeSheet.Cells(5, 0).BackColor = System.Drawing.Color.Aqua
            BarCodeSheet.Cells(5, 0).Value = "Ean 128"
            bct2.BarCodePadding = New BarCode.Quiet("", "")
            bct2.BarSize = New BarCode.BarSize("30.691mm", "14.287mm")
            bct2.Type = New BarCode.EAN128
            BarCodeSheet.Cells(5, 1).CellType = bct2
            BarCodeSheet.Cells(5, 1).Value = "12345"

            ' ITF
            BarCodeSheet.Cells(5, 2).ParseFormatString = "G"
            BarCodeSheet.Cells(5, 2).BackColor = System.Drawing.Color.Aqua
            BarCodeSheet.Cells(5, 2).Value = "ITF"
            itf.BarCodePadding = New BarCode.Quiet("", "")
            itf.BarSize = New BarCode.BarSize("32.014mm", "14.287mm")
            itf.Type = New BarCode.ITF("")
            BarCodeSheet.Cells(5, 3).CellType = itf
            BarCodeSheet.Cells(5, 3).Value = "12345"

            ' PostNet
            BarCodeSheet.Cells(5, 4).ParseFormatString = "G"
            BarCodeSheet.Cells(5, 4).BackColor = System.Drawing.Color.Aqua
            BarCodeSheet.Cells(5, 4).Value = "PostNet"
            postNet.BarCodePadding = New BarCode.Quiet("", "")
            postNet.BarSize = New BarCode.BarSize("30.691mm", "12.7mm")
            postNet.FixedLength = 12
            postNet.Type = New BarCode.PostNet
            BarCodeSheet.Cells(5, 5).CellType = postNet
            BarCodeSheet.Cells(5, 5).Value = "12345"

            ' UPC
            BarCodeSheet.Cells(7, 0).ParseFormatString = "G"
            BarCodeSheet.Cells(7, 0).BackColor = System.Drawing.Color.Aqua
            BarCodeSheet.Cells(7, 0).Value = "UPC"
            bctupc.BarCodePadding = New BarCode.Quiet("", "")
            bctupc.BarSize = New BarCode.BarSize("32.014mm", "12.7mm")
            bctupc.Type = New BarCode.UPC("")
            BarCodeSheet.Cells(7, 1).CellType = bctupc
            BarCodeSheet.Cells(7, 1).Value = "12345"

            'NW7
            BarCodeSheet.Cells(7, 2).ParseFormatString = "G"
            BarCodeSheet.Cells(7, 2).BackColor = System.Drawing.Color.Aqua
            BarCodeSheet.Cells(7, 2).Value = "NW7"
            bctnw7.BarCodePadding = New BarCode.Quiet("", "")
            bctnw7.BarSize = New BarCode.BarSize("30.691mm", "11.641mm")
            bctnw7.Type = New BarCode.NW7
            BarCodeSheet.Cells(7, 3).CellType = bctnw7
            BarCodeSheet.Cells(7, 3).Value = "12345"

            ' Japanese Postal
            eanu.WordWrap = True
            ' This label wraps onto several lines through its own TextCellType with WordWrap set,
            ' unlike the other single-line labels.
            BarCodeSheet.Cells(7, 4).CellType = eanu
            BarCodeSheet.Cells(7, 4).BackColor = System.Drawing.Color.Aqua
            BarCodeSheet.Cells(7, 4).ParseFormatString = "G"
            BarCodeSheet.Cells(7, 4).Value = "Japanese Postal"
            bctJP.BarCodePadding = New BarCode.Quiet("", "")
            bctJP.BarSize = New BarCode.BarSize("32.014mm", "11.641mm")
            bctJP.Type = New BarCode.JapanesePostal
            BarCodeSheet.Cells(7, 5).CellType = bctJP
            BarCodeSheet.Cells(7, 5).Value = "12345"

            ' PDF 417
            BarCodeSheet.Cells(9, 0).BackColor = System.Drawing.Color.Aqua
            BarCodeSheet.Cells(9, 0).ParseFormatString = "G"
            BarCodeSheet.Cells(9, 0).Value = "PDF 417"
            pdf417.BarCodePadding = New BarCode.Quiet("", "")
            pdf417.BarSize = New BarCode.BarSize("30.691mm", "9.26mm")
            pdf417.Type = New BarCode.PDF417("")
            BarCodeSheet.Cells(9, 1).CellType = pdf417
            BarCodeSheet.Cells(9, 1).Value = "12345"

            ' QRCode
            BarCodeSheet.Cells(9, 2).ParseFormatString = "G"
            BarCodeSheet.Cells(9, 2).BackColor = System.Drawing.Color.Aqua
            BarCodeSheet.Cells(9, 2).Value = "QRCode"
            qrCode.BarCodePadding = New BarCode.Quiet("", "")
            qrCode.BarSize = New BarCode.BarSize("32.014mm", "9.26mm")
            qrCode.Type = New BarCode.QRCode("")
            BarCodeSheet.Cells(9, 3).CellType = qrCode
            BarCodeSheet.Cells(9, 3).Value = "12345"

            ' Only rows 1, 3, 5, 7 and 9 get heights to hold their barcodes. The even rows keep
            ' the default height and space the pairs apart.
            BarCodeSheet.Columns(1).Width = 117.0!
            BarCodeSheet.Columns(2).Width = 72.0!
            BarCodeSheet.Columns(3).Width = 122.0!
            BarCodeSheet.Columns(5).Width = 122.0!
            BarCodeSheet.Rows(1).Height = 66.0!
            BarCodeSheet.Rows(3).Height = 57.0!
            BarCodeSheet.Rows(5).Height = 65.0!
            BarCodeSheet.Rows(7).Height = 55.0!
            BarCodeSheet.Rows(9).Height = 49.0!
            ' The column count is set last. All cells filled above sit in columns 0 to 5, inside
            ' the ten columns kept.
            BarCodeSheet.Columns.Count = 10
        End Sub
#End Region


#Region " Button"
        ''' <summary>
        ''' Fills the Button sheet with eleven ButtonCellType variants in rows 1, 3, 5 and 7 and
        ''' columns 1, 3 and 4. Each shows one feature: down text, text orientation, gradient fill,
        ''' two-state toggling, pictures or custom rotation. The narrow column 2 separates column 1
        ''' from the other two.
        ''' </summary>
        Public Sub InitButton()

            Dim bt As ButtonCellType = New ButtonCellType
            Dim bt1 As ButtonCellType = New ButtonCellType
            Dim bt2 As ButtonCellType = New ButtonCellType
            Dim bt3 As ButtonCellType = New ButtonCellType
            Dim bt4 As ButtonCellType = New ButtonCellType
            Dim bt5 As ButtonCellType = New ButtonCellType
            Dim bt6 As ButtonCellType = New ButtonCellType
            Dim bt7 As ButtonCellType = New ButtonCellType
            Dim bt8 As ButtonCellType = New ButtonCellType

            Dim bt9 As New ButtonCellType
            Dim bt10 As New ButtonCellType
            bt.ButtonColor2 = System.Drawing.SystemColors.ButtonFace
            ' TextDown replaces Text while the button is pressed.
            bt.Text = "单击我"
            bt.TextDown = "Clicked!"
            ButtonSheet.Cells(1, 1).CellType = bt

            bt1.ButtonColor2 = System.Drawing.SystemColors.ButtonFace
            bt1.Text = "文本"
            ButtonSheet.Cells(1, 3).CellType = bt1

            bt2.ButtonColor2 = System.Drawing.SystemColors.ButtonFace
            bt2.Text = "文本"
            bt2.TextOrientation = FarPoint.Win.TextOrientation.TextHorizontalFlipped
            ButtonSheet.Cells(1, 4).CellType = bt2

            ' A gradient background blends ButtonColor into ButtonColor2 in the direction
            ' GradientMode gives, here top to bottom. UseVisualStyleBackColor is off so the custom
            ' colours are drawn rather than the theme.
            bt3.BackgroundStyle = FarPoint.Win.BackStyle.Gradient
            bt3.ButtonColor = System.Drawing.Color.CornflowerBlue
            bt3.ButtonColor2 = System.Drawing.Color.LightBlue
            bt3.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
            bt3.Text = "渐变"
            bt3.UseVisualStyleBackColor = False
            ButtonSheet.Cells(3, 1).CellType = bt3

            bt4.UseVisualStyleBackColor = False
            bt4.ButtonColor = System.Drawing.Color.Goldenrod
            bt4.Text = "文本"
            bt4.TextOrientation = FarPoint.Win.TextOrientation.TextVertical
            ButtonSheet.Cells(3, 3).CellType = bt4

            bt5.ButtonColor = System.Drawing.Color.Aqua
            bt5.ButtonColor2 = System.Drawing.SystemColors.ButtonFace
            bt5.Text = "文本"
            bt5.TextOrientation = FarPoint.Win.TextOrientation.TextVerticalFlipped
            ButtonSheet.Cells(3, 4).CellType = bt5
            ' Visual styles are off for this cell, as for (5,3), so the Aqua button colour is
            ' drawn instead of the themed look.
            ButtonSheet.Cells(3, 4).VisualStyles = FarPoint.Win.VisualStyles.Off

            bt6.ButtonColor2 = System.Drawing.SystemColors.ButtonFace
            bt6.Text = "弹起状态"
            bt6.TextDown = "按下状态"
            ' TwoState makes the button keep its pressed state between clicks, with the cell value
            ' holding that state. It starts at 0, showing the up-state text.
            bt6.TwoState = True
            ButtonSheet.Cells(5, 1).CellType = bt6
            ButtonSheet.Cells(5, 1).Value = 0

            bt7.BackgroundStyle = FarPoint.Win.BackStyle.Gradient
            bt7.ButtonColor = System.Drawing.Color.Crimson
            bt7.ButtonColor2 = System.Drawing.Color.White
            bt7.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.BackwardDiagonal
            bt7.Text = "这是我的文字"
            bt7.TextColor = System.Drawing.Color.White
            bt7.TextOrientation = FarPoint.Win.TextOrientation.TextTopDown
            ButtonSheet.Cells(5, 3).CellType = bt7
            ' The cell's ForeColor is also set to white to match the button's TextColor.
            ButtonSheet.Cells(5, 3).ForeColor = System.Drawing.Color.White
            ButtonSheet.Cells(5, 3).VisualStyles = FarPoint.Win.VisualStyles.Off

            bt8.ButtonColor2 = System.Drawing.SystemColors.ButtonFace
            bt8.Text = "文字"
            bt8.TextOrientation = FarPoint.Win.TextOrientation.TextTopDownRTL
            ButtonSheet.Cells(5, 4).CellType = bt8
            ButtonSheet.Cells(5, 4).Font = New System.Drawing.Font("宋体", 8.25!)

            bt9.ButtonColor2 = System.Drawing.SystemColors.ButtonFace
            ' Picture is shown normally and PictureDown while pressed, both loaded from embedded
            ' resources.
            Dim strm1 As IO.Stream = Me.GetType.Assembly.GetManifestResourceStream("SpreadWinDemoVB.website.png")
            Dim strm2 As IO.Stream = Me.GetType.Assembly.GetManifestResourceStream("SpreadWinDemoVB.forums.png")
            bt9.PictureDown = System.Drawing.Image.FromStream(strm2)
            bt9.Picture = System.Drawing.Image.FromStream(strm1)
            bt9.Text = "图片"
            ButtonSheet.Cells(7, 1).CellType = bt9
            ' RowSpan 2 merges (7,1) with (8,1), so the picture button gets two rows of height.
            ButtonSheet.Cells(7, 1).RowSpan = 2

            bt10.ButtonColor2 = System.Drawing.SystemColors.ButtonFace
            bt10.Text = "旋转!"
            bt10.TextColor = System.Drawing.SystemColors.ActiveCaption
            ' TextRotateCustom uses TextRotationAngle, here 33 degrees, and TextRightPictLeft puts
            ' the text to the right of the picture.
            bt10.TextOrientation = FarPoint.Win.TextOrientation.TextRotateCustom
            bt10.TextRotationAngle = 33
            bt10.Picture = System.Drawing.Image.FromStream(strm1)
            bt10.TextAlign = FarPoint.Win.ButtonTextAlign.TextRightPictLeft
            ButtonSheet.Cells(7, 3).CellType = bt10
            ' ColumnSpan 2 and RowSpan 2 together cover (7,3) through (8,4), a two-by-two block.
            ButtonSheet.Cells(7, 3).ColumnSpan = 2
            ButtonSheet.Cells(7, 3).Font = New System.Drawing.Font("宋体", 8.25!, System.Drawing.FontStyle.Bold)
            ButtonSheet.Cells(7, 3).RowSpan = 2


            ButtonSheet.Columns(1).Width = 73.0!
            ButtonSheet.Columns(2).Width = 26.0!
            ButtonSheet.Columns(3).Width = 80.0!
            ButtonSheet.Columns(4).Width = 80.0!

            ButtonSheet.Rows(1).Height = 34.0!
            ButtonSheet.Rows(3).Height = 76.0!
            ButtonSheet.Rows(5).Height = 55.0!
            ButtonSheet.Rows(7).Height = 75.0!
        End Sub
#End Region

#Region " CheckBox"

        ''' <summary>
        ''' Fills the CheckBox sheet with six CheckBoxCellType variants in rows 1, 3 and 5, columns
        ''' 1 and 3. They show text that changes with state, visual styles turned off, three-state
        ''' mode, state pictures and caption placement around the box.
        ''' </summary>
        Public Sub InitCheckBox()
            Dim CheckBox0 As CheckBoxCellType = New CheckBoxCellType
            Dim CheckBox1 As CheckBoxCellType = New CheckBoxCellType
            Dim CheckBox2 As CheckBoxCellType = New CheckBoxCellType
            Dim CheckBox3 As CheckBoxCellType = New CheckBoxCellType
            Dim CheckBox4 As CheckBoxCellType = New CheckBoxCellType
            Dim CheckBox5 As CheckBoxCellType = New CheckBoxCellType
            Dim x As New FP.LineBorder(SystemColors.WindowFrame)


            ' TextTrue and TextFalse replace the caption by state, so the text changes when the
            ' box is ticked.
            CheckBox0.TextFalse = "勾选这里"
            CheckBox0.TextTrue = "已勾选!"
            CheckBoxSheet.Cells(1, 1).CellType = CheckBox0

            ' This caption sits to the left of the box. The cell also has visual styles off and
            ' starts checked.
            CheckBox1.Caption = "关闭可视化样式"
            CheckBox1.TextAlign = FarPoint.Win.ButtonTextAlign.TextLeftPictRight
            CheckBoxSheet.Cells(1, 3).CellType = CheckBox1
            CheckBoxSheet.Cells(1, 3).VisualStyles = FarPoint.Win.VisualStyles.Off
            CheckBoxSheet.Cells(1, 3).Value = True

            ' ThreeState adds an indeterminate state beside checked and unchecked. This cell
            ' starts at 1, a numeric state rather than a Boolean.
            CheckBox2.Caption = "3 态!"
            CheckBox2.ThreeState = True
            CheckBoxSheet.Cells(3, 1).Font = New System.Drawing.Font("Palatino Linotype", 8.25!, System.Drawing.FontStyle.Bold)
            CheckBoxSheet.Cells(3, 1).BackColor = System.Drawing.Color.Cyan
            CheckBoxSheet.Cells(3, 1).Border = x
            CheckBoxSheet.Cells(3, 1).CellType = CheckBox2
            CheckBoxSheet.Cells(3, 1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
            CheckBoxSheet.Cells(3, 1).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
            CheckBoxSheet.Cells(3, 1).Value = 1

            CheckBox3.Caption = "文字在上"
            CheckBox3.TextAlign = FarPoint.Win.ButtonTextAlign.TextTopPictBottom
            CheckBoxSheet.Cells(3, 3).CellType = CheckBox3
            CheckBoxSheet.Cells(3, 3).ForeColor = System.Drawing.Color.Blue
            CheckBoxSheet.Cells(3, 3).BackColor = System.Drawing.Color.Beige
            CheckBoxSheet.Cells(3, 3).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
            CheckBoxSheet.Cells(3, 3).Value = False

            CheckBox4.Caption = "图片"
            CheckBox4.ThreeState = True
            Dim strm1 As IO.Stream = Me.GetType.Assembly.GetManifestResourceStream("SpreadWinDemoVB.face.GIF")
            Dim strm2 As IO.Stream = Me.GetType.Assembly.GetManifestResourceStream("SpreadWinDemoVB.face_sad.GIF")
            Dim strm3 As IO.Stream = Me.GetType.Assembly.GetManifestResourceStream("SpreadWinDemoVB.face_happy.GIF")
            ' Each state and pressed variant gets its own picture: the sad face for unchecked, the
            ' happy face for checked and the plain face for indeterminate. Each entry is a
            ' separate Image built from its stream.
            CheckBox4.Picture(FP.CheckBoxPictureIndex.FalseNormal) = Image.FromStream(strm2)
            CheckBox4.Picture(FP.CheckBoxPictureIndex.FalsePressed) = Image.FromStream(strm2)
            CheckBox4.Picture(FP.CheckBoxPictureIndex.TrueNormal) = Image.FromStream(strm3)
            CheckBox4.Picture(FP.CheckBoxPictureIndex.TruePressed) = Image.FromStream(strm3)
            CheckBox4.Picture(FP.CheckBoxPictureIndex.IndeterminateNormal) = Image.FromStream(strm1)
            CheckBox4.Picture(FP.CheckBoxPictureIndex.IndeterminatePressed) = Image.FromStream(strm1)
            CheckBox4.TextAlign = FarPoint.Win.ButtonTextAlign.TextBottomPictTop
            CheckBoxSheet.Cells(5, 1).CellType = CheckBox4
            CheckBoxSheet.Cells(5, 1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
            CheckBoxSheet.Cells(5, 1).Value = True
            CheckBoxSheet.Cells(5, 1).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center


            CheckBox5.Caption = "文字在下"
            CheckBox5.TextAlign = FarPoint.Win.ButtonTextAlign.TextBottomPictTop
            CheckBoxSheet.Cells(5, 3).CellType = CheckBox5
            CheckBoxSheet.Cells(5, 3).Font = New System.Drawing.Font("宋体", 8.25!, System.Drawing.FontStyle.Bold)
            CheckBoxSheet.Cells(5, 3).ForeColor = System.Drawing.Color.Red
            CheckBoxSheet.Cells(5, 3).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
            CheckBoxSheet.Cells(5, 3).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center

            CheckBoxSheet.Columns(1).Width = 102.0!
            CheckBoxSheet.Columns(2).Width = 31.0!
            ' GetPreferredColumnWidth measures the cells already in column 3. This call must come
            ' after those three cells are filled, or the width would fit only the earlier content.
            CheckBoxSheet.Columns(3).Width = CheckBoxSheet.GetPreferredColumnWidth(3)
            CheckBoxSheet.Rows(1).Height = 29.0!
            CheckBoxSheet.Rows(3).Height = 40.0!
            CheckBoxSheet.Rows(5).Height = 55.0!
        End Sub
#End Region


#Region " ColorPicker"

        ''' <summary>
        ''' Fills the ColorPicker sheet with four ColorPickerCellType cells that differ in how the
        ''' colour choice is offered: a browser-colour picker opened from the cell, the same as a
        ''' drop-down, a colour palette, and the default style with a caption. All four allow the
        ''' full dialog but start it collapsed, and accept colours that aren't solid.
        ''' </summary>
        Public Sub InitColorPicker()

            Dim c1 As FarPoint.Win.Spread.CellType.ColorPickerCellType = New FarPoint.Win.Spread.CellType.ColorPickerCellType
            Dim c2 As FarPoint.Win.Spread.CellType.ColorPickerCellType = New FarPoint.Win.Spread.CellType.ColorPickerCellType
            Dim c3 As FarPoint.Win.Spread.CellType.ColorPickerCellType = New FarPoint.Win.Spread.CellType.ColorPickerCellType
            Dim c4 As FarPoint.Win.Spread.CellType.ColorPickerCellType = New FarPoint.Win.Spread.CellType.ColorPickerCellType
            Dim x As New FP.LineBorder(Color.DimGray)
            c1.AllowFullOpen = True
            c1.AnyColor = False
            c1.Caption = "选择颜色..."
            c1.CustomColors = Nothing
            c1.DropDown = False
            c1.FullOpen = False
            c1.SolidColorOnly = False
            c1.Style = FarPoint.Win.Spread.CellType.ColorPickerStyle.BrowserColor
            c1.UnknownText = ""
            c1.UnknownTextStyle = FarPoint.Win.Spread.CellType.UnknownTextStyle.CaptionText
            ColorPickerSheet.Cells(1, 1).CellType = c1
            ColorPickerSheet.Cells(1, 1).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center

            c2.AllowFullOpen = True
            c2.AnyColor = False
            c2.Caption = "下拉"
            c2.CustomColors = Nothing
            c2.DropDown = True
            c2.FullOpen = False
            c2.SolidColorOnly = False
            c2.Style = FarPoint.Win.Spread.CellType.ColorPickerStyle.BrowserColor
            c2.UnknownText = ""
            c2.UnknownTextStyle = FarPoint.Win.Spread.CellType.UnknownTextStyle.CaptionText
            ColorPickerSheet.Cells(1, 3).CellType = c2
            ' The drop-down cell starts with the system Window colour as its value.
            ColorPickerSheet.Cells(1, 3).Value = System.Drawing.SystemColors.Window
            ColorPickerSheet.Cells(1, 3).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center

            c3.AllowFullOpen = True
            c3.AnyColor = False
            c3.Caption = Nothing
            ' Sixteen custom colour entries, all the same value, fill the colour dialog's custom
            ' slots.
            c3.CustomColors = New Integer() {16777215, 16777215, 16777215, 16777215, _
                                             16777215, 16777215, 16777215, 16777215, _
                                             16777215, 16777215, 16777215, 16777215, _
                                             16777215, 16777215, 16777215, 16777215}
            c3.DropDown = False
            c3.FullOpen = False
            c3.SolidColorOnly = False
            c3.Style = FarPoint.Win.Spread.CellType.ColorPickerStyle.ColorPalette
            c3.UnknownText = ""
            c3.UnknownTextStyle = FarPoint.Win.Spread.CellType.UnknownTextStyle.CaptionText
            ColorPickerSheet.Cells(3, 1).CellType = c3
            ColorPickerSheet.Cells(3, 1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
            ' TabStop False leaves this cell out of tab navigation.
            ColorPickerSheet.Cells(3, 1).TabStop = False
            ColorPickerSheet.Cells(3, 1).Value = System.Drawing.Color.Red
            ColorPickerSheet.Cells(3, 1).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
            ColorPickerSheet.Cells(3, 1).Border = x

            c4.AllowFullOpen = True
            c4.AnyColor = False
            c4.Caption = "Team Color"
            c4.CustomColors = New Integer() {16777215, 16777215, 16777215, 16777215, _
                                             16777215, 16777215, 16777215, 16777215, _
                                             16777215, 16777215, 16777215, 16777215, _
                                             16777215, 16777215, 16777215, 16777215}
            c4.DropDown = False
            c4.FullOpen = False
            c4.SolidColorOnly = False
            c4.Style = FarPoint.Win.Spread.CellType.ColorPickerStyle.Default
            c4.UnknownText = ""
            c4.UnknownTextStyle = FarPoint.Win.Spread.CellType.UnknownTextStyle.CaptionText
            ColorPickerSheet.Cells(3, 3).CellType = c4
            ColorPickerSheet.Cells(3, 3).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
            ' Three-argument FromArgb takes red 0, green 64 and blue 128, fully opaque; the CTypes
            ' through Byte only convert the literals.
            ColorPickerSheet.Cells(3, 3).Value = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(128, Byte), Integer))
            ColorPickerSheet.Cells(3, 3).Border = x

            ColorPickerSheet.Columns(0).Width = 42.0!
            ColorPickerSheet.Columns(1).Width = 115.0!
            ColorPickerSheet.Columns(2).Width = 31.0!
            ColorPickerSheet.Columns(3).Width = 128.0!
            ColorPickerSheet.Rows(1).Height = 45.0!
            ColorPickerSheet.Rows(3).Height = 47.0!
        End Sub
#End Region


#Region "Combo"
        ''' <summary>
        ''' Fills the ComboBox sheet with five ComboBoxCellType cells in column 1, on rows 1, 3, 5,
        ''' 7 and 9, labelled in column 0. The first three differ in what the cell stores (item
        ''' text, ItemData or index). fpSpread1_ComboCloseUp copies that stored value into column 2,
        ''' under the Value heading. The last two show a user-supplied ListBox and an ImageList in
        ''' the drop-down.
        ''' </summary>
        Public Sub InitCombo()
            Dim c1 As ComboBoxCellType = New ComboBoxCellType
            Dim c2 As ComboBoxCellType = New ComboBoxCellType
            Dim c3 As ComboBoxCellType = New ComboBoxCellType
            Dim c4 As ComboBoxCellType = New ComboBoxCellType
            Dim c5 As ComboBoxCellType = New ComboBoxCellType
            Dim listCtrl As New System.Windows.Forms.ListBox

            ComboBoxSheet.Cells(0, 2).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
            ' The Value heading is locked so it can't be edited over.
            ComboBoxSheet.Cells(0, 2).Locked = True
            ComboBoxSheet.Cells(0, 2).ParseFormatString = "G"
            ComboBoxSheet.Cells(0, 2).Value = "Value"
            ComboBoxSheet.Cells(0, 2).BackColor = System.Drawing.Color.Aqua

            c1.ButtonAlign = FarPoint.Win.ButtonAlign.Right
            ' The row label calls this mode String. No EditorValue is set on this cell type.
            c1.Items = New String() {"Apples", "Oranges", "Grapes"}
            ComboBoxSheet.Cells(1, 1).CellType = c1
            ComboBoxSheet.Cells(1, 1).Value = ""

            c2.ButtonAlign = FarPoint.Win.ButtonAlign.Right
            ' ItemData pairs with Items by position, so the two arrays must be the same length.
            ' Choosing Virginia, at index 3, stores VA.
            c2.EditorValue = FarPoint.Win.Spread.CellType.EditorValue.ItemData
            c2.ItemData = New String() {"NC", "SC", "GA", "VA", "TN"}
            c2.Items = New String() {"North Carolina", "South Carolina", "Georgia", "Virginia", "Tennessee"}
            ComboBoxSheet.Cells(3, 1).CellType = c2

            ' EditorValue.Index stores the chosen position. The cell starts at -1, before the
            ' first index.
            c3.AutoSearch = FarPoint.Win.AutoSearch.MultipleCharacter
            c3.ButtonAlign = FarPoint.Win.ButtonAlign.Right
            c3.EditorValue = FarPoint.Win.Spread.CellType.EditorValue.Index
            c3.Items = New String() {"Alex", "Andrew", "Arthur", "Blake", "Bobby", "Chris", "Charlie", "Chuck"}
            ComboBoxSheet.Cells(5, 1).CellType = c3
            ComboBoxSheet.Cells(5, 1).Value = -1
            'set column width
            ComboBoxSheet.Columns(1).Width = 90.0
            ComboBoxSheet.Columns(2).Width = 110

            ComboBoxSheet.Cells(0, 0).ParseFormatString = "G"
            ComboBoxSheet.Cells(0, 0).BackColor = System.Drawing.Color.Aqua
            ComboBoxSheet.Cells(0, 0).Value = "Value returned as..."

            ComboBoxSheet.Cells(1, 0).ParseFormatString = "G"
            ComboBoxSheet.Cells(1, 0).BackColor = System.Drawing.Color.Aqua
            ComboBoxSheet.Cells(1, 0).Value = "String"

            ComboBoxSheet.Cells(3, 0).ParseFormatString = "G"
            ComboBoxSheet.Cells(3, 0).BackColor = System.Drawing.Color.Aqua
            ComboBoxSheet.Cells(3, 0).Value = "ItemData"

            ComboBoxSheet.Cells(5, 0).ParseFormatString = "G"
            ComboBoxSheet.Cells(5, 0).Value = "Index"
            ComboBoxSheet.Cells(5, 0).BackColor = System.Drawing.Color.Aqua
            ComboBoxSheet.Columns(0).Width = 104.0!

            ComboBoxSheet.Cells(7, 0).BackColor = System.Drawing.Color.Aqua
            ' Text is assigned instead of Value for the hand-labelled rows 7 and 9.
            ComboBoxSheet.Cells(7, 0).Text = "User List Control"
            ComboBoxSheet.Cells(7, 0).Locked = True

            'Custom list -----------------------------------'
            listCtrl.Items.Add("First")
            listCtrl.Items.Add("Second")
            listCtrl.Items.Add("Third")
            listCtrl.Items.Add("Fourth")
            listCtrl.Items.Add("Fifth")
            listCtrl.BackColor = System.Drawing.Color.Beige
            listCtrl.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
            listCtrl.ForeColor = System.Drawing.Color.Red
            listCtrl.ItemHeight = 30 ' Causes the control to display an

            ' Scroll bar.
            c4.ListControl = listCtrl
            ' ListControl replaces the built-in drop-down list with this ListBox, together with
            ' its colours, border and item height.
            ComboBoxSheet.Cells(7, 1).CellType = c4

            ComboBoxSheet.Cells(9, 0).BackColor = System.Drawing.Color.Aqua
            ComboBoxSheet.Cells(9, 0).Text = "列表中的图片"
            ComboBoxSheet.Cells(9, 0).Locked = True
            c5.Items = New String() {"English", "History", "Math", "Music", "Science"}
            Dim imgList As New ImageList
            Dim strm As IO.Stream

            ' One stream variable is reused for the five images, and each Image.FromStream reads
            ' its own resource.
            strm = Me.GetType.Assembly.GetManifestResourceStream("SpreadWinDemoVB.english.gif")
            Dim engImage As Image = System.Drawing.Image.FromStream(strm)

            strm = Me.GetType.Assembly.GetManifestResourceStream("SpreadWinDemoVB.history.gif")
            Dim histImage As Image = System.Drawing.Image.FromStream(strm)

            strm = Me.GetType.Assembly.GetManifestResourceStream("SpreadWinDemoVB.math.gif")
            Dim mathImage As Image = System.Drawing.Image.FromStream(strm)

            strm = Me.GetType.Assembly.GetManifestResourceStream("SpreadWinDemoVB.music.gif")
            Dim musicImage As Image = System.Drawing.Image.FromStream(strm)

            strm = Me.GetType.Assembly.GetManifestResourceStream("SpreadWinDemoVB.science.gif")
            Dim scienceImage As Image = System.Drawing.Image.FromStream(strm)

            ' Images are added in the same order as c5.Items, so each subject is paired with its
            ' picture by position.
            imgList.Images.Add(engImage)
            imgList.Images.Add(histImage)
            imgList.Images.Add(mathImage)
            imgList.Images.Add(musicImage)
            imgList.Images.Add(scienceImage)

            c5.ImageList = imgList
            ComboBoxSheet.Cells(9, 1).CellType = c5
        End Sub

#End Region

#Region " Currency"
        ''' <summary>
        ''' Fills the Currency sheet with nine CurrencyCellType variants, mostly in column 0 from
        ''' row 1 down to row 10. Locked Aqua heading cells sit on rows 0, 6 and 8. The variants
        ''' cover negative layout and colour, symbol placement, overflow text, a custom symbol and
        ''' separators, a drop-down button and spin buttons. Most values are Decimal literals (the D
        ''' suffix). The two cells with en-US parse formats store Double values.
        ''' </summary>
        Public Sub InitCurrency()
            Dim ci As New System.Globalization.CultureInfo("en-US", False)
            Dim c1 As CurrencyCellType = New CurrencyCellType
            Dim c2 As CurrencyCellType = New CurrencyCellType
            Dim c3 As CurrencyCellType = New CurrencyCellType
            Dim c4 As CurrencyCellType = New CurrencyCellType
            Dim c5 As CurrencyCellType = New CurrencyCellType
            Dim c6 As CurrencyCellType = New CurrencyCellType
            Dim c7 As CurrencyCellType = New CurrencyCellType
            Dim c8 As CurrencyCellType = New CurrencyCellType
            Dim c9 As CurrencyCellType = New CurrencyCellType

            CurrencySheet.Cells(0, 0).Locked = True
            CurrencySheet.Cells(0, 0).ParseFormatString = "G"
            CurrencySheet.Cells(0, 0).BackColor = System.Drawing.Color.Aqua
            CurrencySheet.Cells(0, 0).Value = "自定义多种格式!"

            'Standard Currency
            CurrencySheet.Cells(1, 0).CellType = c1
            CurrencySheet.Cells(1, 0).Value = 1234.56D

            'Negative Red 
            c2.NegativeFormat = FarPoint.Win.Spread.CellType.CurrencyNegativeFormat.SymBeforeNumAfter
            ' SymBeforeNumAfter for both signs puts the symbol before the number. NegativeRed
            ' paints negatives red, ShowSeparator groups thousands, and SpinButton adds up and
            ' down buttons.
            c2.NegativeRed = True
            c2.PositiveFormat = FarPoint.Win.Spread.CellType.CurrencyPositiveFormat.SymBeforeNumAfter
            c2.ShowSeparator = True
            c2.SpinButton = True
            CurrencySheet.Cells(2, 0).CellType = c2
            CurrencySheet.Cells(2, 0).Value = 1234.56D

            ' PlaceHolder 
            c3.OverflowCharacter = CType("$", Char)
            ' OverflowCharacter is what the cell shows in place of a value too wide for its
            ' column. This cell sits in column 3, which is set to a width of 39 at the end of the
            ' method.
            CurrencySheet.Cells(2, 3).CellType = c3
            CurrencySheet.Cells(2, 3).Value = 1234.56D

            'BackColor
            CurrencySheet.Cells(3, 0).CellType = c4
            ' c4 is left at its defaults.
            CurrencySheet.Cells(3, 0).Value = 1234.56D

            'Parens Red
            c5.NegativeFormat = FarPoint.Win.Spread.CellType.CurrencyNegativeFormat.SymBeforeNumParens
            c5.NegativeRed = True
            CurrencySheet.Cells(4, 0).CellType = c5
            CurrencySheet.Cells(4, 0).ParseFormatInfo = CType(ci.NumberFormat.Clone(), System.IFormatProvider)
            CType(CurrencySheet.Cells(4, 0).ParseFormatInfo, System.Globalization.NumberFormatInfo).NumberGroupSizes = New Integer() {0}
            CurrencySheet.Cells(4, 0).ParseFormatString = "N"
            ' Parentheses mark negatives in this cell. -1234.56 is stored as a Double, and its
            ' cloned en-US parse format has grouping turned off through the single 0 group size.
            CurrencySheet.Cells(4, 0).Value = -1234.56

            'Num before Sym 
            c6.NegativeFormat = FarPoint.Win.Spread.CellType.CurrencyNegativeFormat.NumBeforeSym
            ' NumBeforeSym puts the symbol after the number for both signs.
            c6.PositiveFormat = FarPoint.Win.Spread.CellType.CurrencyPositiveFormat.NumBeforeSym
            CurrencySheet.Cells(5, 0).CellType = c6
            CurrencySheet.Cells(5, 0).ParseFormatInfo = CType(ci.NumberFormat.Clone(), System.IFormatProvider)
            CType(CurrencySheet.Cells(5, 0).ParseFormatInfo, System.Globalization.NumberFormatInfo).NumberGroupSizes = New Integer() {0}
            CurrencySheet.Cells(5, 0).ParseFormatString = "N"
            CurrencySheet.Cells(5, 0).Value = 1234.56

            'Invoice
            CurrencySheet.Cells(6, 0).Locked = True
            CurrencySheet.Cells(6, 0).ParseFormatString = "G"
            CurrencySheet.Cells(6, 0).Value = "自己创建!"
            CurrencySheet.Cells(6, 0).BackColor = System.Drawing.Color.Aqua

            ' user defined
            c7.CurrencySymbol = "!"
            ' Custom symbol and separators: with four decimal places and these characters, 1234.56
            ' shows the digits 1^234*5600, with ! as the currency symbol.
            c7.DecimalPlaces = 4
            c7.DecimalSeparator = "*"
            c7.Separator = "^"
            c7.ShowSeparator = True
            CurrencySheet.Cells(7, 0).CellType = c7
            CurrencySheet.Cells(7, 0).Value = 1234.56D

            '--------------- 
            CurrencySheet.Cells(8, 0).Locked = True
            CurrencySheet.Cells(8, 0).ParseFormatString = "G"
            CurrencySheet.Cells(8, 0).Value = "使用按钮修改数据"
            CurrencySheet.Cells(8, 0).BackColor = System.Drawing.Color.Aqua
            ' DropDownButton adds a button that opens a sub-editor for changing the value. The
            ' heading in row 8 introduces this cell and the spin-button cell below it.
            c8.DropDownButton = True
            CurrencySheet.Cells(9, 0).CellType = c8
            CurrencySheet.Cells(9, 0).Value = 1234.56D

            '-------------------
            c9.SpinButton = True
            CurrencySheet.Cells(10, 0).CellType = c9
            CurrencySheet.Cells(10, 0).Value = 1234.56D

            'set the size of Column and Row
            CurrencySheet.Columns(0).Width = 170.0!
            ' Column 1 is narrowed to a gap between column 0 and the overflow sample.
            CurrencySheet.Columns(1).Width = 22.0!
            CurrencySheet.Columns(3).Width = 39.0!
        End Sub

#End Region

#Region " DateTime"
        ''' <summary>
        ''' Fills the DateTime sheet with seven DateTimeCellType cells in column 1, on rows 1 to 6
        ''' and row 8. Each is labelled in column 0 except the last. They cover short and long
        ''' dates, each with and without time, time only, and a user-defined pattern. Each also gets
        ''' fixed DateDefault and TimeDefault values, and GrayText for the surrounding days in its
        ''' calendar.
        ''' </summary>
        Public Sub InitDateTime()

            Dim d1 As DateTimeCellType = New DateTimeCellType
            Dim d2 As DateTimeCellType = New DateTimeCellType
            Dim d3 As DateTimeCellType = New DateTimeCellType
            Dim d4 As DateTimeCellType = New DateTimeCellType
            Dim d5 As DateTimeCellType = New DateTimeCellType
            Dim d6 As DateTimeCellType = New DateTimeCellType
            Dim d7 As DateTimeCellType = New DateTimeCellType

            'Sets Header Name
            DateTimeSheet.Cells(1, 0).BackColor = System.Drawing.Color.Aqua
            DateTimeSheet.Cells(1, 0).Locked = True
            DateTimeSheet.Cells(1, 0).ParseFormatString = "G"
            DateTimeSheet.Cells(1, 0).Value = "Short Format"

            'Short Format
            d1.CalendarSurroundingDaysColor = System.Drawing.SystemColors.GrayText
            d1.DateDefault = New DateTime(2007, 11, 6, 16, 24, 8, 859)
            ' DropDownButton gives this cell a drop-down button. d5 gets one too, and d4 gets a
            ' spin button instead.
            d1.DropDownButton = True
            d1.TimeDefault = New DateTime(2007, 11, 6, 16, 24, 8, 859)
            DateTimeSheet.Cells(1, 1).CellType = d1
            DateTimeSheet.Cells(1, 1).Value = New DateTime(2007, 11, 15, 0, 0, 0, 0)

            'Long Format 
            DateTimeSheet.Cells(2, 0).BackColor = System.Drawing.Color.Aqua
            DateTimeSheet.Cells(2, 0).ParseFormatString = "G"
            DateTimeSheet.Cells(2, 0).Value = "Long Format"
            d2.CalendarSurroundingDaysColor = System.Drawing.SystemColors.GrayText
            d2.DateDefault = New DateTime(2007, 11, 6, 16, 25, 42, 46)
            d2.DateTimeFormat = FarPoint.Win.Spread.CellType.DateTimeFormat.LongDate
            d2.TimeDefault = New DateTime(2007, 11, 6, 16, 25, 42, 46)
            DateTimeSheet.Cells(2, 1).CellType = d2
            DateTimeSheet.Cells(2, 1).Value = New DateTime(2007, 11, 15, 0, 0, 0, 0)

            ' Short Format w/Time 
            DateTimeSheet.Cells(3, 0).BackColor = System.Drawing.Color.Aqua
            DateTimeSheet.Cells(3, 0).ParseFormatString = "G"
            DateTimeSheet.Cells(3, 0).Value = "Short Format w/Time"
            d3.CalendarSurroundingDaysColor = System.Drawing.SystemColors.GrayText
            d3.DateDefault = New DateTime(2007, 11, 6, 16, 25, 18, 828)
            d3.DateTimeFormat = FarPoint.Win.Spread.CellType.DateTimeFormat.ShortDateWithTime
            d3.TimeDefault = New DateTime(2007, 11, 6, 16, 25, 18, 828)
            DateTimeSheet.Cells(3, 1).CellType = d3
            DateTimeSheet.Cells(3, 1).Value = New DateTime(2007, 11, 15, 0, 0, 0, 0)

            'Long Format w/Time 
            DateTimeSheet.Cells(4, 0).BackColor = System.Drawing.Color.Aqua
            DateTimeSheet.Cells(4, 0).ParseFormatString = "G"
            DateTimeSheet.Cells(4, 0).Value = "Long Format w/Time"
            d4.CalendarSurroundingDaysColor = System.Drawing.SystemColors.GrayText
            d4.DateDefault = New DateTime(2007, 11, 6, 16, 26, 8, 406)
            d4.DateTimeFormat = FarPoint.Win.Spread.CellType.DateTimeFormat.LongDateWithTime
            d4.SpinButton = True
            d4.TimeDefault = New DateTime(2007, 11, 6, 16, 26, 8, 406)
            DateTimeSheet.Cells(4, 1).CellType = d4
            DateTimeSheet.Cells(4, 1).Value = New DateTime(2007, 11, 15, 0, 0, 0, 0)

            'Time Only 
            DateTimeSheet.Cells(5, 0).BackColor = System.Drawing.Color.Aqua
            DateTimeSheet.Cells(5, 0).ParseFormatString = "G"
            DateTimeSheet.Cells(5, 0).Value = "Time Only"
            d5.CalendarSurroundingDaysColor = System.Drawing.SystemColors.GrayText
            d5.DateDefault = New DateTime(2007, 11, 6, 16, 26, 25, 453)
            d5.DateTimeFormat = FarPoint.Win.Spread.CellType.DateTimeFormat.TimeOnly
            d5.DropDownButton = True
            d5.TimeDefault = New DateTime(2007, 11, 6, 16, 26, 25, 453)
            DateTimeSheet.Cells(5, 1).CellType = d5
            DateTimeSheet.Cells(5, 1).Value = New DateTime(2007, 11, 6, 10, 26, 25, 0)

            ' User Defined 
            DateTimeSheet.Cells(6, 0).BackColor = System.Drawing.Color.Aqua
            DateTimeSheet.Cells(6, 0).ParseFormatString = "G"
            DateTimeSheet.Cells(6, 0).Value = "User Defined Format "
            d6.CalendarSurroundingDaysColor = System.Drawing.SystemColors.GrayText
            d6.DateDefault = New DateTime(2007, 11, 6, 16, 26, 45, 734)
            d6.DateTimeFormat = FarPoint.Win.Spread.CellType.DateTimeFormat.UserDefined
            d6.TimeDefault = New DateTime(2007, 11, 6, 16, 26, 45, 734)
            ' UserDefinedFormat is a standard .NET custom pattern: full month name, two-digit day
            ' and four-digit year, separated by spaces.
            d6.UserDefinedFormat = "MMMM dd yyyy"
            DateTimeSheet.Cells(6, 1).CellType = d6
            DateTimeSheet.Cells(6, 1).Value = New DateTime(2007, 11, 15, 0, 0, 0, 0)

            'Parse Format String
            d7.CalendarSurroundingDaysColor = System.Drawing.SystemColors.GrayText
            d7.DateDefault = New DateTime(2007, 11, 6, 16, 30, 22, 156)
            d7.TimeDefault = New DateTime(2007, 11, 6, 16, 30, 22, 156)
            ' d7 gets neither a value nor a label.
            DateTimeSheet.Cells(8, 1).CellType = d7
            DateTimeSheet.Columns(0).Width = 123.0!
            DateTimeSheet.Columns(1).Width = 217.0!
            DateTimeSheet.Columns(2).Width = 27.0!
        End Sub

#End Region


#Region " General"
        ''' <summary>
        ''' Shows the General cell type with hand-built format objects. Cell (1,1) holds the current
        ''' date, formatted through a custom DateTimeFormatInfo. Cell (3,1) holds 456.789, formatted
        ''' through a custom NumberFormatInfo. Column 0 holds the labels.
        ''' </summary>
        Public Sub InitGeneral()

            Dim g1sheet As GeneralCellType = New GeneralCellType
            Dim g2sheet As GeneralCellType = New GeneralCellType
            Dim numbF As System.Globalization.NumberFormatInfo
            Dim dtF As DateTimeFormatInfo

            ' Locking the whole of column 0 covers both label cells.
            GeneralSheet.Columns(0).Locked = True

            GeneralSheet.Cells(1, 0).Value = "Date Formatted:"
            GeneralSheet.Cells(3, 0).Value = "Number Formatted:"
            GeneralSheet.Cells(1, 0).BackColor = System.Drawing.Color.Aqua
            GeneralSheet.Cells(3, 0).BackColor = System.Drawing.Color.Aqua

            g1sheet.IsDateFormat = True
            ' New DateTimeFormatInfo starts from the invariant culture's patterns and names for
            ' anything not set here.
            dtF = New DateTimeFormatInfo
            dtF.AbbreviatedDayNames = New String() {"Su", "Mo", "Tu", "We", "Th", "Fr", "Sa"}
            ' AbbreviatedMonthNames must have 13 entries; the 13th is for calendars with a
            ' thirteenth month.
            dtF.AbbreviatedMonthNames = New String() {"Ja", "Fe", "Ma", "Ap", "My", "Ju", "Jy", "Ag", "Sp", "Oc", "Nv", "Dc", ""}
            ' In the patterns below, each / is a placeholder for DateSeparator, so the short date
            ' comes out with | between month, day and year. Day and month names come from the
            ' two-letter lists above.
            dtF.DateSeparator = "|"
            dtF.FullDateTimePattern = "dddd, MMMM dd, yyyy h:mm:ss tt"
            dtF.LongDatePattern = "dddd, MMMM dd, yyyy"
            dtF.ShortDatePattern = "ddd, MMM/dd/yy"
            g1sheet.DateTimeFormat = dtF
            GeneralSheet.Cells(1, 1).CellType = g1sheet
            ' Date.Now means the cell shows the time the form loaded.
            GeneralSheet.Cells(1, 1).Value = Date.Now()

            ' Number and currency settings: one decimal digit, a comma as the decimal separator,
            ' -- and ++ as signs, and & as the currency symbol. NumberNegativePattern 3 puts the
            ' sign after the number, so -2.5 formatted as a number reads 2,5--.
            ' CurrencyPositivePattern 2 puts the symbol, then a space, before the amount.
            numbF = New System.Globalization.NumberFormatInfo
            With numbF
                .CurrencyDecimalDigits = 1
                .CurrencyDecimalSeparator = ","
                .CurrencyNegativePattern = 3
                .CurrencyPositivePattern = 2
                .CurrencySymbol = "&"
                .NegativeSign = "--"
                .NumberDecimalDigits = 1
                .NumberDecimalSeparator = ","
                .NumberNegativePattern = 3
                .PositiveSign = "++"
            End With
            g2sheet.NumberFormat = numbF
            GeneralSheet.Cells(3, 1).CellType = g2sheet
            ' With one decimal digit and a comma separator, 456.789 shows as 456,8 when number
            ' formatting applies.
            GeneralSheet.Cells(3, 1).Value = 456.789
        End Sub

#End Region


#Region "HyperLink "

        ''' <summary>
        ''' Fills the HyperLink sheet with five HyperLinkCellType cells. Three are given web links,
        ''' one of them with two separate link areas in one text, and two carry background pictures.
        ''' Cells (1,3) and (5,1) have no web link set; fpSpread1_ButtonClicked handles them to move
        ''' within the workbook.
        ''' </summary>
        Public Sub InitHyperLink()

            Dim h1 As HyperLinkCellType = New HyperLinkCellType
            Dim h2 As HyperLinkCellType = New HyperLinkCellType
            Dim h3 As HyperLinkCellType = New HyperLinkCellType
            Dim h4 As HyperLinkCellType = New HyperLinkCellType
            Dim h5 As HyperLinkCellType = New HyperLinkCellType
            Dim x As New FP.LineBorder(SystemColors.WindowFrame)
            'h1
            h1.Link = "www.fpoint.com"
            ' LinkArea is a start position and a length within the text. LinkAreas and Links are
            ' parallel arrays that pair each area with its target.
            h1.LinkArea = New System.Windows.Forms.LinkArea(0, 17)
            h1.LinkAreas = New System.Windows.Forms.LinkArea() {New System.Windows.Forms.LinkArea(0, 17)}
            h1.Links = New String() {"www.fpoint.com"}
            h1.Text = "FarPoint 网站"
            HyperLinkSheet.Cells(1, 1).CellType = h1
            ' The value is a Boolean array with one entry, matching the single link.
            HyperLinkSheet.Cells(1, 1).Value = New Boolean() {True}

            ' A zero-length link area. This cell's navigation comes from fpSpread1_ButtonClicked,
            ' which moves the active cell to (5,1).
            h2.LinkArea = New System.Windows.Forms.LinkArea(0, 0)
            h2.Text = "到单元格 B6"
            HyperLinkSheet.Cells(1, 3).CellType = h2
            HyperLinkSheet.Cells(1, 3).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
            ' RowSpan 4 stretches the cell over rows 1 to 4.
            HyperLinkSheet.Cells(1, 3).RowSpan = 4
            HyperLinkSheet.Cells(1, 3).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center

            'h3
            h3.Link = "http://www.fpoint.com/netproducts/spreadwin/spreadwin.aspx"
            h3.LinkArea = New System.Windows.Forms.LinkArea(7, 8)
            ' Two areas within the text Spread WinForms & WebForms: start 7, length 8 covers
            ' WinForms, and start 18, length 8 covers WebForms. Each area is paired with the link
            ' at the same position in Links.
            h3.LinkAreas = New System.Windows.Forms.LinkArea() {New System.Windows.Forms.LinkArea(7, 8), New System.Windows.Forms.LinkArea(18, 8)}
            h3.Links = New String() {"http://www.fpoint.com/netproducts/spreadwin/spreadwin.aspx", "http://www.fpoint.com/netproducts/spreadweb/spread.aspx"}
            h3.Text = "Spread WinForms & WebForms"
            HyperLinkSheet.Cells(3, 1).CellType = h3

            'Image for h4
            Dim strm1 As IO.Stream = Me.GetType.Assembly.GetManifestResourceStream("SpreadWinDemoVB.website.png")
            ' The picture is centred in the cell, drawn in normal render style, with no colour
            ' set.
            h4.BackgroundImage = New FP.Picture(System.Drawing.Image.FromStream(strm1), FP.RenderStyle.Normal, Drawing.Color.Empty, FP.HorizontalAlignment.Center, FP.VerticalAlignment.Center)

            'h4
            h4.Text = "到第一个表"
            ' Clicking this cell's link is caught by fpSpread1_ButtonClicked, which switches to
            ' sheet 0. Its text sits at the bottom, below the centred picture.
            HyperLinkSheet.Cells(5, 1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
            HyperLinkSheet.Cells(5, 1).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Bottom
            HyperLinkSheet.Cells(5, 1).CellType = h4

            'Image for h5
            Dim strm2 As IO.Stream = Me.GetType.Assembly.GetManifestResourceStream("SpreadWinDemoVB.download.png")
            h5.BackgroundImage = New FarPoint.Win.Picture(System.Drawing.Image.FromStream(strm2), FP.RenderStyle.Normal, Drawing.Color.Empty, FP.HorizontalAlignment.Center, FP.VerticalAlignment.Center)

            'h5
            h5.Link = "http://www.fpoint.com"
            HyperLinkSheet.Cells(5, 3).CellType = h5
            HyperLinkSheet.Cells(5, 3).Border = x

            HyperLinkSheet.Columns(0).Width = 40.0!
            HyperLinkSheet.Columns(1).Width = 163.0!
            HyperLinkSheet.Columns(2).Width = 36.0!
            HyperLinkSheet.Columns(3).Width = 130.0!
            ' Row 5 is made tall enough for the two picture cells.
            HyperLinkSheet.Rows(5).Height = 120.0!
        End Sub
#End Region

#Region " ListBox"

        ''' <summary>
        ''' Shows three ListBoxCellType cells with the same four items and ItemData, differing only
        ''' in what the cell value holds. Row 1 stores the index, row 3 the item text and row 5 the
        ''' ItemData. All three start on the first item, written three ways: 0, Red and apple.
        ''' Column 0 holds the locked labels, and the locked cells in column 2 sit beside each list.
        ''' </summary>
        Public Sub InitListBox()
            Dim x As New FP.LineBorder(SystemColors.WindowFrame)
            Dim l1 As New ListBoxCellType
            Dim x1 As New FP.LineBorder(SystemColors.WindowFrame)
            Dim l2 As New ListBoxCellType
            Dim x2 As New FP.LineBorder(SystemColors.WindowFrame)
            Dim l3 As New ListBoxCellType

            ListBoxSheet.Cells(1, 1).BackColor = System.Drawing.Color.BlanchedAlmond
            ListBoxSheet.Cells(1, 1).Border = x
            l1.ItemData = New String() {"apple", "banana", "lime", "blueberry"}
            l1.Items = New String() {"Red", "Yellow", "Green", "Blue"}
            ListBoxSheet.Cells(1, 1).CellType = l1
            ListBoxSheet.Cells(1, 1).Value = 0
            ListBoxSheet.Cells(1, 2).Locked = True
            ListBoxSheet.Cells(1, 2).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center

            ListBoxSheet.Cells(3, 1).BackColor = System.Drawing.Color.BlanchedAlmond
            ListBoxSheet.Cells(3, 1).Border = x1
            ' EditorValue.Text makes the value the item text, so Red selects the first entry.
            l2.EditorValue = FarPoint.Win.Spread.CellType.EditorValue.Text
            l2.ItemData = New String() {"apple", "banana", "lime", "blueberry"}
            l2.Items = New String() {"Red", "Yellow", "Green", "Blue"}
            ListBoxSheet.Cells(3, 1).CellType = l2
            ListBoxSheet.Cells(3, 1).Value = "Red"
            ListBoxSheet.Cells(3, 2).Locked = True
            ListBoxSheet.Cells(3, 2).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center

            ListBoxSheet.Cells(5, 1).BackColor = System.Drawing.Color.BlanchedAlmond
            ListBoxSheet.Cells(5, 1).Border = x2

            ' EditorValue.ItemData makes the value the paired ItemData entry; apple is paired with
            ' Red by position.
            l3.EditorValue = FarPoint.Win.Spread.CellType.EditorValue.ItemData
            l3.ItemData = New String() {"apple", "banana", "lime", "blueberry"}
            l3.Items = New String() {"Red", "Yellow", "Green", "Blue"}
            ListBoxSheet.Cells(5, 1).CellType = l3
            ListBoxSheet.Cells(5, 1).Value = "apple"
            ListBoxSheet.Cells(5, 2).Locked = True
            ListBoxSheet.Cells(5, 2).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center

            ListBoxSheet.Columns(0).Width = 60.0!
            ListBoxSheet.Columns(2).Width = 60.0!
            ListBoxSheet.Rows(1).Height = 55.0!
            ListBoxSheet.Rows(3).Height = 55.0!
            ListBoxSheet.Rows(5).Height = 55.0!
            ListBoxSheet.Cells(1, 0).BackColor = System.Drawing.Color.Aqua
            ListBoxSheet.Cells(1, 0).Locked = True
            ListBoxSheet.Cells(1, 0).Text = "索引"
            ListBoxSheet.Cells(1, 0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center

            ListBoxSheet.Cells(3, 0).Locked = True
            ListBoxSheet.Cells(3, 0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
            ListBoxSheet.Cells(3, 0).Text = "字符串"
            ListBoxSheet.Cells(3, 0).BackColor = System.Drawing.Color.Aqua

            ListBoxSheet.Cells(5, 0).Locked = True
            ListBoxSheet.Cells(5, 0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
            ListBoxSheet.Cells(5, 0).BackColor = System.Drawing.Color.Aqua
            ListBoxSheet.Cells(5, 0).Text = "项数据"

        End Sub

#End Region

#Region " Mask"
        ''' <summary>
        ''' Shows four MaskCellType cells in column 1, rows 1 to 4: a phone number, a Social
        ''' Security style number with * as the placeholder, the same with literal text, and a mask
        ''' built from a custom character set. Each stored value holds just the characters for the
        ''' mask positions.
        ''' </summary>
        Public Sub InitMask()

            Dim m1 As New MaskCellType
            Dim m2 As New MaskCellType
            Dim txt As TextCellType = New TextCellType
            Dim m3 As New MaskCellType
            Dim m4 As New MaskCellType

            'phone number
            MaskSheet.Cells(1, 0).ParseFormatString = "G"
            MaskSheet.Cells(1, 0).Value = "Phone #"
            MaskSheet.Cells(1, 0).BackColor = System.Drawing.Color.Aqua
            ' Each # takes one digit. The ten digits of the value fill (###) ###-#### from left to
            ' right, giving (123) 456-7890.
            m1.Mask = "(###) ###-####"
            MaskSheet.Cells(1, 1).CellType = m1
            MaskSheet.Cells(1, 1).Value = "1234567890"

            'SSN#
            MaskSheet.Cells(2, 0).ParseFormatString = "G"
            MaskSheet.Cells(2, 0).Value = "SSN#"
            MaskSheet.Cells(2, 0).BackColor = System.Drawing.Color.Aqua
            m2.Mask = "###-##-####"
            ' MaskChar is the placeholder shown in positions not yet filled, here *.
            m2.MaskChar = CType("*", Char)
            MaskSheet.Cells(2, 1).CellType = m2
            MaskSheet.Cells(2, 1).Value = "999999999"

            'SSN# w/Literals
            MaskSheet.Cells(3, 0).ParseFormatString = "G"
            MaskSheet.Cells(3, 0).Value = "SSN w/Literals"
            MaskSheet.Cells(3, 0).BackColor = System.Drawing.Color.Aqua
            ' A backslash makes the next character literal, so S, S, N, # and : print as
            ' themselves. Only the nine unescaped # positions take digits.
            m4.Mask = "\S\S\N\#\: ###-##-####"
            m4.MaskChar = CType("*", Char)
            MaskSheet.Cells(3, 1).CellType = m4
            MaskSheet.Cells(3, 1).Value = "999999999"

            'Custom
            txt.WordWrap = True
            ' The long label wraps through its own TextCellType, and row 4 is made taller at the
            ' end to hold it.
            MaskSheet.Cells(4, 0).CellType = txt
            MaskSheet.Cells(4, 0).ParseFormatString = "G"
            MaskSheet.Cells(4, 0).BackColor = System.Drawing.Color.Aqua
            MaskSheet.Cells(4, 0).Value = "Custom (odd numbers and vowels only!)"

            m3.CustomMaskCharacters = New String() {"aAeEiIoOuU13579"}
            m3.Mask = "000000"
            MaskSheet.Cells(4, 1).Value = "A1u39I"
            MaskSheet.Cells(4, 1).CellType = m3

            MaskSheet.Columns(0).Width = 120.0!
            MaskSheet.Columns(1).Width = 110.0!
            MaskSheet.Rows(4).Height = 55.0!
        End Sub
#End Region

#Region " MultiColumn"

        ''' <summary>
        ''' Sets up the MultiColumnCombo sheet. Cell (1,1) gets a multi-column combo whose list
        ''' comes from the Customers data. Cell (0,1) gets a checkbox that
        ''' fpSpread1_SubEditorOpening reads each time the combo's list opens, switching grouping on
        ''' or off.
        ''' </summary>
        Public Sub InitMulitColumnCombo()
            Dim c1 As New CheckBoxCellType

            Dim multiCol As New MultiColumnComboBoxCellType
            ' databinding.GetNWINDData supplies the rows listed in the drop-down.
            multiCol.DataSourceList = databinding.GetNWINDData("Customers")
            'Setup multi column combo
            MultiColumnComboSheet.Cells(1, 1).CellType = multiCol


            'Setup checkboxes
            c1.Caption = "代码增强的下拉框"
            MultiColumnComboSheet.Cells(0, 1).CellType = c1
            ' False starts the combo in plain mode. Changing it affects the next opening of the
            ' list.
            MultiColumnComboSheet.Cells(0, 1).Value = False
            MultiColumnComboSheet.Cells(0, 1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
            MultiColumnComboSheet.Cells(0, 1).BackColor = System.Drawing.Color.Aqua
            ' Column 1 is widened to 400 for the combo and the checkbox above it.
            MultiColumnComboSheet.Columns(1).Width = 400.0!
        End Sub

#End Region

#Region " MultiOption"
        ''' <summary>
        ''' Shows three MultiOptionCellType radio groups. Cell (1,1) has captions with mnemonics.
        ''' Cell (1,3) has a three-choice group that fpSpread1_ButtonClicked uses to switch its own
        ''' look. Cell (3,1) has a horizontal pair spanning two rows and two columns.
        ''' </summary>
        Public Sub InitMultiOption()

            Dim m1 As MultiOptionCellType = New MultiOptionCellType
            Dim m2 As MultiOptionCellType = New MultiOptionCellType
            Dim x As New FP.LineBorder(SystemColors.WindowFrame)
            Dim m3 As New MultiOptionCellType
            '-data only-
            m1.Items = New String() {"Choice &A", "Choice &B", "Choice &C"}
            ' An & before a letter marks it as the mnemonic when UseMnemonic is on. The cell
            ' starts at -1, with no choice made.
            m1.UseMnemonic = True
            MultiOptionSheet.Cells(1, 1).CellType = m1
            MultiOptionSheet.Cells(1, 1).Value = -1
            MultiOptionSheet.Cells(1, 1).Border = x
            MultiOptionSheet.Cells(1, 1).BackColor = System.Drawing.Color.Aqua


            ' Item order matters: fpSpread1_ButtonClicked maps value 0 to Default, 1 to Visual
            ' Style and 2 to User Images. The cell starts at 0 with visual styles off, the same
            ' state the handler sets for Default.
            m2.Items = New String() {"Default", "Visual Style", "User Images"}
            MultiOptionSheet.Cells(1, 3).CellType = m2
            MultiOptionSheet.Cells(1, 3).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
            MultiOptionSheet.Cells(1, 3).RowSpan = 2
            MultiOptionSheet.Cells(1, 3).Value = 0
            MultiOptionSheet.Cells(1, 3).Border = x
            MultiOptionSheet.Cells(1, 3).BackColor = System.Drawing.Color.Beige
            MultiOptionSheet.Cells(1, 3).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
            MultiOptionSheet.Cells(1, 3).VisualStyles = FarPoint.Win.VisualStyles.Off

            m3.Items = New String() {"男", "女"}
            ' Horizontal orientation lays the two choices side by side, each caption below its
            ' button.
            m3.Orientation = FP.RadioOrientation.Horizontal
            m3.TextAlign = FP.ButtonTextAlign.TextBottomPictTop
            MultiOptionSheet.Cells(3, 1).CellType = m3

            MultiOptionSheet.Cells(3, 1).Border = x
            MultiOptionSheet.Cells(3, 1).BackColor = System.Drawing.Color.BlanchedAlmond
            MultiOptionSheet.Cells(3, 1).ColumnSpan = 2
            MultiOptionSheet.Cells(3, 1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
            MultiOptionSheet.Cells(3, 1).RowSpan = 2
            MultiOptionSheet.Cells(3, 1).Value = -1
            MultiOptionSheet.Cells(3, 1).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center

            MultiOptionSheet.Cells(4, 3).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
            MultiOptionSheet.Cells(4, 3).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center

            MultiOptionSheet.Columns(1).Width = 76.0!
            MultiOptionSheet.Columns(2).Width = 87.0!
            MultiOptionSheet.Columns(3).Width = 139.0!
            MultiOptionSheet.Rows(1).Height = 67.0!
        End Sub
#End Region

#Region " Number"

        ''' <summary>
        ''' Shows NumberCellType options: decimal places and negative styles in row 1, a calculator
        ''' drop-down in row 2, spin buttons in row 3, an overflow character in row 4 and fraction
        ''' display in row 5. Several cells get a cloned en-US NumberFormatInfo with grouping off
        ''' and parse format N. Their values parse with . as the decimal point and no group
        ''' separators, whatever the machine's culture.
        ''' </summary>
        Public Sub InitNumber()
            Dim U As New System.Globalization.CultureInfo("en-US", False)

            Dim n1 As NumberCellType = New NumberCellType
            Dim n2 As NumberCellType = New NumberCellType
            Dim n3 As NumberCellType = New NumberCellType
            Dim n4 As NumberCellType = New NumberCellType
            Dim n8 As NumberCellType = New NumberCellType
            Dim n9 As NumberCellType = New NumberCellType
            Dim n10 As NumberCellType = New NumberCellType
            Dim txt As New TextCellType
            Dim n11 As NumberCellType = New NumberCellType
            Dim n12 As NumberCellType = New NumberCellType
            Dim n13 As NumberCellType = New NumberCellType

            'Formatted ( 1234.56 / -1234.567 )
            NumberSheet.Cells(1, 0).BackColor = System.Drawing.Color.Aqua
            NumberSheet.Cells(1, 0).Locked = True
            NumberSheet.Cells(1, 0).ParseFormatString = "G"
            NumberSheet.Cells(1, 0).Value = "多种可能的格式"
            NumberSheet.Cells(1, 1).CellType = n1
            NumberSheet.Cells(1, 1).Value = 1234.56

            'Decimals Negative format
            n2.DecimalPlaces = 1
            ' One decimal place, so 1234.56 is shown rounded to one digit after the point.
            NumberSheet.Cells(1, 2).CellType = n2
            NumberSheet.Cells(1, 2).ParseFormatInfo = CType(U.NumberFormat.Clone(), System.IFormatProvider)
            CType(NumberSheet.Cells(1, 2).ParseFormatInfo, System.Globalization.NumberFormatInfo).NumberGroupSizes = New Integer() {0}
            NumberSheet.Cells(1, 2).ParseFormatString = "N"
            NumberSheet.Cells(1, 2).Value = 1234.56
            n3.DecimalPlaces = 3
            ' Three decimal places, with ModifiedParens for negatives; -1234.56 shows with three
            ' decimals in that negative style.
            n3.NegativeFormat = FarPoint.Win.Spread.CellType.NegativeFormat.ModifiedParens
            NumberSheet.Cells(1, 3).CellType = n3
            NumberSheet.Cells(1, 3).ParseFormatInfo = CType(U.NumberFormat.Clone(), System.IFormatProvider)
            CType(NumberSheet.Cells(1, 3).ParseFormatInfo, System.Globalization.NumberFormatInfo).NumberGroupSizes = New Integer() {0}
            NumberSheet.Cells(1, 3).ParseFormatString = "N"
            NumberSheet.Cells(1, 3).Value = -1234.56

            'Separators ( 1.234,56 )
            n9.DecimalSeparator = ","
            ' Swapped separators, a comma for decimals and a dot for groups, so 1234.56 shows as
            ' 1.234,56.
            n9.Separator = "."
            n9.ShowSeparator = True
            NumberSheet.Cells(1, 4).CellType = n9
            NumberSheet.Cells(1, 4).ParseFormatInfo = CType(U.NumberFormat.Clone(), System.IFormatProvider)
            CType(NumberSheet.Cells(1, 4).ParseFormatInfo, System.Globalization.NumberFormatInfo).NumberGroupSizes = New Integer() {0}
            NumberSheet.Cells(1, 4).ParseFormatString = "N"
            NumberSheet.Cells(1, 4).Value = 1234.56

            'Calculator Sub-Editor
            NumberSheet.Cells(2, 0).BackColor = System.Drawing.Color.Aqua
            NumberSheet.Cells(2, 0).Locked = True
            NumberSheet.Cells(2, 0).ParseFormatString = "G"
            NumberSheet.Cells(2, 0).Value = "计算器子编辑器"
            ' DropDownButton gives the cell the calculator sub-editor named in its label, and
            ' negatives are shown red.
            n12.DropDownButton = True
            n12.NegativeRed = True
            NumberSheet.Cells(2, 1).CellType = n12
            NumberSheet.Cells(2, 1).Value = 1234.56

            ' SpinButton in Edit Mode 
            NumberSheet.Cells(3, 0).BackColor = System.Drawing.Color.Aqua
            NumberSheet.Cells(3, 0).Locked = True
            NumberSheet.Cells(3, 0).ParseFormatString = "G"
            NumberSheet.Cells(3, 0).Value = "编辑模式的自旋按钮"
            n10.ShowSeparator = True
            n10.SpinButton = True
            NumberSheet.Cells(3, 1).CellType = n10
            NumberSheet.Cells(3, 1).Value = 1234.56

            '  Overflow Mode - Increase column width to show data 
            NumberSheet.Cells(4, 0).BackColor = System.Drawing.Color.Aqua
            txt.WordWrap = True
            NumberSheet.Cells(4, 0).CellType = txt
            NumberSheet.Cells(4, 0).Locked = True
            NumberSheet.Cells(4, 0).ParseFormatString = "G"
            NumberSheet.Cells(4, 0).Value = "防止溢出模式，增加列宽度以显示全部数据。"
            ' If -1224567.99 doesn't fit the column, the cell shows # characters in its place.
            ' Widening column 1, which is set to 64 below, reveals the number.
            n11.NegativeFormat = FarPoint.Win.Spread.CellType.NegativeFormat.Minus
            n11.NegativeRed = True
            n11.OverflowCharacter = CType("#", Char)
            NumberSheet.Cells(4, 1).CellType = n11
            NumberSheet.Cells(4, 1).Value = -1224567.99
            NumberSheet.Cells(4, 1).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center

            ' New fraction Support 
            NumberSheet.Cells(5, 0).BackColor = System.Drawing.Color.Aqua
            NumberSheet.Cells(5, 0).ParseFormatString = "G"
            NumberSheet.Cells(5, 0).Value = "新小数格式支持"
            ' FractionMode shows 25.75 as a whole part and a fraction, 25 and 3/4.
            n4.FractionMode = True
            NumberSheet.Cells(5, 1).CellType = n4
            NumberSheet.Cells(5, 1).ParseFormatInfo = CType(U.NumberFormat.Clone(), System.IFormatProvider)
            CType(NumberSheet.Cells(5, 1).ParseFormatInfo, System.Globalization.NumberFormatInfo).NumberGroupSizes = New Integer() {0}
            NumberSheet.Cells(5, 1).ParseFormatString = "N"
            NumberSheet.Cells(5, 1).Value = 25.75
            ' Differs from (5,1) only by FractionConvertWholeNumbers, with the same value, so the
            ' two cells show that flag's effect side by side.
            n13.FractionConvertWholeNumbers = True
            n13.FractionMode = True
            NumberSheet.Cells(5, 2).CellType = n13
            NumberSheet.Cells(5, 2).ParseFormatInfo = CType(U.NumberFormat.Clone(), System.IFormatProvider)
            CType(NumberSheet.Cells(5, 2).ParseFormatInfo, System.Globalization.NumberFormatInfo).NumberGroupSizes = New Integer() {0}
            NumberSheet.Cells(5, 2).ParseFormatString = "N"
            NumberSheet.Cells(5, 2).Value = 25.75
            ' Limits fractions to thirty-seconds. 0.75 equals 24/32 exactly, so 25.75 needs no
            ' rounding.
            n8.FractionDenominatorPrecision = FarPoint.Win.Spread.CellType.FractionDenominatorPrecision.ThirtyTwoths
            n8.FractionMode = True
            NumberSheet.Cells(5, 3).CellType = n8
            NumberSheet.Cells(5, 3).ParseFormatInfo = CType(U.NumberFormat.Clone(), System.IFormatProvider)
            CType(NumberSheet.Cells(5, 3).ParseFormatInfo, System.Globalization.NumberFormatInfo).NumberGroupSizes = New Integer() {0}
            NumberSheet.Cells(5, 3).ParseFormatString = "N"
            NumberSheet.Cells(5, 3).Value = 25.75

            NumberSheet.Columns(0).Width = 154.0!
            NumberSheet.Columns(1).Width = 64.0!
            NumberSheet.Rows(4).Height = 53.0!
            NumberSheet.Rows(5).Height = 41.0!
        End Sub
#End Region

#Region " Percent"

        ''' <summary>
        ''' Shows PercentCellType cells: a plain one, one with a calculator drop-down, a fixed-point
        ''' one and a red ModifiedParens negative. Values are fractions of one, so 0.65 in (1,1) is
        ''' 65 percent.
        ''' </summary>
        Public Sub InitPercent()
            Dim U As New System.Globalization.CultureInfo("en-US", False)
            'set type 
            Dim p1 As New PercentCellType
            Dim p2 As New PercentCellType
            Dim p3 As New PercentCellType
            Dim p4 As New PercentCellType

            PercentSheet.Cells(1, 1).CellType = p1
            PercentSheet.Cells(1, 1).Value = 0.65

            'calculator sub-editor
            PercentSheet.Cells(2, 0).BackColor = System.Drawing.Color.Aqua
            PercentSheet.Cells(2, 0).ParseFormatString = "G"
            PercentSheet.Cells(2, 0).Value = "计算器子编辑器"
            p2.DropDownButton = True
            PercentSheet.Cells(2, 1).CellType = p2
            PercentSheet.Cells(2, 1).Value = 0.42

            PercentSheet.Cells(3, 0).BackColor = System.Drawing.Color.Aqua
            PercentSheet.Cells(3, 0).ParseFormatString = "G"
            PercentSheet.Cells(3, 0).Value = "小数位数"
            ' FixedPoint with an integer-only parse format (no decimals, no grouping); 0.78 is 78
            ' percent.
            p3.FixedPoint = True
            PercentSheet.Cells(3, 1).CellType = p3
            PercentSheet.Cells(3, 1).ParseFormatInfo = CType(U.NumberFormat.Clone(), System.IFormatProvider)
            CType(PercentSheet.Cells(3, 1).ParseFormatInfo, System.Globalization.NumberFormatInfo).NumberDecimalDigits = 0
            CType(PercentSheet.Cells(3, 1).ParseFormatInfo, System.Globalization.NumberFormatInfo).NumberGroupSizes = New Integer() {0}
            PercentSheet.Cells(3, 1).ParseFormatString = "n"
            PercentSheet.Cells(3, 1).Value = 0.78

            PercentSheet.Cells(4, 0).BackColor = System.Drawing.Color.Aqua
            PercentSheet.Cells(4, 0).ParseFormatString = "G"
            PercentSheet.Cells(4, 0).Value = "负数格式"
            p4.NegativeFormat = FarPoint.Win.Spread.CellType.PercentNegativeFormat.ModifiedParens
            p4.NegativeRed = True
            PercentSheet.Cells(4, 1).CellType = p4
            PercentSheet.Cells(4, 1).ParseFormatInfo = CType(U.NumberFormat.Clone(), System.IFormatProvider)
            CType(PercentSheet.Cells(4, 1).ParseFormatInfo, System.Globalization.NumberFormatInfo).NumberGroupSizes = New Integer() {0}
            PercentSheet.Cells(4, 1).ParseFormatString = "N"
            PercentSheet.Cells(4, 1).Value = -0.98

            PercentSheet.Columns(0).Width = 133.0!
        End Sub

#End Region


#Region " Progress"

        ''' <summary>
        ''' Sets up six ProgressCellType cells: a default bar, the animated bar in (1,3), a
        ''' two-colour proportional bar, a custom-text bar, a picture bar and a bar over a
        ''' background image. All cells except (7,3) get an integer-only en-US parse format. Cell
        ''' (1,3) is the one progTimer_Tick advances and recolours while this sheet is active, so
        ''' its position and cell type must stay as set here.
        ''' </summary>
        Public Sub InitProgress()

            Dim U As New System.Globalization.CultureInfo("en-US", False)
            Dim p1 As ProgressCellType = New ProgressCellType
            Dim p2 As ProgressCellType = New ProgressCellType
            Dim p3 As ProgressCellType = New ProgressCellType
            Dim p4 As ProgressCellType = New ProgressCellType
            Dim p5 As ProgressCellType = New ProgressCellType
            Dim p6 As ProgressCellType = New ProgressCellType

            Dim strm1 As IO.Stream = Me.GetType.Assembly.GetManifestResourceStream("SpreadWinDemoVB.website.png")
            Dim bgImage As System.Drawing.Image = System.Drawing.Image.FromStream(strm1)
            ' The background picture is centred under the bar. Gold blends to LemonChiffon in a
            ' solid bar that fills upward (North).
            p6.BackgroundImage = New FP.Picture(bgImage, FP.RenderStyle.Normal, Drawing.Color.Empty, FP.HorizontalAlignment.Center, FP.VerticalAlignment.Center)
            p6.FillColor = System.Drawing.Color.Gold

            p6.FillColor2 = System.Drawing.Color.LemonChiffon
            p6.Orientation = FP.ProgressOrientation.North
            p6.Style = FP.ProgressStyle.Solid

            ProgressSheet.Cells(7, 3).CellType = p6
            ProgressSheet.Cells(7, 3).VisualStyles = FarPoint.Win.VisualStyles.Off
            ' This cell's value is the string 43 rather than a number.
            ProgressSheet.Cells(7, 3).Value = "43"


            ProgressSheet.Cells(1, 1).CellType = p1
            ProgressSheet.Cells(1, 1).ParseFormatInfo = CType(U.NumberFormat.Clone(), System.IFormatProvider)
            CType(ProgressSheet.Cells(1, 1).ParseFormatInfo, System.Globalization.NumberFormatInfo).NumberDecimalDigits = 0
            CType(ProgressSheet.Cells(1, 1).ParseFormatInfo, System.Globalization.NumberFormatInfo).NumberGroupSizes = New Integer() {0}
            ProgressSheet.Cells(1, 1).ParseFormatString = "n"
            ProgressSheet.Cells(1, 1).Value = 50
            ' p2 is the animated cell's type. Its starting Blue is replaced by the colour band
            ' progTimer_Tick picks on each tick. The bar fills downward (South), and its text
            ' shows the value as a percent.
            p2.FillColor = System.Drawing.Color.Blue
            p2.FillColor2 = System.Drawing.Color.Cyan
            p2.FillTextColor = System.Drawing.Color.Black
            p2.Orientation = FP.ProgressOrientation.South
            p2.TextStyle = FP.ProgressTextStyle.Percent

            ProgressSheet.Cells(1, 3).CellType = p2
            ProgressSheet.Cells(1, 3).ParseFormatInfo = CType(U.NumberFormat.Clone(), System.IFormatProvider)
            CType(ProgressSheet.Cells(1, 3).ParseFormatInfo, System.Globalization.NumberFormatInfo).NumberDecimalDigits = 0
            CType(ProgressSheet.Cells(1, 3).ParseFormatInfo, System.Globalization.NumberFormatInfo).NumberGroupSizes = New Integer() {0}
            ProgressSheet.Cells(1, 3).ParseFormatString = "n"
            ' RowSpan 5 makes the animated bar cover rows 1 to 5 of column 3.
            ProgressSheet.Cells(1, 3).RowSpan = 5
            ProgressSheet.Cells(1, 3).Value = 33
            ProgressSheet.Cells(1, 3).VisualStyles = FarPoint.Win.VisualStyles.Off

            'two color progress bar
            p3.FillColor = System.Drawing.Color.RoyalBlue
            p3.FillColor2 = System.Drawing.Color.Aqua
            p3.FillTextColor = System.Drawing.Color.Black
            ' InvertedProportional style with proportional text, filling eastward from RoyalBlue
            ' to Aqua.
            p3.Style = FP.ProgressStyle.InvertedProportional
            p3.Orientation = FP.ProgressOrientation.East
            p3.TextStyle = FP.ProgressTextStyle.Proportional

            ProgressSheet.Cells(3, 1).CellType = p3
            ProgressSheet.Cells(3, 1).ForeColor = System.Drawing.Color.Black
            ProgressSheet.Cells(3, 1).ParseFormatInfo = CType(U.NumberFormat.Clone(), System.IFormatProvider)
            CType(ProgressSheet.Cells(3, 1).ParseFormatInfo, System.Globalization.NumberFormatInfo).NumberDecimalDigits = 0
            CType(ProgressSheet.Cells(3, 1).ParseFormatInfo, System.Globalization.NumberFormatInfo).NumberGroupSizes = New Integer() {0}
            ProgressSheet.Cells(3, 1).ParseFormatString = "n"
            ProgressSheet.Cells(3, 1).Value = 75
            ProgressSheet.Cells(3, 1).VisualStyles = FarPoint.Win.VisualStyles.Off

            ' Custom text progress bar 
            p4.Text = "自定义文字"
            ' CustomText shows the Text string in the bar instead of the value.
            p4.TextStyle = FP.ProgressTextStyle.CustomText

            ProgressSheet.Cells(5, 1).CellType = p4
            ProgressSheet.Cells(5, 1).ParseFormatInfo = CType(U.NumberFormat.Clone(), System.IFormatProvider)
            CType(ProgressSheet.Cells(5, 1).ParseFormatInfo, System.Globalization.NumberFormatInfo).NumberDecimalDigits = 0
            CType(ProgressSheet.Cells(5, 1).ParseFormatInfo, System.Globalization.NumberFormatInfo).NumberGroupSizes = New Integer() {0}
            ProgressSheet.Cells(5, 1).ParseFormatString = "n"
            ProgressSheet.Cells(5, 1).Value = 66
            ProgressSheet.Cells(5, 1).VisualStyles = FarPoint.Win.VisualStyles.Off

            'BabyD Progress
            Dim strm As IO.Stream = Me.GetType.Assembly.GetManifestResourceStream("SpreadWinDemoVB.babyd.PNG")
            Dim bgImage2 As Image = System.Drawing.Image.FromStream(strm)
            ' Picture style draws the bar with the embedded image.
            p5.Picture = New FP.Picture(bgImage2, FP.RenderStyle.Normal)
            p5.Style = FP.ProgressStyle.Picture
            ProgressSheet.Cells(7, 1).CellType = p5
            ProgressSheet.Cells(7, 1).ParseFormatInfo = CType(U.NumberFormat.Clone(), System.IFormatProvider)
            CType(ProgressSheet.Cells(7, 1).ParseFormatInfo, System.Globalization.NumberFormatInfo).NumberDecimalDigits = 0
            CType(ProgressSheet.Cells(7, 1).ParseFormatInfo, System.Globalization.NumberFormatInfo).NumberGroupSizes = New Integer() {0}
            ProgressSheet.Cells(7, 1).ParseFormatString = "n"
            ProgressSheet.Cells(7, 1).RowSpan = 2
            ProgressSheet.Cells(7, 1).Value = 75
            ProgressSheet.Cells(7, 1).VisualStyles = FarPoint.Win.VisualStyles.Off

            ' Column 1's width and row 7's height are taken from the image's Width and Height,
            ' giving room to the picture cell, which spans rows 7 and 8. The width applies to
            ' every cell in column 1.
            ProgressSheet.Columns(1).Width = CType(bgImage2.Width, Single)
            ProgressSheet.Columns(3).Width = 87.0!
            ProgressSheet.Rows(1).Height = 33.0!
            ProgressSheet.Rows(3).Height = 29.0!
            ProgressSheet.Rows(7).Height = CType(bgImage2.Height, Single)
        End Sub

#End Region

#Region " RegularExpression"
        ''' <summary>
        ''' Sets up the RegularExpression sheet. Cell (1,1) is a text cell holding an e-mail
        ''' pattern, and (2,1) checks input against the same pattern. When an edit of (2,1) starts,
        ''' fpSpread1_EditModeOn copies whatever (1,1) shows into its pattern. Rows 4 and 5 show
        ''' fixed patterns for URLs and for a 3-2-4 digit number.
        ''' </summary>
        Public Sub InitRegularExpression()

            Dim r1 As New RegularExpressionCellType
            Dim r2 As New RegularExpressionCellType
            Dim r3 As New RegularExpressionCellType
            Dim txt As TextCellType = New TextCellType

            'enter a regular expression 
            RegularExpressionSheet.Cells(1, 0).Locked = True
            RegularExpressionSheet.Cells(1, 0).ParseFormatString = "G"
            RegularExpressionSheet.Cells(1, 0).Value = "输入正则表达式:"
            RegularExpressionSheet.Cells(1, 1).CellType = txt
            ' The editable pattern starts identical to r1's, so the first check matches the text
            ' shown.
            RegularExpressionSheet.Cells(1, 1).Value = "^([0-9a-zA-Z]([-.\w]*[0-9a-zA-Z])*@([0-9a-zA-Z][-\w]*[0-9a-zA-Z]\.)+[a-zA-Z]{2,9})$"

            'Set the regular expression to e-mail 
            RegularExpressionSheet.Cells(2, 0).ParseFormatString = "G"
            RegularExpressionSheet.Cells(2, 0).Value = "计算单元格:"
            r1.RegularExpression = "^([0-9a-zA-Z]([-.\w]*[0-9a-zA-Z])*@([0-9a-zA-Z][-\w]*[0-9a-zA-Z]\.)+[a-zA-Z]{2,9})$"
            RegularExpressionSheet.Cells(2, 1).CellType = r1

            ' URL Expression
            RegularExpressionSheet.Cells(4, 0).ParseFormatString = "G"
            RegularExpressionSheet.Cells(4, 0).Value = "URL 表达式:"
            r2.RegularExpression = "^(ht|f)tp(s?)\:\/\/[0-9a-zA-Z]([-.\w]*[0-9a-zA-Z])*(:(0-9)*)*(\/?)([a-zA-Z0-9\-\.\?\,\\'\/\\\+&amp;%\$#_]*)?$"
            RegularExpressionSheet.Cells(4, 1).CellType = r2
            RegularExpressionSheet.Cells(4, 1).Value = "http://www.fpoint.com"

            ' Social Security Expression 
            RegularExpressionSheet.Cells(5, 0).ParseFormatString = "G"
            RegularExpressionSheet.Cells(5, 0).Value = "社会保险表达式:"
            ' Three digits, a dash, two digits, a dash and four digits, anchored at both ends.
            ' 333-33-3333 matches, while 333333333 and 333-33-33333 don't.
            r3.RegularExpression = "^\d{3}-\d{2}-\d{4}$"
            RegularExpressionSheet.Cells(5, 1).CellType = r3
            RegularExpressionSheet.Cells(5, 1).Value = "333-33-3333"

            RegularExpressionSheet.Columns(0).Width = 139.0!
            RegularExpressionSheet.Columns(1).Width = 405.0!

            RegularExpressionSheet.Cells(1, 0).BackColor = System.Drawing.Color.Aqua
            RegularExpressionSheet.Cells(2, 0).BackColor = System.Drawing.Color.Aqua
            RegularExpressionSheet.Cells(4, 0).BackColor = System.Drawing.Color.Aqua
            RegularExpressionSheet.Cells(5, 0).BackColor = System.Drawing.Color.Aqua
        End Sub
#End Region

#Region " RichText"
        ''' <summary>
        ''' Shows two RichTextCellType cells: (1,1) with plain wrapping text, and (3,1) with
        ''' multiline RTF content and MaxLength 500. Row 3 is made tall for the formatted sample.
        ''' </summary>
        Public Sub InitRichText()

            Dim r1 As New RichTextCellType
            Dim r2 As New RichTextCellType

            r1.WordWrap = True
            RichText.Cells(1, 1).CellType = r1
            RichText.Cells(1, 1).Value = "在编辑模式时右键单击加载 RTF 文件或者使用上下文菜单格式化数据!"
            r2.MaxLength = 500
            r2.Multiline = True
            r2.WordWrap = True
            RichText.Cells(3, 1).CellType = r2
            ' The value is RTF markup, which the cell renders with its fonts, colours and
            ' paragraphs.
            RichText.Cells(3, 1).Value = "{\rtf1\fbidis\ansi\ansicpg1252\deff0\deflang1033\deflangfe2052{\fonttbl{\f0\froman\fprq2\fcharset0 Times New Roman;}{\f1\froman\fprq2\fcharset0 Georgia;}{\f2\froman\fprq2\fcharset0 Garamond;}{\f3\fnil\fprq2\fcharset0 Amethyst;}}{\colortbl ;\red255\green0\blue0;\red0\green0\blue128;\red0\green0\blue255;}\viewkind4\uc1\pard\ltrpar\f0\fs24 This is an example of \b FarPoint Technologies \cf1\b0\f1\fs28 Spread for Windows Forms\cf0\f0\fs24  \cf2\ul RichTextCellType\ulnone .\cf0  Loading \cf3\i RTF\cf0\i0  files is easy as\'85\par\par\f2\fs32 1\par\f0\fs24\par\par\f2\fs32 2\par\par\par3\par\f0\fs24\par\i\f3\fs40 Done!!!\par}"


            RichText.Columns(1).Width = 290.0!
            RichText.Rows(1).Height = 45.0!
            RichText.Rows(3).Height = 357.0!
        End Sub
#End Region

#Region " Slider"
        ''' <summary>
        ''' Shows five SliderCellType cells: a horizontal slider across three columns in row 1, two
        ''' vertical ones spanning rows 3 to 7 in columns 1 and 3, one in (4,1), and an inverted
        ''' horizontal one in row 9. Column 0 holds locked cells set to 0 beside some sliders.
        ''' fpSpread1_EditChange writes a slider's value into the cell one column to its left as it
        ''' moves.
        ''' </summary>
        Public Sub InitSlider()

            Dim s1 As New SliderCellType
            Dim s2 As New SliderCellType
            Dim s3 As SliderCellType = New SliderCellType
            Dim s4 As New SliderCellType
            Dim s5 As SliderCellType = New SliderCellType


            ' Maximum 100 with a tick every 10, and ChangeOnFocus set.
            s1.ChangeOnFocus = True
            s1.KnobColor = System.Drawing.Color.LightSkyBlue
            s1.Maximum = 100
            s1.TickColor = System.Drawing.Color.DarkGray
            s1.TickSpacing = 10
            s1.TrackColor = System.Drawing.SystemColors.ScrollBar
            ' Locked read-out for this slider, written by fpSpread1_EditChange.
            SliderSheet.Cells(1, 0).Value = 0
            SliderSheet.Cells(1, 0).Locked = True
            SliderSheet.Cells(1, 1).CellType = s1
            SliderSheet.Cells(1, 1).ColumnSpan = 3
            SliderSheet.Cells(1, 1).Value = 0
            SliderSheet.Cells(1, 1).VisualStyles = FarPoint.Win.VisualStyles.Off

            s2.ChangeOnFocus = True
            s2.KnobWidth = 8
            s2.Maximum = 100
            ' A vertical slider over five rows (3 to 7), themed because visual styles are on,
            ' starting at 2.
            s2.Orientation = FP.SliderOrientation.Vertical
            s2.TickColor = System.Drawing.Color.Black
            s2.TickSpacing = 10
            s2.TrackColor = System.Drawing.SystemColors.Control
            SliderSheet.Cells(3, 1).CellType = s2
            SliderSheet.Cells(3, 1).RowSpan = 5
            SliderSheet.Cells(3, 1).Value = 2
            SliderSheet.Cells(3, 1).VisualStyles = FarPoint.Win.VisualStyles.On

            SliderSheet.Cells(3, 0).Value = 0
            SliderSheet.Cells(3, 0).Locked = True

            s3.KnobColor = System.Drawing.Color.DarkOrange
            ' VerticalInverted reverses the vertical direction. The slider sits over a centred
            ' background picture and spans rows 3 to 7 of column 3.
            s3.Orientation = FP.SliderOrientation.VerticalInverted
            s3.TickColor = System.Drawing.Color.Black
            s3.TrackColor = System.Drawing.Color.DarkGoldenrod
            s3.ChangeOnFocus = True
            Dim strm As IO.Stream = Me.GetType.Assembly.GetManifestResourceStream("SpreadWinDemoVB.website.png")
            s3.BackgroundImage = New FP.Picture(System.Drawing.Image.FromStream(strm), FP.RenderStyle.Normal, Drawing.Color.Empty, FP.HorizontalAlignment.Center, FP.VerticalAlignment.Center)
            SliderSheet.Cells(3, 3).CellType = s3
            SliderSheet.Cells(3, 3).RowSpan = 5
            SliderSheet.Cells(3, 3).Value = 0
            SliderSheet.Cells(3, 3).VisualStyles = FarPoint.Win.VisualStyles.Off

            s4.ChangeOnFocus = True
            s4.Orientation = FP.SliderOrientation.Vertical
            s4.TickColor = System.Drawing.Color.Black
            SliderSheet.Cells(4, 1).CellType = s4

            ' HorizontalInverted reverses the horizontal direction. The row-9 slider spans three
            ' columns, with its read-out in (9,0).
            s5.Orientation = FP.SliderOrientation.HorizontalInverted
            s5.TickColor = System.Drawing.Color.Black
            SliderSheet.Cells(9, 1).CellType = s5
            SliderSheet.Cells(9, 1).ColumnSpan = 3
            SliderSheet.Cells(9, 1).VisualStyles = FarPoint.Win.VisualStyles.On

            SliderSheet.Cells(9, 0).Value = 0
            SliderSheet.Cells(9, 0).Locked = True
        End Sub

#End Region

#Region " Text"
        ''' <summary>
        ''' Shows TextCellType options on the Text sheet: wrapping with a scroll bar, four text
        ''' orientations, ellipsis trimming, forced upper and lower case, auto-complete from a
        ''' custom name list, and a password field. Most cells get their own LineBorder object, all
        ''' in the window-frame colour except the first.
        ''' </summary>
        Public Sub InitText()

            Dim x As New FP.LineBorder(Color.DimGray)

            Dim t1 As New TextCellType

            TextSheet.Cells(1, 1).Border = x
            ' Multiline with word wrap and a vertical scroll bar, so long text wraps at the cell
            ' edge and can scroll.
            t1.Multiline = True
            t1.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
            t1.WordWrap = True

            TextSheet.Cells(1, 1).CellType = t1
            TextSheet.Cells(1, 1).Value = "这一行文字会在边界处换行。"


            Dim x2 As New FP.LineBorder(SystemColors.WindowFrame)
            Dim t21 As New TextCellType
            TextSheet.Cells(1, 3).BackColor = System.Drawing.Color.Beige
            TextSheet.Cells(1, 3).Border = x2

            ' TopDownRTL stacks the characters top to bottom, with columns running right to left,
            ' and the cell aligns right.
            t21.TextOrientation = FP.TextOrientation.TextTopDownRTL
            TextSheet.Cells(1, 3).CellType = t21
            TextSheet.Cells(1, 3).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
            TextSheet.Cells(1, 3).Value = "从上到下，从右到左。"


            Dim x3 As New FP.LineBorder(SystemColors.WindowFrame)

            Dim t22 As New TextCellType

            TextSheet.Cells(1, 4).BackColor = System.Drawing.Color.LightGoldenrodYellow
            TextSheet.Cells(1, 4).Border = x3
            t22.TextOrientation = FP.TextOrientation.TextHorizontalFlipped
            TextSheet.Cells(1, 4).CellType = t22
            TextSheet.Cells(1, 4).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right

            TextSheet.Cells(1, 4).Value = "翻转!"

            Dim x4 As New FP.LineBorder(SystemColors.WindowFrame)
            Dim t3 As New TextCellType

            TextSheet.Cells(2, 3).Border = x4
            t3.TextOrientation = FP.TextOrientation.TextVertical
            TextSheet.Cells(2, 3).CellType = t3
            TextSheet.Cells(2, 3).Value = "垂直!"

            Dim x5 As New FP.LineBorder(SystemColors.WindowFrame)
            Dim t23 As New TextCellType

            TextSheet.Cells(2, 4).Border = x5
            t23.TextOrientation = FP.TextOrientation.TextRotateCustom
            ' Custom rotation at 30 degrees, centred both ways.
            t23.TextRotationAngle = 30
            TextSheet.Cells(2, 4).CellType = t23
            TextSheet.Cells(2, 4).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
            TextSheet.Cells(2, 4).Value = "自定义!"
            TextSheet.Cells(2, 4).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center

            Dim t4 As New TextCellType
            ' EllipsisCharacter trims text that doesn't fit and ends it with an ellipsis.
            t4.StringTrim = System.Drawing.StringTrimming.EllipsisCharacter
            TextSheet.Cells(3, 1).CellType = t4
            TextSheet.Cells(3, 1).Value = "文字将会被截断!"

            Dim x6 As New FP.LineBorder(SystemColors.WindowFrame)
            Dim t5 As New TextCellType
            TextSheet.Cells(3, 3).BackColor = System.Drawing.Color.Aqua
            TextSheet.Cells(3, 3).Border = x6
            ' CharacterCasing.Upper converts typed letters to upper case; the next cell does the
            ' same with lower case.
            t5.CharacterCasing = CharacterCasing.Upper
            t5.CharacterSet = FarPoint.Win.Spread.CellType.CharacterSet.Windows
            TextSheet.Cells(3, 3).CellType = t5
            TextSheet.Cells(3, 3).Font = New System.Drawing.Font("宋体", 8.25!)
            TextSheet.Cells(3, 3).Value = "UPPER CASE"

            Dim x7 As New FP.LineBorder(SystemColors.WindowFrame)
            Dim t6 As New TextCellType
            TextSheet.Cells(3, 4).BackColor = System.Drawing.Color.DeepSkyBlue
            TextSheet.Cells(3, 4).Border = x7
            t6.CharacterCasing = CharacterCasing.Lower
            t6.CharacterSet = FarPoint.Win.Spread.CellType.CharacterSet.Windows
            TextSheet.Cells(3, 4).CellType = t6
            TextSheet.Cells(3, 4).ForeColor = System.Drawing.Color.White
            TextSheet.Cells(3, 4).Value = "lower case"

            ' AutoComplete
            Dim t7 As New TextCellType
            ' The custom source holds the names offered as suggestions.
            t7.AutoCompleteCustomSource.AddRange(New String() {"Andrew", "Arthur", "Billy", "Bobby", "Charlie", "Claire", "David", "Eugene", "Frank", "Francis", "George", "Gina", "Harry", "Holly", "Ingrid", "Jack", "John", "Jen", "Jill", "James", "Kevin", "Kelly", "Lauren", "Larry", "Manny", "Molly", "Nina", "Nancy", "Oliver", "Olivia", "Paul", "Quinn", "Ralph", "Raine", "Steven", "Susan", "Tommy", "Tara", "Uma", "Victor", "Valerie", "Walker", "Wesley", "Xena", "Yonda", "Zip", "Perry"})
            ' SuggestAppend lists matches and also fills in the rest of the first match while
            ' typing. AutoCompleteSource points it at the custom list above.
            t7.AutoCompleteMode = AutoCompleteMode.SuggestAppend
            t7.AutoCompleteSource = AutoCompleteSource.CustomSource
            TextSheet.Cells(5, 1).CellType = t7
            ' Locked False keeps this cell editable, so the prompt text can be replaced with a
            ' typed name.
            TextSheet.Cells(5, 1).Locked = False
            TextSheet.Cells(5, 1).ParseFormatString = "G"
            TextSheet.Cells(5, 1).Value = "<Type a Name>"

            'password   
            Dim x8 As New FP.LineBorder(SystemColors.WindowFrame)
            Dim t8 As New TextCellType
            TextSheet.Cells(5, 3).ParseFormatString = "G"
            TextSheet.Cells(5, 3).Value = "输入密码:"
            TextSheet.Cells(5, 4).Border = x8
            ' PasswordChar * masks each typed character; the label for it sits in (5,3).
            t8.PasswordChar = CType("*", Char)
            TextSheet.Cells(5, 4).CellType = t8

            TextSheet.Columns(1).Width = 93.0!
            TextSheet.Columns(2).Width = 20.0!
            TextSheet.Columns(3).Width = 84.0!
            TextSheet.Columns(4).Width = 101.0!
            TextSheet.Rows(1).Height = 43.0!
            TextSheet.Rows(2).Height = 49.0!
            TextSheet.Rows(5).Height = 36.0!
            TextSheet.Rows(6).Height = 70.0!
        End Sub
#End Region
#End Region

        ''' <summary>
        ''' Lets code outside the form choose which demo sheet is shown. The index uses the
        ''' zero-based numbering of the cases in fpSpread1_ActiveSheetChanged, from 0 for BarCode to
        ''' 19 for Text.
        ''' </summary>
        Public Sub ShowSheet(ByVal index As Integer)
            fpSpread1.ActiveSheetIndex = index
        End Sub
    End Class

End Namespace
