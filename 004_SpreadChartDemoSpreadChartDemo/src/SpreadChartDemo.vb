' Shows a chart spreadsheet for each tree node the user selects, loading it from an XML file the
' first time and reusing it after that. The loaded spread takes the place of the displayed one in
' the same parent container. A button opens the Spread designer on whichever spread is currently
' shown.
Imports System.IO
Imports Microsoft.Win32

Public Class SpreadChartDemo

	''' <summary>
	''' Caches spreads by category name, so each category's XML file is opened only once.
	''' </summary>
	Private spreadTable As Hashtable = Nothing
	Private currentSpread As FarPoint.Win.Spread.FpSpread = Nothing

	Public Sub New()
		InitializeComponent()
		spreadTable = New Hashtable()
		currentSpread = fpSpread1
	End Sub

	Private Sub treeView1_AfterSelect(ByVal sender As Object, ByVal e As TreeViewEventArgs) Handles treeView1.AfterSelect
		Me.Cursor = Cursors.WaitCursor
		Dim sp As FarPoint.Win.Spread.FpSpread = Nothing
		Dim categoryName As String = e.Node.Text

		' A node's Tag, when set, takes the place of its text as the file name.
		If e.Node.Tag IsNot Nothing Then
			categoryName = e.Node.Tag.ToString()
		End If

		If Not spreadTable.ContainsKey(categoryName) Then
			sp = LoadSpread(categoryName)
			spreadTable(categoryName) = sp
			sp.Dock = DockStyle.Fill
		End If

		sp = TryCast(spreadTable(categoryName), FarPoint.Win.Spread.FpSpread)
		' Removing the old spread before adding the new one keeps exactly one spread in the
		' parent.
		If Not Object.Equals(sp, currentSpread) Then
			Dim parentControl As Control = currentSpread.Parent
			parentControl.Controls.Remove(currentSpread)
			parentControl.Controls.Add(sp)
			currentSpread = sp
		End If
		Me.Cursor = Cursors.Default
	End Sub

	''' <summary>
	''' Loads specified ChartXml file into a new FpSpread.
	''' </summary>
	''' <param name="categoryName">ChartXml file name</param>
	''' <returns>FpSpread</returns>
	Private Function LoadSpread(ByVal categoryName As String) As FarPoint.Win.Spread.FpSpread
		Dim spread As FarPoint.Win.Spread.FpSpread = New FarPoint.Win.Spread.FpSpread()
		Dim value As String = Path.Combine(Application.StartupPath, "..\\Common\\")
		Dim commonPath As String = value
		Dim keyCommon As RegistryKey = Registry.ClassesRoot.OpenSubKey("FarPoint.Win.Spread\\Common")

		If Not (keyCommon Is Nothing) Then
			' The registry value is used only if it is a string; otherwise the startup-relative
			' Common folder is used.
			Dim oRegCommon As Object = keyCommon.GetValue("v52005", value)
			keyCommon.Close()
			If TypeOf oRegCommon Is String Then
				commonPath = CStr(oRegCommon)
			Else
				commonPath = value
			End If
		End If

		' For example, category "Bar" resolves to ChartXml\Bar.xml under commonPath.
		Dim filePath As String = Path.Combine(Path.Combine(commonPath, "ChartXml"), (categoryName + ".xml"))
		spread.Open(filePath)
		Return spread
	End Function

	Private Sub btnSpreadDesigner_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnSpreadDesigner.Click
		Dim designer As FarPoint.Win.Spread.Design.DesignerMain = New FarPoint.Win.Spread.Design.DesignerMain(currentSpread)
		designer.Show()
	End Sub
End Class
