' Sets up a five-by-five Spread grid with currency, date, time, percent and text columns, and
' gives four of those cell types a custom pop-up sub editor. Each nested editor is a small
' fixed-border form that implements ISubEditor: SetValue loads the cell value into the editor's
' own control, GetValue hands a value back, GetPreferredSize and GetLocation size and place it,
' and GetSubEditorControl returns the form itself. In every editor, OK raises ValueChanged and
' then CloseUp, while Cancel raises only CloseUp. Most editors also copy the value being edited
' into their caption, and the clock editor returns that caption as its value. The calculator keeps
' its pending operator and operands in fields shared by its key handlers, so an operator key must
' come before the second operand and the equals key.
Option Explicit On 
Imports System.ComponentModel
Imports System.Data
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.CellType

''' <summary>
''' Form that hosts FpSpread1; its nested classes are the sub editors that InitSpread assigns to the
''' grid's cell types.
''' </summary>
Public Class subEditors

    Public Sub New()
        MyBase.New()

        '该调用是 Windows 窗体设计器所必需的。
        InitializeComponent()

    End Sub

    ''' <summary>
    ''' Runs after the constructor's InitializeComponent has created FpSpread1, so the grid exists
    ''' by the time InitSpread configures it.
    ''' </summary>
    Private Sub subEditors_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        InitSpread()
    End Sub
    ''' <summary>
    ''' Init the fpspread.
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub InitSpread()
        'Define the columns and rows
        FpSpread1.ActiveSheet.ColumnCount = 5
        ' Every Cells(r, c) call below stays within rows and columns 0 to 4, which matches these
        ' counts.
        FpSpread1.ActiveSheet.RowCount = 5

        'Set the EditModePermanent property to true so that the current cell is always an editor.
        FpSpread1.EditModePermanent = True

        'Set the scroll bars
        FpSpread1.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.AsNeeded
        FpSpread1.VerticalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.AsNeeded

        'Set the column header labels
        FpSpread1.ActiveSheet.ColumnHeader.Columns(0).Label = "CurrencyCells"
        FpSpread1.ActiveSheet.ColumnHeader.Columns(0).Width = 85
        FpSpread1.ActiveSheet.ColumnHeader.Columns(1).Label = "DateCells"
        FpSpread1.ActiveSheet.ColumnHeader.Columns(1).Width = 70
        FpSpread1.ActiveSheet.ColumnHeader.Columns(2).Label = "TimeCells"
        FpSpread1.ActiveSheet.ColumnHeader.Columns(2).Width = 70
        FpSpread1.ActiveSheet.ColumnHeader.Columns(3).Label = "PercentCells"
        FpSpread1.ActiveSheet.ColumnHeader.Columns(3).Width = 85
        FpSpread1.ActiveSheet.ColumnHeader.Columns(4).Label = "TextCells"
        FpSpread1.ActiveSheet.ColumnHeader.Columns(4).Width = 105

        'Set the CurrencyCells column to cells of type CurrencyCellType
        Dim ctCur As New CurrencyCellType
        ' One calculator form is created here and shared by all five currency cells through this
        ' single cell type instance, so its operand fields and flags carry over from one cell's
        ' editing to the next.
        ctCur.SubEditor = New calculator
        ' Cells(0, 0, 4, 0) is the block from row 0 to row 4 in column 0, so the whole column gets
        ' the type in one assignment; the other columns use the same pattern.
        FpSpread1.ActiveSheet.Cells(0, 0, 4, 0).CellType = ctCur
        ' These values are Doubles. As text, 130.5 reads "130.5" and 100.0 reads "100", and the
        ' calculator's SetValue turns on Decimal arithmetic only when the text holds a decimal
        ' point.
        FpSpread1.ActiveSheet.Cells(0, 0).Value = 100.0
        FpSpread1.ActiveSheet.Cells(1, 0).Value = 110.0
        FpSpread1.ActiveSheet.Cells(2, 0).Value = 125.0
        FpSpread1.ActiveSheet.Cells(3, 0).Value = 130.5
        FpSpread1.ActiveSheet.Cells(4, 0).Value = 140.7

        'Set the DateCells column to cells of type DateTimeCellType
        Dim ctDate As New DateTimeCellType
        ' Unlike the other four columns, this cell type is given no SubEditor.
        ctDate.DateTimeFormat = CellType.DateTimeFormat.ShortDate
        FpSpread1.ActiveSheet.Cells(0, 1, 4, 1).CellType = ctDate
        ' Now.Date drops the time of day, so the column holds today and the next four days, each
        ' at midnight.
        FpSpread1.ActiveSheet.Cells(0, 1).Value = Now.Date
        FpSpread1.ActiveSheet.Cells(1, 1).Value = Now.Date.AddDays(1)
        FpSpread1.ActiveSheet.Cells(2, 1).Value = Now.Date.AddDays(2)
        FpSpread1.ActiveSheet.Cells(3, 1).Value = Now.Date.AddDays(3)
        FpSpread1.ActiveSheet.Cells(4, 1).Value = Now.Date.AddDays(4)

        'Set the TimeCells column to cells of type DateTimeCellType
        Dim ctTime As New DateTimeCellType
        ' The clock editor's SetValue accepts both kinds of value stored below: a full Date in row
        ' 0 and TimeSpans in rows 1 to 4.
        ctTime.SubEditor = New clkEditor
        ctTime.DateTimeFormat = CellType.DateTimeFormat.TimeOnly
        FpSpread1.ActiveSheet.Cells(0, 2, 4, 2).CellType = ctTime
        FpSpread1.ActiveSheet.Cells(0, 2).Value = Now
        ' Rows 1 to 4 hold TimeSpan offsets from the current time of day. At 09:00, for example,
        ' this row gets 11:10:00.
        FpSpread1.ActiveSheet.Cells(1, 2).Value = Now.TimeOfDay.Add(New TimeSpan(2, 10, 0))
        FpSpread1.ActiveSheet.Cells(2, 2).Value = Now.TimeOfDay.Add(New TimeSpan(4, 15, 0))
        FpSpread1.ActiveSheet.Cells(3, 2).Value = Now.TimeOfDay.Add(New TimeSpan(5, 50, 0))
        ' The sum can pass 24 hours. At 15:00 this row gets 15:00 + 12:20 = 1.03:20:00.
        FpSpread1.ActiveSheet.Cells(4, 2).Value = Now.TimeOfDay.Add(New TimeSpan(12, 20, 0))

        'Set the PercentCells column to cells of type PercentCellType
        Dim ctPercent As New PercentCellType
        ' vEditor edits the value in its own one-cell grid, which also uses a PercentCellType.
        ctPercent.SubEditor = New vEditor
        ctPercent.NegativeRed = True
        FpSpread1.ActiveSheet.Cells(0, 3, 4, 3).CellType = ctPercent
        FpSpread1.ActiveSheet.Cells(0, 3).Value = 0.0
        FpSpread1.ActiveSheet.Cells(1, 3).Value = 0.25
        FpSpread1.ActiveSheet.Cells(2, 3).Value = 0.33
        FpSpread1.ActiveSheet.Cells(3, 3).Value = 0.5
        FpSpread1.ActiveSheet.Cells(4, 3).Value = 0.75

        'Set the TextCells column to cells of type TextCellType
        Dim ctText As New TextCellType
        ' tEditor returns the content of its text box, so an edited cell receives a String.
        ctText.SubEditor = New tEditor
        FpSpread1.ActiveSheet.Cells(0, 4, 4, 4).CellType = ctText
        FpSpread1.ActiveSheet.Cells(0, 4).Text = "FarPoint"
        FpSpread1.ActiveSheet.Cells(1, 4).Text = "技术"
        FpSpread1.ActiveSheet.Cells(2, 4).Text = "定位"
        FpSpread1.ActiveSheet.Cells(3, 4).Text = "In"
        FpSpread1.ActiveSheet.Cells(4, 4).Text = "NC"
    End Sub

    Private Sub FpSpread1_CellClick(ByVal sender As System.Object, ByVal e As FarPoint.Win.Spread.CellClickEventArgs) Handles FpSpread1.CellClick
    End Sub


    Private Sub FpSpread1_EditModeOff(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FpSpread1.EditModeOff
    End Sub

    Private Sub FpSpread1_SubEditorOpening(ByVal sender As System.Object, ByVal e As FarPoint.Win.Spread.SubEditorOpeningEventArgs) Handles FpSpread1.SubEditorOpening

    End Sub

#Region "Custom Sub Editors"

#Region "Text Editor"

    ''' <summary>
    ''' A subeditor for a TextCellType cell
    ''' </summary>
    ''' <remarks></remarks>
    Public Class tEditor
        Inherits System.Windows.Forms.Form
        Implements FarPoint.Win.Spread.CellType.ISubEditor

        ''' <summary>
        ''' The two ISubEditor events. Both buttons raise CloseUp, and OK raises ValueChanged first.
        ''' </summary>
        Public Event CloseUp As EventHandler Implements FarPoint.Win.Spread.CellType.ISubEditor.CloseUp
        Public Event ValueChanged As EventHandler Implements FarPoint.Win.Spread.CellType.ISubEditor.ValueChanged

        Private BtnOk As System.Windows.Forms.Button = Nothing
        Private BtnCancel As System.Windows.Forms.Button = Nothing
        ''' <summary>
        ''' Holds the text being edited. SetValue writes into it, and GetValue and the caption read
        ''' from it.
        ''' </summary>
        Private txt As System.Windows.Forms.TextBox = Nothing

        Public Sub New()
            ' With no control box and no maximize or minimize buttons, the title bar offers no
            ' buttons, and the form is left through OK or Cancel.
            FormBorderStyle = FormBorderStyle.FixedSingle
            MaximizeBox = False
            MinimizeBox = False
            ControlBox = False

            txt = New System.Windows.Forms.TextBox
            BtnOk = New System.Windows.Forms.Button
            BtnCancel = New System.Windows.Forms.Button

            txt.Location = New System.Drawing.Point(0, 0)
            ' The text box is single-line, so it keeps one line's height whatever height is given
            ' here, and the buttons at y 75 sit below it.
            txt.Size = New System.Drawing.Size(110, 200)
            txt.ForeColor = Color.Red

            BtnOk.Location = New System.Drawing.Point(3, 75)
            BtnOk.Size = New System.Drawing.Size(50, 25)
            BtnOk.Text = "确定"
            BtnOk.ForeColor = Color.Red

            BtnCancel.Location = New System.Drawing.Point(57, 75)
            BtnCancel.Size = New System.Drawing.Size(50, 25)
            BtnCancel.Text = "取消"
            BtnCancel.ForeColor = Color.Red

            Me.Controls.Add(txt)
            Me.Controls.Add(BtnOk)
            Me.Controls.Add(BtnCancel)

            Me.Text = "TextEditor"

            AddHandler BtnOk.Click, AddressOf OK_Clicked
            AddHandler BtnCancel.Click, AddressOf Close_Clicked
            AddHandler txt.TextChanged, AddressOf txt_TextChanged
        End Sub
        ''' <summary>
        ''' ValueChanged is raised before CloseUp, so the change is signalled while the editor is
        ''' still open. Cancel below raises only CloseUp, so it signals no value.
        ''' </summary>
        Private Sub OK_Clicked(ByVal sender As Object, ByVal e As EventArgs)
            RaiseEvent ValueChanged(Me, EventArgs.Empty)
            RaiseEvent CloseUp(Me, EventArgs.Empty)
        End Sub
        Private Sub Close_Clicked(ByVal sender As Object, ByVal e As EventArgs)
            RaiseEvent CloseUp(Me, EventArgs.Empty)
        End Sub
        ''' <summary>
        ''' Mirrors the typed text into the form caption, so the title bar always shows the value
        ''' that GetValue would return.
        ''' </summary>
        Private Sub txt_TextChanged(ByVal sender As Object, ByVal e As EventArgs)
            MyBase.Text = txt.Text
        End Sub

#Region "IPersistenSubEditor"
        ''' <summary>
        ''' Places the editor using only the primary screen's working area and the preferred size;
        ''' rect is not read. For a 1920 by 1040 area and a 115 by 130 size, Y = 520 - 65 = 455 and
        ''' X = 960 - 57.5 + 270 = 1172.5, which the implicit conversion to Integer rounds to the
        ''' even 1172.
        ''' </summary>
        Public Function GetLocation(ByVal rect As System.Drawing.Rectangle) As System.Drawing.Point Implements FarPoint.Win.Spread.CellType.ISubEditor.GetLocation
            Dim location As Point = New Point(0)

            'space and screen variable
            Dim scrn As Rectangle = System.Windows.Forms.Screen.PrimaryScreen.WorkingArea
            Dim size As Size = GetPreferredSize()

            location.Y = scrn.Height / 2 - size.Height / 2
            location.X = scrn.Width / 2 - size.Width / 2 + 270

            Return location
        End Function
        ''' <summary>
        ''' Fixed size, the same 115 by 130 that the date, percent and clock editors report.
        ''' </summary>
        Public Function GetPreferredSize() As System.Drawing.Size Implements FarPoint.Win.Spread.CellType.ISubEditor.GetPreferredSize
            Return New Size(115, 130)
        End Function
        ''' <summary>
        ''' The form itself is the control shown as the editor, so its buttons and caption are part
        ''' of the pop-up.
        ''' </summary>
        Public Function GetSubEditorControl() As System.Windows.Forms.Control Implements FarPoint.Win.Spread.CellType.ISubEditor.GetSubEditorControl
            Return Me

        End Function
        Public Function GetValue() As Object Implements FarPoint.Win.Spread.CellType.ISubEditor.GetValue
            Return Me.txt.Text
        End Function
        ''' <summary>
        ''' value is converted to String implicitly. Setting the text fires TextChanged, which
        ''' updates the caption as well.
        ''' </summary>
        Public Sub SetValue(ByVal value As Object) Implements FarPoint.Win.Spread.CellType.ISubEditor.SetValue
            Me.txt.Text = value

        End Sub

#End Region

    End Class

#End Region

#Region "Date Editor"

    ''' <summary>
    ''' A subeditor for a DateTimeCellType cell
    ''' </summary>
    ''' <remarks></remarks>
    Public Class dEditor
        Inherits System.Windows.Forms.Form
        Implements FarPoint.Win.Spread.CellType.ISubEditor

        ''' <summary>
        ''' Same event pair and button pattern as tEditor.
        ''' </summary>
        Public Event CloseUp As EventHandler Implements FarPoint.Win.Spread.CellType.ISubEditor.CloseUp
        Public Event ValueChanged As EventHandler Implements FarPoint.Win.Spread.CellType.ISubEditor.ValueChanged

        Private BtnOk As System.Windows.Forms.Button = Nothing
        Private BtnCancel As System.Windows.Forms.Button = Nothing
        ''' <summary>
        ''' Holds the date being edited. SetValue and GetValue both go through its Value.
        ''' </summary>
        Private dtp As System.Windows.Forms.DateTimePicker = Nothing

        Public Sub New()
            FormBorderStyle = FormBorderStyle.FixedSingle
            MaximizeBox = False
            MinimizeBox = False
            ControlBox = False

            dtp = New System.Windows.Forms.DateTimePicker
            BtnOk = New System.Windows.Forms.Button
            BtnCancel = New System.Windows.Forms.Button

            dtp.Location = New System.Drawing.Point(0, 0)
            dtp.Size = New System.Drawing.Size(110, 200)
            ' Short format shows only the date part of the picker's value.
            dtp.Format = System.Windows.Forms.DateTimePickerFormat.Short
            ' Removes the time from the picker's starting value, which is the current date and
            ' time, so the picker starts at midnight today.
            dtp.Value = dtp.Value.Date

            BtnOk.Location = New System.Drawing.Point(3, 75)
            BtnOk.Size = New System.Drawing.Size(50, 25)
            BtnOk.Text = "确定"
            BtnOk.ForeColor = Color.Red

            BtnCancel.Location = New System.Drawing.Point(57, 75)
            BtnCancel.Size = New System.Drawing.Size(50, 25)
            BtnCancel.Text = "取消"
            BtnCancel.ForeColor = Color.Red

            Me.Controls.Add(dtp)
            Me.Controls.Add(BtnOk)
            Me.Controls.Add(BtnCancel)

            Me.Text = "DateEditor"

            AddHandler BtnOk.Click, AddressOf OK_Clicked
            AddHandler BtnCancel.Click, AddressOf Close_Clicked
            AddHandler dtp.ValueChanged, AddressOf dtp_ValueChanged
        End Sub
        ''' <summary>
        ''' Signals the new value and then closes, in the same order as the other editors.
        ''' </summary>
        Private Sub OK_Clicked(ByVal sender As Object, ByVal e As EventArgs)
            RaiseEvent ValueChanged(Me, EventArgs.Empty)
            RaiseEvent CloseUp(Me, EventArgs.Empty)
        End Sub
        Private Sub Close_Clicked(ByVal sender As Object, ByVal e As EventArgs)
            RaiseEvent CloseUp(Me, EventArgs.Empty)
        End Sub
        Private Sub dtp_ValueChanged(ByVal sender As Object, ByVal e As EventArgs)
            ' The Date is converted to caption text implicitly. A value at midnight converts to
            ' the date alone.
            MyBase.Text = dtp.Value
        End Sub

#Region "IPersistenSubEditor"

        ''' <summary>
        ''' Centres the editor the same way as tEditor, with different offsets. For a 1920 by 1040
        ''' area, Y = 520 - 65 - 10 = 445 and X = 960 - 57.5 + 170 = 1072.5, which is stored as
        ''' 1072.
        ''' </summary>
        Public Function GetLocation(ByVal rect As System.Drawing.Rectangle) As System.Drawing.Point Implements FarPoint.Win.Spread.CellType.ISubEditor.GetLocation
            Dim location As Point = New Point(0)

            'space and screen variable
            Dim scrn As Rectangle = System.Windows.Forms.Screen.PrimaryScreen.WorkingArea
            Dim size As Size = GetPreferredSize()

            location.Y = scrn.Height / 2 - size.Height / 2 - 10
            location.X = scrn.Width / 2 - size.Width / 2 + 170

            Return location
        End Function
        Public Function GetPreferredSize() As System.Drawing.Size Implements FarPoint.Win.Spread.CellType.ISubEditor.GetPreferredSize
            Return New Size(115, 130)
        End Function
        Public Function GetSubEditorControl() As System.Windows.Forms.Control Implements FarPoint.Win.Spread.CellType.ISubEditor.GetSubEditorControl
            Return Me

        End Function
        Public Function GetValue() As Object Implements FarPoint.Win.Spread.CellType.ISubEditor.GetValue
            ' Returns a Date that includes whatever time part the picker holds.
            Return Me.dtp.Value
        End Function
        Public Sub SetValue(ByVal value As Object) Implements FarPoint.Win.Spread.CellType.ISubEditor.SetValue
            ' value must convert to Date and must lie within the picker's MinDate to MaxDate
            ' range.
            Me.dtp.Value = value

        End Sub

#End Region

    End Class

#End Region

#Region "Percent Editor"

    ''' <summary>
    ''' A subeditor for a PercentCellType cell
    ''' </summary>
    ''' <remarks></remarks>
    Public Class vEditor
        Inherits System.Windows.Forms.Form
        Implements FarPoint.Win.Spread.CellType.ISubEditor

        Public Event CloseUp As EventHandler Implements FarPoint.Win.Spread.CellType.ISubEditor.CloseUp
        Public Event ValueChanged As EventHandler Implements FarPoint.Win.Spread.CellType.ISubEditor.ValueChanged

        Private BtnOk As System.Windows.Forms.Button = Nothing
        Private BtnCancel As System.Windows.Forms.Button = Nothing

        ''' <summary>
        ''' Inner grid whose single cell holds the percent value being edited.
        ''' </summary>
        Private WithEvents spr As FpSpread
        Private sht As SheetView
        ''' <summary>
        ''' Percent type for that single cell. It is configured once in the constructor.
        ''' </summary>
        Private p As CellType.PercentCellType

        Public Sub New()
            FormBorderStyle = FormBorderStyle.FixedSingle
            MaximizeBox = False
            MinimizeBox = False
            ControlBox = False

            AutoScaleBaseSize = New Size(5, 13)
            ClientSize = New Size(186, 189)

            p = New CellType.PercentCellType
            p.DecimalPlaces = 2
            p.LeadingZero = CellType.LeadingZero.No
            p.SpinButton = True
            ' The spin buttons step by 0.1 in the decimal part and by 1 in the integer part.
            p.SpinDecimalIncrement = 0.1
            p.SpinIntegerIncrement = 1
            p.NegativeRed = True

            spr = New FpSpread
            sht = New SheetView
            ' The sheet is sized to one cell and has no headers before it is added, so the grid
            ' shows just that cell.
            sht.Columns.Count = 1
            sht.Rows.Count = 1
            sht.ColumnHeaderVisible = False
            sht.RowHeaderVisible = False
            spr.Sheets.Add(sht)
            ' No scroll bars are shown, because the 110-pixel column fits the 115-pixel-wide grid.
            spr.HorizontalScrollBarPolicy = ScrollBarPolicy.Never
            spr.VerticalScrollBarPolicy = ScrollBarPolicy.Never

            spr.ActiveSheet.Cells(0, 0).HorizontalAlignment = CellHorizontalAlignment.Right
            spr.ActiveSheet.Columns(0).Width = 110
            spr.ActiveSheet.Cells(0, 0).CellType = p
            ' Starts at 0 until SetValue replaces it.
            spr.ActiveSheet.Cells(0, 0).Value = 0

            spr.Location = New Point(0, 0)
            spr.Size = New Size(115, 23)

            BtnOk = New System.Windows.Forms.Button
            BtnCancel = New System.Windows.Forms.Button

            BtnOk.Location = New System.Drawing.Point(3, 75)
            BtnOk.Size = New System.Drawing.Size(50, 25)
            BtnOk.Text = "确定"
            BtnOk.ForeColor = Color.Red

            BtnCancel.Location = New System.Drawing.Point(57, 75)
            BtnCancel.Size = New System.Drawing.Size(50, 25)
            BtnCancel.Text = "取消"
            BtnCancel.ForeColor = Color.Red

            Controls.Add(spr)
            Controls.Add(BtnOk)
            Controls.Add(BtnCancel)

            Me.Text = "PercentEditor"

            ' Besides the buttons, Load starts editing the single cell, EditModeOn keeps focus on
            ' the grid, and EditChange keeps the caption in step with the cell.
            AddHandler BtnOk.Click, AddressOf OK_Clicked
            AddHandler BtnCancel.Click, AddressOf Close_Clicked
            AddHandler spr.EditChange, AddressOf spr_EditChange
            AddHandler MyBase.Load, AddressOf me_Load
            AddHandler spr.EditModeOn, AddressOf spr_EditModeOn
        End Sub

        ''' <summary>
        ''' Shows the cell's Value as a Decimal in the caption. Convert.ToDecimal turns Nothing into
        ''' 0.
        ''' </summary>
        Private Sub spr_EditChange(ByVal sender As Object, ByVal e As EditorNotifyEventArgs)
            MyBase.Text = System.Convert.ToDecimal(Me.spr.ActiveSheet.Cells(0, 0).Value)
        End Sub
        ''' <summary>
        ''' Gives the inner grid focus whenever its cell enters edit mode, so key presses reach the
        ''' cell editor.
        ''' </summary>
        Private Sub spr_EditModeOn(ByVal sender As Object, ByVal e As EventArgs)
            spr.Focus()
        End Sub

        ''' <summary>
        ''' Puts the single cell into edit mode as soon as the form loads, so the user can type or
        ''' spin at once. The focus call then keeps the keys on the grid.
        ''' </summary>
        Private Sub me_Load(ByVal sender As Object, ByVal e As EventArgs)
            spr.StartCellEditing(e, False)
            spr.Focus()
        End Sub

        ''' <summary>
        ''' Same order as the other editors: signal the value, then close.
        ''' </summary>
        Private Sub OK_Clicked(ByVal sender As Object, ByVal e As EventArgs)
            RaiseEvent ValueChanged(Me, EventArgs.Empty)
            RaiseEvent CloseUp(Me, EventArgs.Empty)
        End Sub
        Private Sub Close_Clicked(ByVal sender As Object, ByVal e As EventArgs)
            RaiseEvent CloseUp(Me, EventArgs.Empty)
        End Sub

#Region "IPersistenSubEditor"
        ''' <summary>
        ''' For a 1920 by 1040 area, Y = 520 - 65 - 9 = 446 and X = 960 - 57.5 + 185 = 1087.5, which
        ''' is stored as the even 1088.
        ''' </summary>
        Public Function GetLocation(ByVal rect As System.Drawing.Rectangle) As System.Drawing.Point Implements FarPoint.Win.Spread.CellType.ISubEditor.GetLocation
            Dim location As Point = New Point(0)

            'space and screen variable
            Dim scrn As Rectangle = System.Windows.Forms.Screen.PrimaryScreen.WorkingArea
            Dim size As Size = GetPreferredSize()

            location.Y = scrn.Height / 2 - size.Height / 2 - 9
            location.X = scrn.Width / 2 - size.Width / 2 + 185

            Return location
        End Function
        Public Function GetPreferredSize() As System.Drawing.Size Implements FarPoint.Win.Spread.CellType.ISubEditor.GetPreferredSize
            Return New Size(115, 130)
        End Function
        Public Function GetSubEditorControl() As System.Windows.Forms.Control Implements FarPoint.Win.Spread.CellType.ISubEditor.GetSubEditorControl
            Return Me
        End Function
        ''' <summary>
        ''' Returns a Decimal read from the inner cell. An empty cell gives 0.
        ''' </summary>
        Public Function GetValue() As Object Implements FarPoint.Win.Spread.CellType.ISubEditor.GetValue
            Return System.Convert.ToDecimal(spr.ActiveSheet.Cells(0, 0).Value)
        End Function
        Public Sub SetValue(ByVal value As Object) Implements FarPoint.Win.Spread.CellType.ISubEditor.SetValue
            ' The value is stored into the inner percent cell without conversion.
            spr.ActiveSheet.Cells(0, 0).Value = value
        End Sub

#End Region

    End Class

#End Region

#Region "Calculater Sub editor"

    ''' <summary>
    ''' 
    ''' </summary>
    ''' <remarks></remarks>
    Public Class calculator
        Inherits System.Windows.Forms.Form
        Implements FarPoint.Win.Spread.CellType.ISubEditor


        ''' <summary>
        ''' Display box. Digits are appended to it, results are written back into it, and GetValue
        ''' returns its text.
        ''' </summary>
        Private t As System.Windows.Forms.TextBox
        ''' <summary>
        ''' b through b9 are the digit keys 1 to 9 and then 0. bp, bs, bm and bd are the operators,
        ''' be is equals, bc and ba both clear, and dec is the decimal point.
        ''' </summary>
        Private b, b1, b2, b3, b4, b5, b6, b7, b8, b9, bp, bs, bm, bd, be, bc, ba, pi, sqr, dec As System.Windows.Forms.Button
        ''' <summary>
        ''' Set by CLR, AC and a division error. The next digit key then replaces the display
        ''' instead of extending it.
        ''' </summary>
        Private clr As Boolean = False
        ''' <summary>
        ''' When True, the calculator uses Decimal arithmetic on opd1 and opd2 instead of Integer
        ''' arithmetic on op1 and op2. It is set by the point key, SetValue and ReadOperand1, and no
        ''' code shown sets it back to False.
        ''' </summary>
        Private deci As Boolean = False
        Private BtnOk As System.Windows.Forms.Button = Nothing
        Private BtnCancel As System.Windows.Forms.Button = Nothing

        ''' <summary>
        ''' Decimal operands for the path used when deci is True.
        ''' </summary>
        Dim opd1, opd2 As Decimal
        ''' <summary>
        ''' Pending operator: one of + - * /, or " " once cal has used it. Pressing = again then
        ''' leaves the display unchanged.
        ''' </summary>
        Dim op As String
        ''' <summary>
        ''' Integer result and operands for the path used when deci is False.
        ''' </summary>
        Dim ope, op1, op2 As Integer

        Public Event CloseUp As EventHandler Implements FarPoint.Win.Spread.CellType.ISubEditor.CloseUp
        Public Event ValueChanged As EventHandler Implements FarPoint.Win.Spread.CellType.ISubEditor.ValueChanged

        Public Sub New()
            FormBorderStyle = FormBorderStyle.FixedSingle
            MaximizeBox = False
            MinimizeBox = False
            ControlBox = False

            Me.ClientSize = New Size(155, 173)

            BtnOk = New System.Windows.Forms.Button
            BtnCancel = New System.Windows.Forms.Button

            BtnOk.Location = New System.Drawing.Point(5, 175)
            BtnOk.Size = New System.Drawing.Size(75, 25)
            BtnOk.Text = "确定"
            BtnOk.ForeColor = Color.Red

            BtnCancel.Location = New System.Drawing.Point(82, 175)
            BtnCancel.Size = New System.Drawing.Size(75, 25)
            BtnCancel.Text = "取消"
            BtnCancel.ForeColor = Color.Red

            AddHandler BtnOk.Click, AddressOf OK_Clicked
            AddHandler BtnCancel.Click, AddressOf Close_Clicked
            Me.Text = "CalculatorEditor"

            t = New TextBox()
            t.Location = New Point(5, 20)
            t.Size = New Size(150, 20)

            ' Keypad layout: five 30-pixel keys per row, in rows at y 50, 80, 110 and 140, under
            ' the display at y 20.
            b = New Button()
            b.Text = "1"
            b.Location = New Point(5, 50)
            AddHandler b.Click, AddressOf b_Click
            b.Size = New Size(30, 30)

            b1 = New Button()
            b1.Text = "2"
            b1.Location = New Point(35, 50)
            AddHandler b1.Click, AddressOf b1_Click
            b1.Size = New Size(30, 30)

            b2 = New Button()
            b2.Text = "3"
            b2.Location = New Point(65, 50)
            AddHandler b2.Click, AddressOf b2_Click
            b2.Size = New Size(30, 30)

            b3 = New Button()
            b3.Text = "4"
            b3.Location = New Point(95, 50)
            AddHandler b3.Click, AddressOf b3_Click
            b3.Size = New Size(30, 30)

            b4 = New Button()
            b4.Text = "5"
            b4.Location = New Point(125, 50)
            AddHandler b4.Click, AddressOf b4_Click
            b4.Size = New Size(30, 30)

            b5 = New Button()
            b5.Text = "6"
            b5.Location = New Point(5, 80)
            AddHandler b5.Click, AddressOf b5_Click
            b5.Size = New Size(30, 30)

            b6 = New Button()
            b6.Text = "7"
            b6.Location = New Point(35, 80)
            AddHandler b6.Click, AddressOf b6_Click
            b6.Size = New Size(30, 30)

            b7 = New Button()
            b7.Text = "8"
            b7.Location = New Point(65, 80)
            AddHandler b7.Click, AddressOf b7_Click
            b7.Size = New Size(30, 30)

            b8 = New Button()
            b8.Text = "9"
            b8.Location = New Point(95, 80)
            AddHandler b8.Click, AddressOf b8_Click
            b8.Size = New Size(30, 30)

            b9 = New Button()
            b9.Text = "0"
            b9.Location = New Point(125, 80)
            AddHandler b9.Click, AddressOf b9_Click
            b9.Size = New Size(30, 30)

            bp = New Button()
            bp.Text = "+"
            bp.Location = New Point(5, 110)
            AddHandler bp.Click, AddressOf bp_Click
            bp.Size = New Size(30, 30)

            bs = New Button()
            bs.Text = "-"
            bs.Location = New Point(35, 110)
            AddHandler bs.Click, AddressOf bs_Click
            bs.Size = New Size(30, 30)

            bm = New Button()
            bm.Text = "*"
            bm.Location = New Point(65, 110)
            AddHandler bm.Click, AddressOf bm_Click
            bm.Size = New Size(30, 30)

            bd = New Button()
            bd.Text = "/"
            bd.Location = New Point(95, 110)
            AddHandler bd.Click, AddressOf bd_Click
            bd.Size = New Size(30, 30)

            be = New Button()
            be.Text = "="
            be.Location = New Point(125, 110)
            AddHandler be.Click, AddressOf be_Click
            be.Size = New Size(30, 30)

            bc = New Button()
            bc.Text = "CLR"
            bc.Location = New Point(5, 140)
            AddHandler bc.Click, AddressOf bc_Click
            bc.Size = New Size(30, 30)

            ba = New Button()
            ba.Text = "AC"
            ba.Location = New Point(35, 140)
            AddHandler ba.Click, AddressOf ba_Click
            ba.Size = New Size(30, 30)

            dec = New Button()
            dec.Text = "."
            dec.Location = New Point(125, 140)
            AddHandler dec.Click, AddressOf dec_Click
            dec.Size = New Size(30, 30)

            Me.Controls.AddRange(New Control() {t, b, b1, b2, b3, b4, b5, b6, b7, b7, b8, b9, bp, bs, bm, bd, be, bc, ba, pi, sqr, dec, BtnOk, BtnCancel})


        End Sub
        ''' <summary>
        ''' GetValue returns the display text, so OK commits whatever the display shows, including a
        ''' half-typed operand or Error.
        ''' </summary>
        Private Sub OK_Clicked(ByVal sender As Object, ByVal e As EventArgs)
            RaiseEvent ValueChanged(Me, EventArgs.Empty)
            RaiseEvent CloseUp(Me, EventArgs.Empty)
        End Sub
        Private Sub Close_Clicked(ByVal sender As Object, ByVal e As EventArgs)
            RaiseEvent CloseUp(Me, EventArgs.Empty)
        End Sub
        ''' <summary>
        ''' Every digit handler follows this pattern: after a clear, the display is first reset to a
        ''' single space, and then the key's own Text is appended. After CLR, pressing 5 gives " 5",
        ''' which Decimal.TryParse and Int32.Parse both accept because leading white space is
        ''' allowed.
        ''' </summary>
        Private Sub b_Click(ByVal sender As Object, ByVal e As EventArgs)
            If (clr = True) Then
                Me.t.Text = " "
                clr = False
            End If

            t.AppendText(b.Text)
        End Sub
        Private Sub b1_Click(ByVal sender As Object, ByVal e As EventArgs)
            If (clr = True) Then
                Me.t.Text = " "
                clr = False
            End If

            t.AppendText(b1.Text)

        End Sub
        Private Sub b2_Click(ByVal sender As Object, ByVal e As EventArgs)
            If (clr = True) Then
                Me.t.Text = " "
                clr = False
            End If

            t.AppendText(b2.Text)

        End Sub
        Private Sub b3_Click(ByVal sender As Object, ByVal e As EventArgs)
            If (clr = True) Then
                Me.t.Text = " "
                clr = False
            End If

            t.AppendText(b3.Text)
        End Sub
        Private Sub b4_Click(ByVal sender As Object, ByVal e As EventArgs)
            If (clr = True) Then
                Me.t.Text = " "
                clr = False
            End If

            t.AppendText(b4.Text)

        End Sub
        Private Sub b5_Click(ByVal sender As Object, ByVal e As EventArgs)
            If (clr = True) Then
                Me.t.Text = " "
                clr = False
            End If

            t.AppendText(b5.Text)

        End Sub
        Private Sub b6_Click(ByVal sender As Object, ByVal e As EventArgs)
            If (clr = True) Then
                Me.t.Text = " "
                clr = False
            End If

            t.AppendText(b6.Text)
        End Sub
        Private Sub b7_Click(ByVal sender As Object, ByVal e As EventArgs)
            If (clr = True) Then
                Me.t.Text = " "
                clr = False
            End If

            t.AppendText(b7.Text)

        End Sub
        Private Sub b8_Click(ByVal sender As Object, ByVal e As EventArgs)
            If (clr = True) Then
                Me.t.Text = " "
                clr = False
            End If

            t.AppendText(b8.Text)
        End Sub
        ''' <summary>
        ''' b9 carries the 0 key, so this appends "0".
        ''' </summary>
        Private Sub b9_Click(ByVal sender As Object, ByVal e As EventArgs)
            If (clr = True) Then
                Me.t.Text = " "
                clr = False
            End If

            t.AppendText(b9.Text)

        End Sub
        ''' <summary>
        ''' Each operator key records op, reads the display into the first operands and blanks the
        ''' display for the second operand. For example, 1, 2, + leaves op1 = 12, opd1 = 12 and the
        ''' display " ". The Decimal branch reads the same way and also writes opd1 to the console.
        ''' </summary>
        Private Sub bp_Click(ByVal sender As Object, ByVal e As EventArgs)
            op = "+"
            If (deci = False) Then
                ' The first operand is read from the display before the display is blanked.
                ' Pressing two operators in a row leaves " ", which keeps the earlier operand.
                ReadOperand1()
            Else
                ReadOperand1()
                Console.WriteLine(opd1)
            End If
            t.Text = " "

        End Sub
        ''' <summary>
        ''' Same steps as bp_Click, with op set to "-".
        ''' </summary>
        Private Sub bs_Click(ByVal sender As Object, ByVal e As EventArgs)
            op = "-"
            If (deci = False) Then
                ReadOperand1()
            Else
                ReadOperand1()
                Console.WriteLine(opd1)
            End If
            t.Text = " "

        End Sub
        ''' <summary>
        ''' Same steps as bp_Click, with op set to "*".
        ''' </summary>
        Private Sub bm_Click(ByVal sender As Object, ByVal e As EventArgs)
            op = "*"
            If (deci = False) Then
                ReadOperand1()
            Else
                ReadOperand1()
                Console.WriteLine(opd1)
            End If
            t.Text = " "

        End Sub
        ''' <summary>
        ''' Same steps as bp_Click, with op set to "/".
        ''' </summary>
        Private Sub bd_Click(ByVal sender As Object, ByVal e As EventArgs)
            op = "/"
            If (deci = False) Then
                ReadOperand1()
            Else
                ReadOperand1()
                Console.WriteLine(opd1)
            End If
            t.Text = " "

        End Sub
        ''' <summary>
        ''' Reads the display into both first operands. A blank display keeps the earlier operand,
        ''' and a fractional or out-of-range value switches to the Decimal operands.
        ''' </summary>
        Private Sub ReadOperand1()
            Dim v As Decimal
            ' Decimal.TryParse uses the current culture, so the display's decimal separator must
            ' match it.
            If (Not Decimal.TryParse(t.Text, v)) Then Return
            opd1 = v
            ' A whole value within Integer range also goes to op1. For example, 12 gives op1 = 12,
            ' while 2.5 or 3000000000 leaves op1 unchanged and turns on deci.
            If (v = Decimal.Truncate(v) AndAlso v >= Int32.MinValue AndAlso v <= Int32.MaxValue) Then
                op1 = CInt(v)
            Else
                deci = True
            End If
        End Sub
        ''' <summary>
        ''' Reads the display as the second operand for the active path and applies op. For example,
        ''' 2, ., 5, * gives opd1 = 2.5, and then 4, = gives opd2 = 4 and the display 10.0, because
        ''' Decimal multiplication keeps the one decimal place.
        ''' </summary>
        Private Sub be_Click(ByVal sender As Object, ByVal e As EventArgs)
            If (deci = False) Then
                ' Int32.Parse also uses the current culture and accepts surrounding white space,
                ' as in " 3".
                op2 = Int32.Parse(t.Text)
                cal(op)
            Else
                opd2 = Convert.ToDecimal(t.Text)
                cal(op)
            End If

        End Sub
        ''' <summary>
        ''' CLR and AC act the same way: they show 0 and set clr, so the next digit replaces the 0.
        ''' The operands, op and deci keep their values.
        ''' </summary>
        Private Sub bc_Click(ByVal sender As Object, ByVal e As EventArgs)
            clr = True
            t.Text = "0"
        End Sub
        Private Sub ba_Click(ByVal sender As Object, ByVal e As EventArgs)
            clr = True
            t.Text = "0"
        End Sub
        ''' <summary>
        ''' Appends the point and switches this instance to Decimal arithmetic for this and all
        ''' later calculations.
        ''' </summary>
        Private Sub dec_Click(ByVal sender As Object, ByVal e As EventArgs)
            t.AppendText(".")
            deci = True
        End Sub

        ''' <summary>
        ''' Applies s to the stored operands, writes the result to the display and resets op to " ".
        ''' On the Integer path, 12 + 3 gives ope = 15 and the display 15. An unmatched s, such as "
        ''' ", changes nothing.
        ''' </summary>
        Sub cal(ByVal s As String)

            Select Case s

                Case "+"

                    If (deci = False) Then
                        ope = op1 + op2
                        t.Text = ope.ToString

                    Else
                        Dim rs As Decimal = opd1 + opd2
                        t.Text = rs.ToString

                    End If
                    op = " "

                Case "-"

                    If (deci = False) Then
                        ope = op1 - op2
                        t.Text = ope.ToString

                    Else

                        Dim rs As Decimal = opd1 - opd2
                        t.Text = rs.ToString

                    End If
                    op = " "

                Case "*"

                    If (deci = False) Then
                        ope = op1 * op2
                        t.Text = ope.ToString

                    Else
                        Dim rs As Decimal = opd1 * opd2
                        t.Text = rs.ToString

                    End If
                    op = " "

                Case "/"

                    If (deci = False) Then
                        Try
                            ' Integer / produces a Double, which is stored in the Integer ope
                            ' rounded to even: 7 / 2 = 3.5 gives 4, and 5 / 2 = 2.5 gives 2. With
                            ' op2 = 0 the Double is infinite or NaN, and the conversion raises
                            ' OverflowException, which is an ArithmeticException.
                            ope = op1 / op2
                            t.Text = ope.ToString

                        Catch ex As ArithmeticException
                            Console.Write("divide by zero erroe")
                            t.Text = "Error"
                            clr = True

                        Finally
                            Console.WriteLine("finally")
                        End Try
                        ' After a caught conversion failure the display shows Error, and the next
                        ' digit replaces it.
                    Else
                        ' Decimal division by zero raises DivideByZeroException, and like the
                        ' integer branch it is caught here.
                        Try
                            Dim rs As Decimal = opd1 / opd2
                            t.Text = rs.ToString
                        Catch ex As ArithmeticException
                            t.Text = "Error"
                            clr = True
                        End Try
                    End If

                    op = " "

            End Select


        End Sub

        ''' <summary>
        ''' For a 1920 by 1040 area and the 170 by 230 size, Y = 520 - 115 + 40 = 445 and X = 960 -
        ''' 85 + 128 = 1003.
        ''' </summary>
        Public Function GetLocation(ByVal rect As System.Drawing.Rectangle) As System.Drawing.Point Implements FarPoint.Win.Spread.CellType.ISubEditor.GetLocation
            Dim location As Point = New Point(0)

            'space and screen variable
            Dim scrn As Rectangle = System.Windows.Forms.Screen.PrimaryScreen.WorkingArea
            Dim size As Size = GetPreferredSize()

            location.Y = scrn.Height / 2 - size.Height / 2 + 40
            location.X = scrn.Width / 2 - size.Width / 2 + 128

            Return location
        End Function
        ''' <summary>
        ''' Larger than the other editors' 115 by 130. The OK and Cancel row ends at y 200.
        ''' </summary>
        Public Function GetPreferredSize() As System.Drawing.Size Implements FarPoint.Win.Spread.CellType.ISubEditor.GetPreferredSize
            Return New Size(170, 230)
        End Function
        Public Function GetSubEditorControl() As System.Windows.Forms.Control Implements FarPoint.Win.Spread.CellType.ISubEditor.GetSubEditorControl
            Return Me
        End Function
        ''' <summary>
        ''' Returns the display text as it stands, so the cell receives a String such as "15", " 5"
        ''' or "Error".
        ''' </summary>
        Public Function GetValue() As Object Implements FarPoint.Win.Spread.CellType.ISubEditor.GetValue
            Return t.Text
        End Function
        ''' <summary>
        ''' Loads the cell value into the display as text. The operands keep their old values until
        ''' an operator key reads the display.
        ''' </summary>
        Public Sub SetValue(ByVal value As Object) Implements FarPoint.Win.Spread.CellType.ISubEditor.SetValue
            t.Text = value
            ' A value shown with a decimal point is calculated as a decimal one.
            If t.Text.Contains(".") Then deci = True

        End Sub

    End Class

#End Region

#Region "Clock Editor"

    ''' <summary>
    ''' Clock editor: an inner one-cell time grid that a timer refreshes every second while the cell
    ''' is not being edited. The form caption holds the value that GetValue returns.
    ''' </summary>
    Public Class clkEditor
        Inherits System.Windows.Forms.Form
        Implements FarPoint.Win.Spread.CellType.ISubEditor

        ''' <summary>
        ''' One-second timer that rewrites the inner cell. Edit mode on the inner grid pauses it.
        ''' </summary>
        Private t As New System.Windows.Forms.Timer
        Public Event CloseUp As EventHandler Implements FarPoint.Win.Spread.CellType.ISubEditor.CloseUp
        Public Event ValueChanged As EventHandler Implements FarPoint.Win.Spread.CellType.ISubEditor.ValueChanged

        Private BtnOk As System.Windows.Forms.Button = Nothing
        Private BtnCancel As System.Windows.Forms.Button = Nothing
        Private txt As System.Windows.Forms.Label = Nothing

        ''' <summary>
        ''' WithEvents lets the Handles clauses below attach EditModeOn, EditModeOff and EditChange.
        ''' </summary>
        Friend WithEvents ss As FpSpread
        Private sv As SheetView

        Public Sub New()
            ss = New FpSpread
            sv = New SheetView("Sheet1")

            Dim dt As New DateTimeCellType
            ' Custom 24-hour format, with the hour unpadded and minutes and seconds padded, for
            ' example 9:05:03.
            dt.DateTimeFormat = CellType.DateTimeFormat.UserDefined
            dt.UserDefinedFormat = "H:mm:ss"
            dt.SpinButton = True
            ' With spin buttons and arrow keys in both directions, the time can be changed without
            ' typing.
            dt.AcceptsArrowKeys = FarPoint.Win.SuperEdit.AcceptsArrowKeys.Both

            BtnOk = New System.Windows.Forms.Button
            BtnCancel = New System.Windows.Forms.Button
            txt = New System.Windows.Forms.Label

            FormBorderStyle = FormBorderStyle.FixedSingle
            MaximizeBox = False
            MinimizeBox = False
            ControlBox = False

            Me.ClientSize = New Size(155, 173)

            ' This replaces the FixedSingle set above, so the form ends with a Fixed3D border.
            FormBorderStyle = Windows.Forms.FormBorderStyle.Fixed3D

            txt.Location = New Point(1, 30)
            txt.Width = 100
            txt.Height = 200
            txt.Text = "双击上面的单元格以编辑时间。"

            BtnOk.Location = New System.Drawing.Point(3, 75)
            BtnOk.Size = New System.Drawing.Size(50, 25)
            BtnOk.Text = "确定"
            BtnOk.ForeColor = Color.Red

            BtnCancel.Location = New System.Drawing.Point(57, 75)
            BtnCancel.Size = New System.Drawing.Size(50, 25)
            BtnCancel.Text = "取消"
            BtnCancel.ForeColor = Color.Red

            ss.Location = New Point(0, 0)
            ss.Size = New Size(150, 200)
            Me.Controls.Add(BtnOk)
            Me.Controls.Add(BtnCancel)
            Me.Controls.Add(txt)
            Me.Controls.Add(ss)

            ss.Sheets.Add(sv)
            ss.ActiveSheet.ColumnCount = 1
            ss.ActiveSheet.RowCount = 1
            ss.ActiveSheet.ColumnHeader.Visible = False
            ss.ActiveSheet.RowHeader.Visible = False
            ss.ActiveSheet.Cells(0, 0).CellType = dt
            ' Starts at the current time of day, and the timer takes over one second later.
            ss.ActiveSheet.Cells(0, 0).Value() = Now.TimeOfDay
            ss.ActiveSheet.Cells(0, 0).ForeColor = Color.Red
            ss.ActiveSheet.Columns(0).Width = 105

            Me.Text = "ClockEditor"

            AddHandler BtnOk.Click, AddressOf OK_Clicked
            AddHandler BtnCancel.Click, AddressOf Close_Clicked

            ' Ticks every 1000 ms, starting as soon as the editor is constructed.
            t.Interval = 1000
            AddHandler t.Tick, AddressOf t_Tick
            t.Enabled = True
        End Sub

        ''' <summary>
        ''' Stops the ticks while the user edits the cell, so a tick does not overwrite the text
        ''' being typed.
        ''' </summary>
        Private Sub ss_EditModeOn(ByVal sender As Object, ByVal e As EventArgs) Handles ss.EditModeOn

            t.Enabled = False

        End Sub

        ''' <summary>
        ''' Resumes the live clock once editing ends.
        ''' </summary>
        Private Sub ss_EditModeOff(ByVal sender As Object, ByVal e As EventArgs) Handles ss.EditModeOff
            t.Enabled = True
        End Sub

        ''' <summary>
        ''' Copies the text being edited into the caption. GetValue returns the caption, so edits
        ''' reach the cell when OK is pressed.
        ''' </summary>
        Private Sub ss_EditChange(ByVal sender As Object, ByVal e As EditorNotifyEventArgs) Handles ss.EditChange

            MyBase.Text = e.EditingControl.Text

        End Sub
        ''' <summary>
        ''' Writes the time with no padding: at 09:05:03 the cell text becomes 9:5:3.
        ''' </summary>
        Public Sub t_Tick(ByVal sender As Object, ByVal e As EventArgs)

            ss.ActiveSheet.Cells(0, 0).Text() = Now.TimeOfDay.Hours.ToString + ":" + Now.TimeOfDay.Minutes.ToString + ":" + Now.TimeOfDay.Seconds.ToString

        End Sub
        ''' <summary>
        ''' After signalling the value and closing, this re-enables the timer and ends any edit
        ''' still open on the inner grid.
        ''' </summary>
        Private Sub OK_Clicked(ByVal sender As Object, ByVal e As EventArgs)
            RaiseEvent ValueChanged(Me, EventArgs.Empty)
            RaiseEvent CloseUp(Me, EventArgs.Empty)

            Me.t.Enabled = True
            ss.EditMode = False


        End Sub
        Private Sub Close_Clicked(ByVal sender As Object, ByVal e As EventArgs)
            RaiseEvent CloseUp(Me, EventArgs.Empty)
        End Sub
        ''' <summary>
        ''' For a 1920 by 1040 area, Y = 520 - 65 - 10 = 445 and X = 960 - 57.5 + 240 = 1142.5,
        ''' which is stored as the even 1142.
        ''' </summary>
        Public Function GetLocation(ByVal rect As System.Drawing.Rectangle) As System.Drawing.Point Implements FarPoint.Win.Spread.CellType.ISubEditor.GetLocation
            Dim location As Point = New Point(0)

            'space and screen variable
            Dim scrn As Rectangle = System.Windows.Forms.Screen.PrimaryScreen.WorkingArea
            Dim size As Size = GetPreferredSize()

            location.Y = scrn.Height / 2 - size.Height / 2 - 10
            location.X = scrn.Width / 2 - size.Width / 2 + 240

            Return location
        End Function
        Public Function GetPreferredSize() As System.Drawing.Size Implements FarPoint.Win.Spread.CellType.ISubEditor.GetPreferredSize
            Return New Size(115, 130)
        End Function
        Public Function GetSubEditorControl() As System.Windows.Forms.Control Implements FarPoint.Win.Spread.CellType.ISubEditor.GetSubEditorControl
            Return Me
        End Function
        Public Function GetValue() As Object Implements FarPoint.Win.Spread.CellType.ISubEditor.GetValue
            ' Returns the caption string, not the inner cell. The constructor sets the caption to
            ' ClockEditor, and after that only SetValue and EditChange write to it.
            Return MyBase.Text
        End Function
        Public Sub SetValue(ByVal value As Object) Implements FarPoint.Win.Spread.CellType.ISubEditor.SetValue
            ' The value must be a TimeSpan or convert to Date, and a null value falls back to the
            ' current time. Either way the caption becomes a short time string in the current culture.
            If (TypeOf value Is TimeSpan) Then
                ' Adding to Date.Today turns a TimeSpan longer than a day into a time on a later
                ' date. For example, 1.03:20:00 shows as 3:20 in the short time form.
                MyBase.Text = Date.Today.Add(CType(value, TimeSpan)).ToShortTimeString()
            ElseIf (value IsNot Nothing) Then
                ' CType raises InvalidCastException for a value that cannot convert to Date.
                MyBase.Text = CType(value, Date).ToShortTimeString()
            Else
                MyBase.Text = Date.Now.ToShortTimeString()
            End If

        End Sub
    End Class
#End Region

#End Region

End Class
