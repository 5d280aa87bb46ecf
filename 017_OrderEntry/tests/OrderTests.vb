Imports FarPoint.Win.Spread

''' <summary>
''' An order entered for a found customer, edited again, and its invoice: through FindCust and the
''' enterorder form the shell opens, against fpWine's Orders and OrderDetails.
''' </summary>
Public Class OrderTests
    Implements IDisposable

    ''' <summary>
    ''' Each test gets its own shell, shown and pumped by Driver's constructor; Dispose disposes it,
    ''' so no form from one test is left open for the next.
    ''' </summary>
    Private ReadOnly app As New Driver()

    Public Sub Dispose() Implements IDisposable.Dispose
        app.Dispose()
    End Sub

    ''' <summary>Finds by one search cell in the mode a side-bar button opens, then double-clicks the first row found.</summary>
    Private Function Open(ByVal button As String, ByVal row As Integer, ByVal column As Integer, ByVal value As String) As enterorder
        ' The side-bar button sets the mode FindCust opens in, which decides what a search cell
        ' means: callers pass row 0, column 1 for a company and row 2, column 3 for an order
        ' number.
        app.Click(button)
        Dim search As FindCust = app.Child(Of FindCust)()
        Driver.Type(Driver.Member(Of FpSpread)(search, "ssSearch"), row, column, value)
        Driver.Member(Of Button)(search, "btnFind").PerformClick()
        ' A double click (clicks = 2) on row 0, column 1 of the results opens enterorder for the
        ' first row found; Child then returns the newest enterorder, whether an MDI child or a
        ' form shown by itself.
        Driver.ClickCell(Driver.Member(Of FpSpread)(search, "ssCust"), 0, 1, 2)
        Return app.Child(Of enterorder)()
    End Function

    ''' <summary>Enters an order for Acme Bistro: Hillside Cabernet (28.50) and two Ridge Chardonnay (25.00), 10.00 freight.</summary>
    Private Function EnterOrder() As Integer
        Dim form As enterorder = Open("btnEnterOrder", 0, 1, "Acme")
        Dim items As FpSpread = Driver.Member(Of FpSpread)(form, "ssItems")
        ' Items are picked by list position, not by name: positions 1 and 13 are the lines the
        ' first test finds stored as ProductID 2 and 14.
        Driver.Pick(items, 0, 0, 1)
        Driver.Pick(items, 1, 0, 13)
        ' Only the second line's quantity is typed; the first test expects the first line saved
        ' with quantity 1.
        Driver.Type(items, 1, 3, "2")
        ' Freight goes in row 1, column 1 of the totals grid: 78.50 subtotal plus 10 gives the
        ' 88.50 total checked later.
        Driver.Type(Driver.Member(Of FpSpread)(form, "ssTotals"), 1, 1, "10")
        ' Save runs under Answering, so any message box it raises is closed and cannot hold up the
        ' test.
        Driver.Answering(Sub() Driver.Member(Of Button)(form, "btnSave").PerformClick())
        ' The number the save gave the order is read from the order grid's row 0, column 1; every
        ' later query keys on it.
        Return CInt(Driver.Member(Of FpSpread)(form, "ssOrder").Sheets(0).GetValue(0, 1))
    End Function

    <Fact>
    Public Sub AnOrderWithTwoLinesIsSavedWithItsTotals()
        Dim orderNumber As Integer = EnterOrder()

        ' Worked totals: 28.50 × 1 + 25.00 × 2 = 78.50 subtotal, plus 10.00 freight = 88.50;
        ' nothing is paid, so the balance due equals the total.
        Dim order As DataRow = Driver.Query("SELECT CustomerID, BillCompany, ShipCity, OrderSubTotal, Freight, OrderTotal, BalanceDue, OrderDate FROM Orders WHERE OrderID = " & orderNumber).Rows(0)
        Assert.Equal(1L, CLng(order("CustomerID")))
        Assert.Equal("Acme Bistro", order("BillCompany"))
        Assert.Equal("Seattle", order("ShipCity"))
        Assert.Equal(78.5, CDbl(order("OrderSubTotal")), 2)
        Assert.Equal(88.5, CDbl(order("OrderTotal")), 2)
        Assert.Equal(88.5, CDbl(order("BalanceDue")), 2)
        Assert.Equal(Date.Today, CDate(order("OrderDate")))
        Dim lines As DataTable = Driver.Query("SELECT ProductID, Quantity, UnitPrice, LineTotal FROM OrderDetails WHERE OrderNum = " & orderNumber & " ORDER BY ProductID")
        Assert.Equal(2, lines.Rows.Count)
        ' Sorted by ProductID, each row is ProductID, Quantity, UnitPrice, LineTotal; turning
        ' every field into a Double lets one array check integer and real columns together.
        Assert.Equal(New Double() {2, 1, 28.5, 28.5}, lines.Rows(0).ItemArray.Select(Function(v) CDbl(v)))
        Assert.Equal(New Double() {14, 2, 25, 50}, lines.Rows(1).ItemArray.Select(Function(v) CDbl(v)))
    End Sub

    <Fact>
    Public Sub EditingAnOrdersQuantitySavesItsChangedLines()
        Dim orderNumber As Integer = EnterOrder()
        ' In edit mode the order number is searched in row 2, column 3, and the form that opens is
        ' filled from the saved rows, as the cell check below confirms.
        Dim form As enterorder = Open("btnEditOrder", 2, 3, CStr(orderNumber))
        Dim items As FpSpread = Driver.Member(Of FpSpread)(form, "ssItems")
        Assert.Equal("Hillside Cabernet 2002", items.Sheets(0).Cells(0, 1).Text)
        ' The cabernet line goes from 1 to 3: 3 × 28.50 = 85.50, and the subtotal becomes 85.50 +
        ' 50.00 = 135.50.
        Driver.Type(items, 0, 3, "3")
        Driver.Answering(Sub() Driver.Member(Of Button)(form, "btnSave").PerformClick())

        Dim line As DataRow = Driver.Query("SELECT Quantity, LineTotal FROM OrderDetails WHERE OrderNum = " & orderNumber & " AND ProductID = 2").Rows(0)
        Assert.Equal(3.0, CDbl(line(0)))
        Assert.Equal(85.5, CDbl(line(1)))
        ' Still two lines, so saving an edit changes the existing line rather than adding a copy.
        Assert.Equal(2, Driver.Query("SELECT * FROM OrderDetails WHERE OrderNum = " & orderNumber).Rows.Count)
        Assert.Equal(135.5, CDbl(Driver.Query("SELECT OrderSubTotal FROM Orders WHERE OrderID = " & orderNumber).Rows(0)(0)), 2)
    End Sub

    <Fact>
    Public Sub TheInvoiceShowsTheOrdersNumberAddressesLinesAndTotals()
        ' The invoice opens its template beside the program's exe, which under dotnet test is the test host.
        IO.File.Copy("ssinvoice.xml", IO.Path.Combine(IO.Path.GetDirectoryName(Application.ExecutablePath), "ssinvoice.xml"), True)
        Dim orderNumber As Integer = EnterOrder()
        ' The form EnterOrder saved stays open, so Child finds the same enterorder again.
        Dim form As enterorder = app.Child(Of enterorder)()
        ' The invoice opens the print dialog as it loads.
        Assert.Equal(New String() {"Print"}, Driver.Answering(Sub() Driver.Member(Of Button)(form, "btnInvoice").PerformClick()).Distinct())

        ' Answering closes only modal windows, so the invoice form is still open to read.
        Dim sheet As SheetView = Driver.Member(Of FpSpread)(app.Child(Of invoice)(), "ssInvoice").Sheets(0)
        Assert.Equal(orderNumber.ToString(), sheet.Cells(0, 6).Text)
        Assert.Equal("Acme Bistro", sheet.Cells(11, 0).Text)
        Assert.Equal("Seattle, WA  98101", sheet.Cells(15, 3).Text)
        Assert.Equal("Hillside Cabernet 2002", sheet.Cells(21, 2).Text)
        Assert.Equal("2", sheet.Cells(22, 0).Text)
        ' Expected money text goes through ToString("C"), using the same culture as the run.
        Assert.Equal((78.5).ToString("C"), sheet.Cells(50, 6).Text)
        Assert.Equal((88.5).ToString("C"), sheet.Cells(53, 6).Text)
    End Sub
End Class
