Imports System.Reflection
Imports FarPoint.Win.Spread

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' The chart browser: each tree node opens Common\ChartXml\&lt;kind&gt;.xml into a grid once, and
''' the designer button opens the designer window on the grid shown.
''' </summary>
Public Class SpreadChartDemoTests
    Implements IDisposable

    ''' <summary>
    ''' Each test gets a fresh form, shown in the constructor.
    ''' </summary>
    Private ReadOnly form As New Global.SpreadChartDemo.SpreadChartDemo.SpreadChartDemo()

    Public Sub New()
        form.Show()
        Application.DoEvents()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' ToList copies the collection first because closing a form removes it from
        ' Application.OpenForms. Closing every window, the designer included, keeps later Single
        ' lookups to one match.
        For Each open As Form In Application.OpenForms.Cast(Of Form)().ToList()
            open.Close()
        Next
        form.Dispose()
    End Sub

    Private Function Member(Of T)(ByVal name As String) As T
        ' Reads a private instance field of the form by name.
        Return CType(form.GetType().GetField(name, BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(form), T)
    End Function

    Private Function Shown() As FpSpread
        ' currentSpread is the grid the form last displayed.
        Return Member(Of FpSpread)("currentSpread")
    End Function

    <Fact>
    Public Sub EachNodeShowsTheGridOfItsFileAndReusesItOnTheNextVisit()
        Dim tree As TreeView = Member(Of TreeView)("_treeView1")
        Dim opened As New Dictionary(Of String, FpSpread)
        For Each node As TreeNode In tree.Nodes
            tree.SelectedNode = node
            Dim grid As FpSpread = Shown()
            ' Each node's Tag must be the sheet name of the grid it shows. Every sheet needs a
            ' "Total" entry in column 0, and the grid must sit on the form.
            Assert.Equal(CStr(node.Tag), grid.ActiveSheet.SheetName)
            Dim sheet As SheetView = grid.ActiveSheet
            Assert.Contains("Total", Enumerable.Range(0, sheet.RowCount).Select(Function(r) sheet.Cells(r, 0).Text))
            Assert.Same(form, grid.FindForm())
            opened(CStr(node.Tag)) = grid
        Next
        ' The nodes must yield twelve separate grid instances.
        Assert.Equal(12, opened.Values.Distinct().Count())

        ' Selecting node 2 again must return the same grid instance, not a reloaded one.
        tree.SelectedNode = tree.Nodes(2)
        Assert.Same(opened("Pie"), Shown())
        Dim pie As SheetView = Shown().ActiveSheet
        ' In column 1 of the pie sheet, row 5 must equal the sum of rows 1 to 4.
        Assert.Equal(CDbl(pie.Cells(1, 1).Value) + CDbl(pie.Cells(2, 1).Value) + CDbl(pie.Cells(3, 1).Value) + CDbl(pie.Cells(4, 1).Value), CDbl(pie.Cells(5, 1).Value))
    End Sub

    <Fact>
    Public Sub TheDesignerButtonOpensTheDesignerOnTheShownGrid()
        Dim tree As TreeView = Member(Of TreeView)("_treeView1")
        tree.SelectedNode = tree.Nodes(5)
        Member(Of Button)("_btnSpreadDesigner").PerformClick()

        Dim designer As FarPoint.Win.Spread.Design.DesignerMain = Application.OpenForms.OfType(Of FarPoint.Win.Spread.Design.DesignerMain)().Single()
        Dim view As FpSpread = designer.Controls.OfType(Of FpSpread)().Single()
        ' The designer's grid must show the very sheet object of the grid currently displayed.
        Assert.Same(Shown().ActiveSheet, view.ActiveSheet)
    End Sub
End Class
