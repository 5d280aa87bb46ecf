' Menu handlers that each try out one setting of the general cell type on the top-left cell of the
' active sheet. Most handlers build a fresh cell type, change one property, assign it to cell
' (0,0) and often put a sample value there. The nested form se is a popup sub-editor: the grid
' reads its size, position and control through the interface, OK raises ValueChanged and then
' CloseUp, and Cancel raises only CloseUp. The field gen is shared by MenuItem8_Click, which puts
' it on a block of cells, and FpSpread1_EditModeOff, which shows its IsFormulaValue in Label1.
' MenuItem14_Click resets the grid and clears the label.
Imports System.Globalization

Partial Public Class GeneralForm
    Inherits System.Windows.Forms.Form

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    ''' <summary>
    ''' The sample text is long so that the arrow-key setting has room to show its effect while the
    ''' cell is being edited.
    ''' </summary>
    Private Sub MenuItem3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem3.Click
        Dim gct As New FarPoint.Win.Spread.CellType.GeneralCellType()
        gct.AcceptsArrowKeys = FarPoint.Win.SuperEdit.AcceptsArrowKeys.All
        Me.FpSpread1.ActiveSheet.Cells(0, 0).CellType = gct
        Me.FpSpread1.ActiveSheet.Cells(0, 0).Text = "这必须是一个长的文字来测试AcceptsArrows属性"
    End Sub
    Private Sub MenuItem4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem4.Click
        Dim gct As New FarPoint.Win.Spread.CellType.GeneralCellType()
        ' The relative path resolves against the process's current directory, and Image.FromFile
        ' throws FileNotFoundException if the icon is not there.
        gct.BackgroundImage = New FarPoint.Win.Picture(Image.FromFile("..\bin\trffc14.ico"))
        Me.FpSpread1.ActiveSheet.Cells(0, 0).CellType = gct
    End Sub
    Private Sub MenuItem5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem5.Click
        Dim gct As New FarPoint.Win.Spread.CellType.GeneralCellType()
        Dim di As New System.Globalization.DateTimeFormatInfo()
        ' CurrentInfo follows the current thread culture, so the date shown depends on the
        ' machine's regional settings.
        gct.DateTimeFormat = System.Globalization.DateTimeFormatInfo.CurrentInfo
        Me.FpSpread1.ActiveSheet.Cells(0, 0).CellType = gct
        Me.FpSpread1.ActiveSheet.Cells(0, 0).Value = DateTime.Now
    End Sub
    Private Sub MenuItem6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem6.Click
        Dim gct As New FarPoint.Win.Spread.CellType.GeneralCellType()

        ' The custom pattern gives a two-digit day, a two-digit month and a four-digit year,
        ' separated by slashes.
        gct.FormatString = "dd/MM/yyyy"
        Me.FpSpread1.ActiveSheet.Cells(0, 0).CellType = gct
        Me.FpSpread1.ActiveSheet.Cells(0, 0).Value = DateTime.Now
    End Sub
    Private Sub MenuItem7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem7.Click
        Dim gct As New FarPoint.Win.Spread.CellType.GeneralCellType()
        Dim numberFormat As NumberFormatInfo
        Dim Decvalue As Decimal
        Dim yen As String

        ' The object is cloned because CurrentInfo is read-only, and setting CurrencySymbol on it
        ' directly would throw InvalidOperationException.
        numberFormat = NumberFormatInfo.CurrentInfo.Clone
        ' ChrW takes a Unicode code point, so the symbol is the same on every machine.
        yen = ChrW(165)

        numberFormat.CurrencySymbol = yen

        Decvalue = 123456
        gct.NumberFormat = numberFormat
        Me.FpSpread1.ActiveSheet.Cells(0, 0).CellType = gct
        ' The value is stored already formatted as a string, so the cell holds text rather than a
        ' number. With an en-US based culture, 123456 becomes the yen sign followed by 123,456.00.
        Me.FpSpread1.ActiveSheet.Cells(0, 0).Value = Decvalue.ToString("C", numberFormat)
    End Sub

    Private Sub MenuItem11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem11.Click

        Dim gct As New FarPoint.Win.Spread.CellType.GeneralCellType()
        ' With EllipsisCharacter, text wider than the cell is cut at a character and ends with an
        ' ellipsis.
        gct.StringTrim = StringTrimming.EllipsisCharacter
        Me.FpSpread1.ActiveSheet.Cells(0, 0).CellType = gct
        Me.FpSpread1.ActiveSheet.Cells(0, 0).Text = "Test String Trim"

    End Sub

    ''' <summary>
    ''' The custom form se becomes the cell type's sub-editor, and the label explains how to open
    ''' it.
    ''' </summary>
    Private Sub MenuItem12_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem12.Click
        Dim gct As New FarPoint.Win.Spread.CellType.GeneralCellType()
        gct.SubEditor = New se()
        Me.FpSpread1.ActiveSheet.Cells(0, 0).CellType = gct
        Me.Label1.Text = "使第一个单元格进入编辑模式，然后双击会显示子编辑器。"
    End Sub
    ''' <summary>
    ''' Popup editor form: it takes the cell value through SetValue and hands the textbox text back
    ''' through GetValue.
    ''' </summary>
    Public Class se
        Inherits Form
        Implements FarPoint.Win.Spread.CellType.ISubEditor

        Public Event CloseUp As EventHandler Implements FarPoint.Win.Spread.CellType.ISubEditor.CloseUp
        Public Event ValueChanged As EventHandler Implements FarPoint.Win.Spread.CellType.ISubEditor.ValueChanged

        ''' <summary>
        ''' These controls are created in the constructor, and GetValue and SetValue depend on txt
        ''' existing.
        ''' </summary>
        Dim BtnOk As System.Windows.Forms.Button = Nothing
        Dim BtnCancel As System.Windows.Forms.Button = Nothing
        Dim txt As System.Windows.Forms.TextBox = Nothing

        Sub New()
            Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
            Me.MaximizeBox = False
            Me.MinimizeBox = False
            Me.ControlBox = False

            txt = New System.Windows.Forms.TextBox
            BtnOk = New System.Windows.Forms.Button
            BtnCancel = New System.Windows.Forms.Button

            txt.Location = New Point(0, 0)
            ' A single-line TextBox keeps its height from the font, so the 200 height does not
            ' cover the buttons placed at y 75.
            txt.Size = New Size(110, 200)
            txt.ForeColor = Color.Red

            BtnOk.Location = New Point(3, 75)
            BtnOk.Size = New Size(50, 25)
            BtnOk.Text = "OK"
            BtnOk.ForeColor = Color.Red

            BtnCancel.Location = New Point(57, 75)
            BtnCancel.Size = New Size(50, 25)
            BtnCancel.Text = "Cancel"
            BtnCancel.ForeColor = Color.Red

            Me.Controls.Add(txt)
            Me.Controls.Add(BtnOk)
            Me.Controls.Add(BtnCancel)

            Me.Text = "Editor"

            AddHandler BtnOk.Click, AddressOf OK_Clicked
            AddHandler BtnCancel.Click, AddressOf Close_Clicked
            AddHandler txt.TextChanged, AddressOf txt_TextChanged
        End Sub

        ''' <summary>
        ''' ValueChanged is raised before CloseUp. This order is the only thing that separates OK
        ''' from Cancel, which raises CloseUp alone.
        ''' </summary>
        Private Sub OK_Clicked(ByVal sender As Object, ByVal e As EventArgs)
            RaiseEvent ValueChanged(Me, EventArgs.Empty)
            RaiseEvent CloseUp(Me, EventArgs.Empty)
        End Sub
        Private Sub Close_Clicked(ByVal sender As Object, ByVal e As EventArgs)
            RaiseEvent CloseUp(Me, EventArgs.Empty)
        End Sub
        Private Sub txt_TextChanged(ByVal sender As Object, ByVal e As EventArgs)
            ' Mirrors the typed text into the form's title bar.
            Me.Text = txt.Text
        End Sub

        ''' <summary>
        ''' Centres the editor on the primary screen's working area and ignores rect. For a
        ''' 1920x1040 area and size 115x130: Y = 520 - 65 = 455, and X = 960 - 57.5 = 902.5, which
        ''' rounds to even on conversion to Integer, giving 902.
        ''' </summary>
        Public Function GetLocation(ByVal rect As System.Drawing.Rectangle) As System.Drawing.Point Implements FarPoint.Win.Spread.CellType.ISubEditor.GetLocation
            Dim point As New Point(0)

            Dim s As Size = GetPreferredSize()

            point.Y = System.Windows.Forms.Screen.PrimaryScreen.WorkingArea.Height / 2 - (s.Height / 2)
            point.X = System.Windows.Forms.Screen.PrimaryScreen.WorkingArea.Width / 2 - (s.Width / 2)

            GetLocation = point
        End Function

        Public Function GetPreferredSize() As System.Drawing.Size Implements FarPoint.Win.Spread.CellType.ISubEditor.GetPreferredSize
            ' This fixed size is also used by GetLocation to centre the editor.
            GetPreferredSize = New Size(115, 130)
        End Function

        Public Function GetSubEditorControl() As System.Windows.Forms.Control Implements FarPoint.Win.Spread.CellType.ISubEditor.GetSubEditorControl
            ' The form itself is the control that the grid shows.
            GetSubEditorControl = Me
        End Function

        Public Function GetValue() As Object Implements FarPoint.Win.Spread.CellType.ISubEditor.GetValue
            GetValue = txt.Text
        End Function

        Public Sub SetValue(ByVal value As Object) Implements FarPoint.Win.Spread.CellType.ISubEditor.SetValue
            ' Convert.ToString turns Nothing into an empty string, so an empty cell opens with a
            ' blank textbox.
            txt.Text = Convert.ToString(value)
        End Sub
    End Class
    Private Sub MenuItem13_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem13.Click
        Dim gct As New FarPoint.Win.Spread.CellType.GeneralCellType()
        ' Mirrors the text horizontally in the cell.
        gct.TextOrientation = FarPoint.Win.TextOrientation.TextHorizontalFlipped
        Me.FpSpread1.ActiveSheet.Cells(0, 0).CellType = gct
        Me.FpSpread1.ActiveSheet.Cells(0, 0).Text = "I'm Flipped"
    End Sub

    Private Sub MenuItem14_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem14.Click
        ' Puts the control back into its default state, which removes the cell types and values
        ' set by the other handlers.
        FpSpread1.Reset()
        Me.Label1.Text = ""
    End Sub

    ''' <summary>
    ''' Shared between MenuItem8_Click and FpSpread1_EditModeOff, so the flag read after editing
    ''' belongs to the same instance that was placed on the cells.
    ''' </summary>
    Dim gen As New FarPoint.Win.Spread.CellType.GeneralCellType()
    Private Sub MenuItem8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem8.Click
        Dim myResult As DialogResult
        ' Cells(0,0,5,5) covers rows 0 to 5 and columns 0 to 5, a 6x6 block. A1 and A2 both get
        ' 20, so the suggested formula adds up to 40.
        FpSpread1.ActiveSheet.Cells(0, 0, 5, 5).CellType = gen
        FpSpread1.ActiveSheet.SetValue(0, 0, 20)
        FpSpread1.ActiveSheet.SetValue(1, 0, 20)

        myResult = MessageBox.Show("Without going into edit mode, type =Sum(A1,A2) in the " & _
        "second row of the third column, then click in another cell.", "IsFormulaValue", _
        MessageBoxButtons.OKCancel)
        If myResult = DialogResult.OK Then
            'Move into editMode
            FpSpread1.AllowUserFormulas = True
            gen.StartEditing(e, False, True)
        End If
    End Sub
    Private Sub FpSpread1_EditModeStarting(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.EditModeStartingEventArgs) Handles FpSpread1.EditModeStarting
        'nothing to do here, just watch it go.
    End Sub

    Private Sub MenuItem9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem9.Click
        Dim gct As New FarPoint.Win.Spread.CellType.GeneralCellType()
        Dim di As New System.Globalization.DateTimeFormatInfo()
        gct.DateTimeFormat = System.Globalization.DateTimeFormatInfo.CurrentInfo
        ' Differs from MenuItem5_Click only in IsDateFormat, so the two handlers can be compared
        ' side by side.
        gct.IsDateFormat = True
        Me.FpSpread1.ActiveSheet.Cells(0, 0).CellType = gct
        Me.FpSpread1.ActiveSheet.Cells(0, 0).Value = DateTime.Now
    End Sub

    Private Sub MenuItem10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem10.Click
        Dim gct As New FarPoint.Win.Spread.CellType.GeneralCellType()
        Dim Decvalue As Decimal = -123456
        ' -123456 is negative so that the red display of negative numbers can be seen. The value
        ' is kept as a Decimal, unlike the string in MenuItem7_Click.
        gct.NegativeRed() = True
        Me.FpSpread1.ActiveSheet.Cells(0, 0).CellType = gct
        Me.FpSpread1.ActiveSheet.Cells(0, 0).Value = Decvalue
    End Sub

    ''' <summary>
    ''' Runs when editing of a cell ends and shows gen.IsFormulaValue as True or False in Label1.
    ''' </summary>
    Private Sub FpSpread1_EditModeOff(ByVal sender As Object, ByVal e As EventArgs) Handles FpSpread1.EditModeOff
        Dim myState As Boolean = gen.IsFormulaValue
        Label1.Text = myState.ToString
    End Sub
End Class
