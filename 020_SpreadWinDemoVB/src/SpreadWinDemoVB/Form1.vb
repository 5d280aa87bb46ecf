' Hosts a set of demo forms as MDI children of a single main window, showing one demo at a time.
' Each menu handler builds a fresh instance of its demo form and passes it to OpenForm. OpenForm
' closes whatever child is already open, maximizes the new one, gives it a white background and
' shows it inside this window. The constructor does the same with the AutoComplete demo, so a demo
' is visible at startup. No state is kept between clicks, and every click creates a new form
' rather than reusing an earlier one.
Namespace SpreadWinDemoVB
	''' <summary>
	''' Summary description for Form1.
	''' </summary>
	Public Class Form1

		''' <summary>
		''' Builds the designer controls first, then opens the AutoComplete demo so the main window
		''' does not start without a child.
		''' </summary>
		Public Sub New()
			'
			' Required for Windows Form Designer support
			'
			InitializeComponent()

			' Opened after InitializeComponent so the child is attached to a fully built parent
			' window. The same demo can be reopened later through menuItem22.
			Dim demoForm As New AutoComplete()
			OpenForm(demoForm)
		End Sub

		Private Sub menuItem3_Click(sender As Object, e As System.EventArgs) Handles menuItem3.Click
			' Application.Exit asks every open form, including the MDI children, to close and then
			' ends the message loop.
			Application.Exit()
		End Sub

		Private Sub menuItem4_Click(sender As Object, e As System.EventArgs) Handles menuItem4.Click
			Dim demoForm As New Borders()
			OpenForm(demoForm)
		End Sub


		Private Sub menuItem5_Click(sender As Object, e As System.EventArgs) Handles menuItem5.Click
			' Each handler follows one pattern: create the demo with its parameterless constructor
			' and hand it to OpenForm. Adding a demo means adding a menu item and a handler of
			' this shape.
			Dim demoForm As New celltypes()
			OpenForm(demoForm)
		End Sub

		Private Sub menuItem6_Click(sender As Object, e As System.EventArgs) Handles menuItem6.Click
			Dim demoForm As New databinding()
			OpenForm(demoForm)
		End Sub

		Private Sub menuItem7_Click(sender As Object, e As System.EventArgs) Handles menuItem7.Click
			Dim demoForm As New fontsandcolors()
			OpenForm(demoForm)
		End Sub

		Private Sub menuItem8_Click(sender As Object, e As System.EventArgs) Handles menuItem8.Click
			Dim demoForm As New formulas()
			OpenForm(demoForm)
		End Sub


		Private Sub menuItem9_Click(sender As Object, e As System.EventArgs) Handles menuItem9.Click
			Dim demoForm As New getvalues()
			OpenForm(demoForm)
		End Sub

		Private Sub menuItem10_Click(sender As Object, e As System.EventArgs)
			Dim demoForm As New headerfooter()
			OpenForm(demoForm)
		End Sub

		Private Sub menuItem11_Click(sender As Object, e As System.EventArgs) Handles menuItem11.Click
			Dim demoForm As New hierarchy()
			OpenForm(demoForm)
		End Sub

		Private Sub menuItem12_Click(sender As Object, e As System.EventArgs) Handles menuItem12.Click
			Dim demoForm As New importexport()
			OpenForm(demoForm)
		End Sub

		Private Sub menuItem13_Click(sender As Object, e As System.EventArgs) Handles menuItem13.Click
			Dim demoForm As New [Merging]()
			OpenForm(demoForm)
		End Sub

		Private Sub menuItem14_Click(sender As Object, e As System.EventArgs) Handles menuItem14.Click
			Dim demoForm As New MultipleHeaders()
			OpenForm(demoForm)
		End Sub


		Private Sub menuItem15_Click(sender As Object, e As System.EventArgs) Handles menuItem15.Click
			Dim demoForm As New OperationModes()
			OpenForm(demoForm)
		End Sub


		Private Sub menuItem17_Click(sender As Object, e As System.EventArgs) Handles menuItem17.Click
			Dim demoForm As New MultipleSheets()
			OpenForm(demoForm)
		End Sub

		Private Sub menuItem18_Click(sender As Object, e As System.EventArgs) Handles menuItem18.Click
			Dim demoForm As New Sort()
			OpenForm(demoForm)
		End Sub

		Private Sub menuItem19_Click(sender As Object, e As System.EventArgs) Handles menuItem19.Click
			Dim demoForm As New spans()
			OpenForm(demoForm)
		End Sub

		Private Sub menuItem20_Click(sender As Object, e As System.EventArgs) Handles menuItem20.Click
			Dim demoForm As New Zoom()
			OpenForm(demoForm)
		End Sub

		Private Sub menuItem16_Click(sender As Object, e As System.EventArgs) Handles menuItem16.Click
			Dim demoForm As New Printing()
			OpenForm(demoForm)
		End Sub

		''' <summary>
		''' menuItem10's Click event is wired here, so that menu item opens the Grouping demo.
		''' </summary>
		Private Sub menuItem10_Click_1(sender As Object, e As System.EventArgs) Handles menuItem10.Click
			Dim demoForm As New Grouping()
			OpenForm(demoForm)
		End Sub

		Private Sub menuItem21_Click(sender As Object, e As System.EventArgs) Handles menuItem21.Click
			Dim demoForm As New Undo()
			OpenForm(demoForm)
		End Sub

		Private Sub menuItem22_Click(sender As Object, e As System.EventArgs) Handles menuItem22.Click
			' This is the same demo that opens at startup. Selecting it again replaces the current
			' child with a new AutoComplete instance, discarding any edits made in the old one.
			Dim demoForm As New AutoComplete()
			OpenForm(demoForm)
		End Sub

		Private Sub menuItem23_Click(sender As Object, e As System.EventArgs) Handles menuItem23.Click
			Dim demoForm As New ExcelLikeGrouping()
			OpenForm(demoForm)
		End Sub

		Private Sub menuItem24_Click(sender As Object, e As System.EventArgs) Handles menuItem24.Click
			Dim demoForm As New Filtering()
			OpenForm(demoForm)
		End Sub

		Private Sub menuItem25_Click(sender As Object, e As System.EventArgs) Handles menuItem25.Click
			Dim demoForm As New FormulaBar()
			OpenForm(demoForm)
		End Sub

		Private Sub menuItem26_Click(sender As Object, e As System.EventArgs) Handles menuItem26.Click
			Dim demoForm As New PDFExport()
			OpenForm(demoForm)
		End Sub

		Private Sub MenuItem27_Click(sender As Object, e As System.EventArgs) Handles MenuItem27.Click
			Dim demoForm As New conditionalFormatting()
			OpenForm(demoForm)
		End Sub

		Private Sub MenuItem28_Click(sender As Object, e As System.EventArgs) Handles MenuItem28.Click
			Dim demoForm As New dragDrop()
			OpenForm(demoForm)
		End Sub

		Private Sub MenuItem29_Click(sender As Object, e As System.EventArgs) Handles MenuItem29.Click
			Dim demoForm As New dragFill()
			OpenForm(demoForm)
		End Sub

		Private Sub MenuItem30_Click(sender As Object, e As System.EventArgs) Handles MenuItem30.Click
			Dim demoForm As New filterAdvanced()
			OpenForm(demoForm)
		End Sub

		Private Sub MenuItem31_Click(sender As Object, e As System.EventArgs) Handles MenuItem31.Click
			Dim demoForm As New freezeRowsCols()
			OpenForm(demoForm)
		End Sub

		Private Sub MenuItem32_Click(sender As Object, e As System.EventArgs) Handles MenuItem32.Click
			Dim demoForm As New moveRowCol()
			OpenForm(demoForm)
		End Sub

		Private Sub MenuItem33_Click(sender As Object, e As System.EventArgs) Handles MenuItem33.Click
			Dim demoForm As New notes()
			OpenForm(demoForm)
		End Sub

		Private Sub MenuItem34_Click(sender As Object, e As System.EventArgs) Handles MenuItem34.Click
			Dim demoForm As New search()
			OpenForm(demoForm)
		End Sub

		Private Sub MenuItem35_Click(sender As Object, e As System.EventArgs) Handles MenuItem35.Click
			Dim demoForm As New shapes()
			OpenForm(demoForm)
		End Sub

		Private Sub MenuItem36_Click(sender As Object, e As System.EventArgs) Handles MenuItem36.Click
			Dim demoForm As New subEditors()
			OpenForm(demoForm)
		End Sub

		Private Sub MenuItem37_Click(sender As Object, e As System.EventArgs) Handles MenuItem37.Click
			Dim demoForm As New viewports()
			OpenForm(demoForm)
		End Sub

		Private Sub MenuItem38_Click(sender As Object, e As System.EventArgs) Handles MenuItem38.Click
			Dim demoForm As New xmlExport()
			OpenForm(demoForm)
		End Sub

		''' <summary>
		''' Makes myForm the only MDI child of this window. Closing runs first so that, for example,
		''' opening Zoom while Borders is shown leaves one child rather than two stacked maximized
		''' windows.
		''' </summary>
		Private Sub OpenForm(myForm As Form)

			' MdiChildren returns an array, so closing forms while looping over it does not
			' disturb the iteration. With no children open, the loop does nothing.
			For Each frm As Form In Me.MdiChildren
				frm.Close()
			Next

			' Maximizing before Show makes the child fill the parent's client area from its first
			' paint, instead of appearing at its default size and then resizing.
			myForm.WindowState = FormWindowState.Maximized
			myForm.BackColor = Color.White
			' Setting MdiParent before Show keeps the form inside this window rather than opening
			' it as a separate top-level window. The assignment requires this form to be an MDI
			' container, otherwise WinForms throws.
			myForm.MdiParent = Me
			myForm.Show()
		End Sub

		Private Sub MenuItem39_Click(sender As Object, e As System.EventArgs) Handles MenuItem39.Click
			Dim demoForm As New spreadSkin()
			OpenForm(demoForm)
		End Sub

		Private Sub MenuItem40_Click(sender As Object, e As System.EventArgs) Handles MenuItem40.Click
			Dim demoForm As New scrollingGrid()
			OpenForm(demoForm)
		End Sub

		Private Sub MenuItem41_Click(sender As Object, e As System.EventArgs) Handles MenuItem41.Click
			Dim demoForm As New previewRow()
			OpenForm(demoForm)
		End Sub


		Private Sub MenuItem42_Click(sender As Object, e As System.EventArgs) Handles MenuItem42.Click
			Dim demoForm As New titleSubTitle()
			OpenForm(demoForm)
		End Sub


		Private Sub MenuItem43_Click(sender As Object, e As System.EventArgs) Handles MenuItem43.Click
			Dim demoForm As New columnGroupFooter()
			OpenForm(demoForm)
		End Sub

		Private Sub MenuItem44_Click(sender As Object, e As System.EventArgs) Handles MenuItem44.Click
			' Like every other entry, this one goes through OpenForm, so the demo that was open
			' before is closed first.
			Dim demoForm As New cellPadding()
			OpenForm(demoForm)
		End Sub
	End Class
End Namespace
