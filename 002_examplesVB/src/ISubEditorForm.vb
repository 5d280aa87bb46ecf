' Gives the first cell a text cell type whose sub editor is a small form with a text box and OK
' and Cancel buttons. The spread gets the editor's position, size and control through the
' ISubEditor members. It passes the cell value in through SetValue and reads it back through
' GetValue. OK raises ValueChanged and then CloseUp. Cancel raises only CloseUp, so only OK
' reports a new value.
Imports System.Drawing.Printing
Imports FarPoint.Win.Spread
Imports System.Drawing

Public Class ISubEditorForm

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim ct As New CellType.TextCellType
        ct.SubEditor = New mySubEd
        ' Only cell (0, 0) gets this cell type, and the other cells keep their default type.
        Me.FpSpread1.ActiveSheet.Cells(0, 0).CellType = ct
        System.Windows.Forms.MessageBox.Show("Enter edit mode in the first cell then double click to display the sub editor. Then type something in the textbox and click OK and it will display in the first cell.")
    End Sub

    ''' <summary>
    ''' The form itself is the editor control, because GetSubEditorControl returns Me.
    ''' </summary>
    Public Class mySubEd : Inherits Form : Implements CellType.ISubEditor
        Dim BtnOk As Button = Nothing
        Dim BtnCancel As Button = Nothing
        Dim txt As TextBox = Nothing
        Public Event CloseUp As System.EventHandler Implements CellType.ISubEditor.CloseUp
        Public Event ValueChanged As System.EventHandler Implements CellType.ISubEditor.ValueChanged

        Public Sub New()
            Me.FormBorderStyle = FormBorderStyle.FixedSingle
            Me.MaximizeBox = False
            Me.MinimizeBox = False
            ' Without a control box the title bar has no close button, which leaves OK and Cancel
            ' to end editing.
            Me.ControlBox = False
            txt = New TextBox : BtnOk = New Button : BtnCancel = New Button
            txt.Location = New Point(0, 0)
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
            Me.Controls.Add(txt) : Me.Controls.Add(BtnOk) : Me.Controls.Add(BtnCancel)
            Me.Text = "Editor"

            AddHandler BtnOk.Click, AddressOf OK_Clicked
            AddHandler BtnCancel.Click, AddressOf Close_Clicked
            AddHandler txt.TextChanged, AddressOf txt_TextChanged
        End Sub

        Private Sub OK_Clicked(ByVal sender As Object, ByVal e As EventArgs)
            ' ValueChanged comes before CloseUp, so listeners see the new value before the editor
            ' reports that it is done.
            RaiseEvent ValueChanged(Me, EventArgs.Empty)
            RaiseEvent CloseUp(Me, EventArgs.Empty)
        End Sub
        Private Sub Close_Clicked(ByVal sender As Object, ByVal e As EventArgs)
            RaiseEvent CloseUp(Me, EventArgs.Empty)
        End Sub
        Private Sub txt_TextChanged(ByVal sender As Object, ByVal e As EventArgs)
            ' Mirrors the typed text into the window title.
            Me.Text = txt.Text
        End Sub
        Public Function GetLocation(ByVal rect As System.Drawing.Rectangle) As System.Drawing.Point Implements CellType.ISubEditor.GetLocation
            Dim p As New Point(0)
            Dim prefSize As Size = GetPreferredSize()
            ' Centers the editor on the primary screen and ignores rect. For example, a 1920 by
            ' 1040 working area gives Y = 520 - 65 = 455 and X = 960 - 57.5 = 902.5, which CInt
            ' rounds to the even 902.
            p.Y = CInt(System.Windows.Forms.Screen.PrimaryScreen.WorkingArea.Height / 2 - prefSize.Height / 2)
            p.X = CInt(System.Windows.Forms.Screen.PrimaryScreen.WorkingArea.Width / 2 - prefSize.Width / 2)
            Return p
        End Function
        Public Function GetPreferredSize() As System.Drawing.Size Implements CellType.ISubEditor.GetPreferredSize
            ' The fixed 115 by 130 size leaves room for the buttons at y 75 with height 25.
            Dim s As New Size(115, 130)
            Return s
        End Function
        Public Function GetSubEditorControl() As System.Windows.Forms.Control Implements CellType.ISubEditor.GetSubEditorControl
            Return Me
        End Function
        Public Function GetValue() As Object Implements CellType.ISubEditor.GetValue
            Return txt.Text
        End Function
        Public Sub SetValue(ByVal value As Object) Implements CellType.ISubEditor.SetValue
            ' Convert.ToString turns Nothing into an empty string, so an empty cell opens with a
            ' blank text box.
            txt.Text = Convert.ToString(value)
        End Sub
    End Class
End Class
