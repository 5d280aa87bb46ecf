' Sets up a spreadsheet cell's edit-base cell type from menu commands. One menu item sets
' properties on a subclass whose shadowed setters force arrow keys off and load an icon
' background, wraps it in a new edit-base cell type, and puts that in the top-left cell of the
' active sheet. Another item configures a plain edit-base cell with a cached icon, trimming,
' orientation and a pop-up sub-editor form, and several more items reuse that same handler. The
' nested form is the sub-editor: SetValue seeds its text box, GetValue reads it back, and it
' signals through its ValueChanged and CloseUp events.
Imports System.Windows.Forms
Imports System.Drawing
Imports System.ComponentModel
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.CellType
Imports FarPoint.Win.Spread.Model
Imports FarPoint.Win.Spread.CellType.EditBaseCellType

Partial Public Class EditBaseForm

	''' <summary>
	''' Icon bitmap cached across clicks so the icon file is read only on the first MenuItem5 run;
	''' Nothing until then.
	''' </summary>
	Private trffcIcon As Image = Nothing

	Public Sub New()
		InitializeComponent()
	End Sub


	'Class that contains my own SubEditor
	Public Class se : Inherits Form
		Implements FarPoint.Win.Spread.CellType.ISubEditor
		Public Event CloseUp As System.EventHandler Implements FarPoint.Win.Spread.CellType.ISubEditor.CloseUp
		Public Event ValueChanged As System.EventHandler Implements FarPoint.Win.Spread.CellType.ISubEditor.ValueChanged

		Private BtnOk As Button = Nothing
		Private BtnCancel As Button = Nothing
		Private txt As TextBox = Nothing

		Public Sub New()
			Me.FormBorderStyle = FormBorderStyle.FixedSingle
			Me.MaximizeBox = False
			Me.MinimizeBox = False
			Me.ControlBox = False

			txt = New TextBox()
			BtnOk = New Button()
			BtnCancel = New Button()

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

			Me.Controls.Add(txt)
			Me.Controls.Add(BtnOk)
			Me.Controls.Add(BtnCancel)

			Me.Text = "Editor"


			AddHandler Me.BtnOk.Click, AddressOf OK_Clicked
			AddHandler Me.BtnCancel.Click, AddressOf Close_Clicked
			AddHandler txt.TextChanged, AddressOf txt_TextChanged

		End Sub

		Private Sub OK_Clicked(ByVal sender As Object, ByVal e As EventArgs)
			' OK raises ValueChanged before CloseUp, while Cancel raises only CloseUp, so
			' ValueChanged is the only signal that tells accepting apart from cancelling.
			RaiseEvent ValueChanged(Me, EventArgs.Empty)
			RaiseEvent CloseUp(Me, EventArgs.Empty)
		End Sub

		Private Sub Close_Clicked(ByVal sender As Object, ByVal e As EventArgs)
			RaiseEvent CloseUp(Me, EventArgs.Empty)
		End Sub

		Private Sub txt_TextChanged(ByVal sender As Object, ByVal e As EventArgs)
			' Mirrors the typed text into the title bar, replacing the initial "Editor" caption.
			Me.Text = txt.Text
		End Sub


		''' <summary>
		''' The cell rectangle is ignored and the editor is centred on the primary screen; for a
		''' 1920x1040 working area and the 115x130 preferred size, X = CInt(902.5) = 902 (banker's
		''' rounding) and Y = 455.
		''' </summary>
		Public Function GetLocation(ByVal rect As Rectangle) As Point Implements FarPoint.Win.Spread.CellType.ISubEditor.GetLocation
			Dim p As Point = New Point(0)
			Dim editorSize As Size = Me.GetPreferredSize()
			p.Y = CInt(Screen.PrimaryScreen.WorkingArea.Height / 2 - editorSize.Height / 2)
			p.X = CInt(Screen.PrimaryScreen.WorkingArea.Width / 2 - editorSize.Width / 2)
			Return p
		End Function


		Public Function GetPreferredSize() As Size Implements FarPoint.Win.Spread.CellType.ISubEditor.GetPreferredSize
			' Fixed size, also used by GetLocation, so changing it shifts the centred position.
			Return New Size(115, 130)
		End Function


		Public Function GetSubEditorControl() As Control Implements FarPoint.Win.Spread.CellType.ISubEditor.GetSubEditorControl
			' The form itself is the control the grid shows.
			Return Me
		End Function


		Public Function GetValue() As Object Implements FarPoint.Win.Spread.CellType.ISubEditor.GetValue
			Return txt.Text
		End Function


		Public Sub SetValue(ByVal value As Object) Implements FarPoint.Win.Spread.CellType.ISubEditor.SetValue
			' Convert.ToString turns Nothing into an empty string.
			txt.Text = Convert.ToString(value)
		End Sub

	End Class

	'Class derived from EditBaseCellType to override the properties
	Public Class eb : Inherits EditBaseCellType

		Public Sub New()

		End Sub

		'Disables the Acceptsarrowkeys property.
		Shadows Property AcceptsArrowKeys() As FarPoint.Win.SuperEdit.AcceptsArrowKeys
			Get
				Return MyBase.AcceptsArrowKeys
			End Get
			Set(ByVal value As FarPoint.Win.SuperEdit.AcceptsArrowKeys)
				' Whatever value is assigned, the base property is set to 0.
				MyBase.AcceptsArrowKeys = 0
			End Set
		End Property


		'Sets the BackgroundImage
		Shadows Property BackgroundImage() As FarPoint.Win.Picture
			Get
				Return MyBase.BackgroundImage
			End Get
			Set(ByVal value As FarPoint.Win.Picture)
				' Ignores the assigned value, even Nothing, and reads the icon from the startup
				' folder on every set; FromFile throws if the file is missing.
				MyBase.BackgroundImage = New FarPoint.Win.Picture(System.Drawing.Image.FromFile(System.Windows.Forms.Application.StartupPath & "\Trffc14.ico"))
			End Set
		End Property

		Public Sub blabla()

		End Sub


	End Class


	Private Sub MenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem2.Click
		' The variable is typed as eb, so these assignments go through the shadowed setters;
		' through an EditBaseCellType reference they would reach the base properties instead.
		Dim eb As New eb()
		eb.BackgroundImage = Nothing
		eb.AcceptsArrowKeys = 0

		'enter in the constructor the name of the derived class
		'(in this case eb)
		Dim m As New EditBaseCellType(eb)
		FpSpread1.ActiveSheet.Cells(0, 0).CellType = m
		Label1.Text = "第一个单元格是基于子类化的 EditBaseCellType。在第一个单元格中输入一些值，然后按方向键，不会在单元格中导航。"
	End Sub

	Private Sub MenuItem4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem4.Click
		FpSpread1.Reset()
		Label1.Text = ""

	End Sub

	Private Sub MenuItem5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem5.Click

		Dim edt As New EditBaseCellType()
		FpSpread1.ActiveSheet.Cells(0, 0).Text = "这是 EditBaseCellType"
		edt.AcceptsArrowKeys = 0
		If trffcIcon Is Nothing Then
			' Copying into a new Bitmap keeps a usable image after the Using block disposes the
			' one loaded from the file.
			Using img As Image = System.Drawing.Image.FromFile(System.Windows.Forms.Application.StartupPath & "\Trffc14.ico")
				trffcIcon = New Bitmap(img)
			End Using
		End If
		edt.BackgroundImage = New FarPoint.Win.Picture(trffcIcon)
		edt.StringTrim = StringTrimming.EllipsisCharacter
		' Each run creates a new sub-editor form.
		edt.SubEditor = New se
		edt.TextOrientation = FarPoint.Win.TextOrientation.TextHorizontal
		edt.WordWrap = False
		FpSpread1.ActiveSheet.Cells(0, 0).CellType = edt

	End Sub

	Private Sub MenuItem6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem6.Click
		' MenuItem6 to MenuItem10 all rerun the MenuItem5 setup unchanged.
		MenuItem5_Click(sender, e)
	End Sub

	Private Sub MenuItem7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem7.Click
		MenuItem5_Click(sender, e)
	End Sub

	Private Sub MenuItem8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem8.Click
		MenuItem5_Click(sender, e)
	End Sub

	Private Sub MenuItem9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem9.Click
		MenuItem5_Click(sender, e)
	End Sub

	Private Sub MenuItem10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem10.Click
		MenuItem5_Click(sender, e)
	End Sub

End Class
