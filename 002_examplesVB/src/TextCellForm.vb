''' <summary>
''' A demo form that shows text cell options of the Spread grid on cell A1 of the first sheet. Each
''' menu handler builds a new TextCellType, sets one or a few options, assigns it to A1 and then
''' refills A1 with the same sample text, so options never carry over from one menu choice to the
''' next. The load handler gives A1 a default text cell type, and another menu item resets the grid.
''' Key handlers show each keystroke in a message box, and the nested mySubEd form serves as a
''' pop-up editor that one menu item attaches to A1.
''' </summary>
Public Class TextCellForm

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
        AddHandler FpSpread1.KeyDown, AddressOf FpSpread1_KeyDown
    End Sub

    ''' <summary>
    ''' All of these handlers use the same order: first the new cell type replaces whatever A1 had,
    ''' then the text is assigned and is shown under the new settings.
    ''' </summary>
    Private Sub MenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem2.Click
        Dim rt As New FarPoint.Win.Spread.CellType.TextCellType
        ' The numeric value 2 is cast straight to the AcceptsArrowKeys enumeration and is not
        ' named here.
        rt.AcceptsArrowKeys = CType(2, FarPoint.Win.SuperEdit.AcceptsArrowKeys)
        FpSpread1.Sheets(0).Cells(0, 0).CellType = rt
        FpSpread1.Sheets(0).Cells(0, 0).Text = "This is a text cell.  It can provide a wide range of functionality for handling a large amount of data that a user might want to include in a single cell."
    End Sub

    Private Sub MenuItem3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem3.Click
        Dim rt As New FarPoint.Win.Spread.CellType.TextCellType
        ' The relative path is resolved against the process's current directory, not the
        ' executable's folder. Image.FromFile throws if the file is missing, and nothing here
        ' catches it.
        rt.BackgroundImage = New FarPoint.Win.Picture(Image.FromFile("..\bin\spell.bmp"))
        FpSpread1.Sheets(0).Cells(0, 0).CellType = rt
        FpSpread1.Sheets(0).Cells(0, 0).Text = "This is a text cell.  It can provide a wide range of functionality for handling a large amount of data that a user might want to include in a single cell."
    End Sub

    Private Sub MenuItem4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem4.Click
        Dim rt As New FarPoint.Win.Spread.CellType.TextCellType
        rt.CharacterCasing = CharacterCasing.Upper
        FpSpread1.Sheets(0).Cells(0, 0).CellType = rt
        FpSpread1.Sheets(0).Cells(0, 0).Text = "This is a text cell.  It can provide a wide range of functionality for handling a large amount of data that a user might want to include in a single cell."
    End Sub

    Private Sub MenuItem5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem5.Click
        Dim rt As New FarPoint.Win.Spread.CellType.TextCellType
        ' The CharacterSet enumeration gets its value from the literal 0.
        rt.CharacterSet = CType(0, FarPoint.Win.Spread.CellType.CharacterSet)

        FpSpread1.Sheets(0).Cells(0, 0).CellType = rt
        FpSpread1.Sheets(0).Cells(0, 0).Text = "This is a text cell.  It can provide a wide range of functionality for handling a large amount of data that a user might want to include in a single cell."
    End Sub

    Private Sub MenuItem6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem6.Click
        Dim rt As New FarPoint.Win.Spread.CellType.TextCellType
        ' With HotkeyPrefix.Show, the ampersand in the text below is not drawn. Instead the
        ' character after it, the "t" of "text", is underlined.
        rt.HotkeyPrefix = System.Drawing.Text.HotkeyPrefix.Show
        FpSpread1.Sheets(0).Cells(0, 0).CellType = rt
        FpSpread1.Sheets(0).Cells(0, 0).Text = "This is a &text cell.  It can provide a wide range of functionality for handling a large amount of data that a user might want to include in a single cell."
    End Sub

    Private Sub MenuItem7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem7.Click
        Dim rt As New FarPoint.Win.Spread.CellType.TextCellType
        ' Only four characters are allowed, yet the sample text assigned next is much longer,
        ' which shows how the limit relates to text set from code.
        rt.MaxLength = 4
        FpSpread1.Sheets(0).Cells(0, 0).CellType = rt
        FpSpread1.Sheets(0).Cells(0, 0).Text = "This is a text cell.  It can provide a wide range of functionality for handling a large amount of data that a user might want to include in a single cell."
    End Sub

    Private Sub MenuItem8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem8.Click
        Dim rt As New FarPoint.Win.Spread.CellType.TextCellType
        ' Multiline, word wrap and a vertical scroll bar are set together so the long sample text
        ' wraps inside the cell and can be scrolled. MenuItem11 and MenuItem19 use the same setup.
        rt.Multiline = True
        rt.WordWrap = True
        rt.ScrollBars = ScrollBars.Vertical
        FpSpread1.Sheets(0).Cells(0, 0).CellType = rt
        FpSpread1.Sheets(0).Cells(0, 0).Text = "This is a text cell.  It can provide a wide range of functionality for handling a large amount of data that a user might want to include in a single cell."
    End Sub

    Private Sub MenuItem9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem9.Click
        Dim rt As New FarPoint.Win.Spread.CellType.TextCellType
        ' Every character is displayed as an asterisk, while the cell's Text still holds the real
        ' string.
        rt.PasswordChar = "*"c
        FpSpread1.Sheets(0).Cells(0, 0).CellType = rt
        FpSpread1.Sheets(0).Cells(0, 0).Text = "This is a text cell.  It can provide a wide range of functionality for handling a large amount of data that a user might want to include in a single cell."
    End Sub

    Private Sub MenuItem10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem10.Click
        Dim rt As New FarPoint.Win.Spread.CellType.TextCellType
        rt.ReadOnly = True
        FpSpread1.Sheets(0).Cells(0, 0).CellType = rt
        FpSpread1.Sheets(0).Cells(0, 0).Text = "This is a text cell.  It can provide a wide range of functionality for handling a large amount of data that a user might want to include in a single cell."
    End Sub

    Private Sub MenuItem11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem11.Click
        Dim rt As New FarPoint.Win.Spread.CellType.TextCellType
        rt.Multiline = True
        rt.WordWrap = True
        rt.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        FpSpread1.Sheets(0).Cells(0, 0).CellType = rt
        FpSpread1.Sheets(0).Cells(0, 0).Text = "This is a text cell.  It can provide a wide range of functionality for handling a large amount of data that a user might want to include in a single cell."
    End Sub

    ''' <summary>
    ''' These three handlers have no Handles clause and are not wired in the constructor, so nothing
    ''' in this class calls them.
    ''' </summary>
    Private Sub MenuItem12_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub MenuItem13_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub MenuItem14_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub MenuItem15_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem15.Click
        Dim rt As New FarPoint.Win.Spread.CellType.TextCellType
        rt.Static = True
        FpSpread1.Sheets(0).Cells(0, 0).CellType = rt
        FpSpread1.Sheets(0).Cells(0, 0).Text = "This is a text cell.  It can provide a wide range of functionality for handling a large amount of data that a user might want to include in a single cell."
    End Sub

    Private Sub MenuItem16_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem16.Click
        Dim rt As New FarPoint.Win.Spread.CellType.TextCellType
        ' EllipsisPath cuts text from the middle of a line and keeps its end, putting an ellipsis
        ' where the cut was.
        rt.StringTrim = StringTrimming.EllipsisPath
        FpSpread1.Sheets(0).Cells(0, 0).CellType = rt
        FpSpread1.Sheets(0).Cells(0, 0).Text = "This is a text cell.  It can provide a wide range of functionality for handling a large amount of data that a user might want to include in a single cell."
    End Sub

    Private Sub MenuItem17_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem17.Click
        Dim rt As New FarPoint.Win.Spread.CellType.TextCellType
        rt.StringTrim = StringTrimming.EllipsisPath
        ' Each click creates a new mySubEd instance, so no state carries over between uses of the
        ' sub editor.
        rt.SubEditor = New mySubEd()
        FpSpread1.Sheets(0).Cells(0, 0).CellType = rt

        FpSpread1.Sheets(0).Cells(0, 0).Text = "This is a text cell.  It can provide a wide range of functionality for handling a large amount of data that a user might want to include in a single cell."
    End Sub

    Private Sub MenuItem18_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem18.Click
        Dim rt As New FarPoint.Win.Spread.CellType.TextCellType
        ' The value 1 is cast straight to TextOrientation.
        rt.TextOrientation = CType(1, FarPoint.Win.TextOrientation)
        FpSpread1.Sheets(0).Cells(0, 0).CellType = rt
        FpSpread1.Sheets(0).Cells(0, 0).Text = "This is a text cell.  It can provide a wide range of functionality for handling a large amount of data that a user might want to include in a single cell."
    End Sub

    Private Sub MenuItem19_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem19.Click
        Dim rt As New FarPoint.Win.Spread.CellType.TextCellType
        rt.Multiline = True
        rt.WordWrap = True
        rt.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        FpSpread1.Sheets(0).Cells(0, 0).CellType = rt
        FpSpread1.Sheets(0).Cells(0, 0).Text = "This is a text cell.  It can provide a wide range of functionality for handling a large amount of data that a user might want to include in a single cell."
    End Sub

    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Instantiate the Text cell type and make it the cell type of A1
        Dim rt As New FarPoint.Win.Spread.CellType.TextCellType
        FpSpread1.Sheets(0).Cells(0, 0).CellType = rt
    End Sub

    Private Sub MenuItem20_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem20.Click
        ' Reset returns the whole grid control to its default state, including whatever cell type
        ' and text the menu items placed in A1.
        FpSpread1.Reset()
    End Sub


    ''' <summary>
    ''' The key code is shown, for example "A" or "Return", so it also reports keys that do not
    ''' produce a character.
    ''' </summary>
    Private Sub FpSpread1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        ' Like the KeyPress handler below, each key pressed on the grid is shown, by its key code.
        MessageBox.Show(e.KeyCode.ToString(), "Key", MessageBoxButtons.OK)
    End Sub

    ''' <summary>
    ''' KeyChar is a Char and is implicitly converted to the String that MessageBox.Show expects for
    ''' its text.
    ''' </summary>
    Private Sub FpSpread1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles FpSpread1.KeyPress
        MessageBox.Show(e.KeyChar, "Character", MessageBoxButtons.OK)
    End Sub


#Region "class mySubEd"
    ''' <summary>
    ''' A fixed-size form used as the cell's pop-up editor. The grid gets the form itself as the
    ''' control, positions it with GetLocation and GetPreferredSize, moves the value in and out with
    ''' SetValue and GetValue, and learns that editing is finished from CloseUp.
    ''' </summary>
    Public Class mySubEd
        Inherits System.Windows.Forms.Form
        Implements FarPoint.Win.Spread.CellType.ISubEditor

        ''' <summary>
        ''' CloseUp tells the grid that the editor should close. ValueChanged tells it that the text
        ''' box holds a value to commit.
        ''' </summary>
        Public Event CloseUp As EventHandler Implements FarPoint.Win.Spread.CellType.ISubEditor.CloseUp
        Public Event ValueChanged As EventHandler Implements FarPoint.Win.Spread.CellType.ISubEditor.ValueChanged
        Private BtnOk As System.Windows.Forms.Button = Nothing
        Private BtnCancel As System.Windows.Forms.Button = Nothing
        Private txt As TextBox = Nothing

        Public Sub New()
            MyBase.New()

            ' Removing the control box and the size buttons leaves OK and Cancel as the only ways
            ' to close the editor.
            Me.FormBorderStyle = Windows.Forms.FormBorderStyle.FixedSingle
            Me.MaximizeBox = False
            Me.MinimizeBox = False
            Me.ControlBox = False


            txt = New TextBox
            BtnOk = New Button
            BtnCancel = New Button

            txt.Location = New Point(0, 0)
            ' The text box is 110 pixels wide to fit within the 115-pixel preferred width. The
            ' buttons at y 75 sit side by side, OK from x 3 to 53 and Cancel from x 57 to 107.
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

        Private Sub OK_Clicked(ByVal sender As Object, ByVal e As EventArgs)
            ' ValueChanged is raised before CloseUp so that a listener can still read GetValue
            ' while the editor is open.
            RaiseEvent ValueChanged(Me, EventArgs.Empty)
            RaiseEvent CloseUp(Me, EventArgs.Empty)
        End Sub

        Private Sub Close_Clicked(ByVal sender As Object, ByVal e As EventArgs)
            ' Cancel raises only CloseUp, so no value change is reported and the cell keeps its
            ' earlier value.
            RaiseEvent CloseUp(Me, EventArgs.Empty)
        End Sub

        Private Sub txt_TextChanged(ByVal sender As Object, ByVal e As EventArgs)
            ' The form caption mirrors the text as the user types, replacing the initial "Editor"
            ' title.
            Me.Text = txt.Text
        End Sub

        Public Function GetLocation(ByVal rect As Rectangle) As Point Implements FarPoint.Win.Spread.CellType.ISubEditor.GetLocation
            ' The rect argument is ignored. The editor is centred on the primary screen's working
            ' area, measured from the origin. For example, a 1920 by 1040 area with the 115 by 130
            ' size gives Y = 520 - 65 = 455 and X = 960 - 57.5 = 902.5, which CInt rounds to even,
            ' giving 902.
            Dim p As New Point(0)
            Dim sz As Size = GetPreferredSize()
            p.Y = CInt(System.Windows.Forms.Screen.PrimaryScreen.WorkingArea.Height / 2 - sz.Height / 2)
            p.X = CInt(System.Windows.Forms.Screen.PrimaryScreen.WorkingArea.Width / 2 - sz.Width / 2)
            Return p
        End Function

        Public Function GetPreferredSize() As Size Implements FarPoint.Win.Spread.CellType.ISubEditor.GetPreferredSize
            ' This size is fixed and also drives the centring math in GetLocation.
            Dim s As New Size(115, 130)
            Return s
        End Function

        Public Function GetSubEditorControl() As Windows.Forms.Control Implements FarPoint.Win.Spread.CellType.ISubEditor.GetSubEditorControl
            ' The editor form itself is the control that is shown.
            Return Me
        End Function

        Public Function GetValue() As Object Implements FarPoint.Win.Spread.CellType.ISubEditor.GetValue
            ' The value always comes back as a String, whatever type was passed to SetValue.
            Return txt.Text
        End Function

        Public Sub SetValue(ByVal value As Object) Implements FarPoint.Win.Spread.CellType.ISubEditor.SetValue
            ' Convert.ToString turns Nothing into an empty string, so the text box is never set to
            ' Nothing.
            txt.Text = Convert.ToString(value)
        End Sub
    End Class
#End Region
End Class
