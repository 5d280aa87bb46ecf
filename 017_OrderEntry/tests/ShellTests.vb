Imports System.Collections.Generic
Imports FarPoint.Win.Spread

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' The side-bar jobs of fpOrderEntry over Common/fpWine.sql: finding customers and orders, adding
''' and editing a customer, the aged receivables report and the sales reports.
''' </summary>
Public Class ShellTests
    Implements IDisposable

    ''' <summary>
    ''' A fresh shell per test, disposed after it, as in the order tests.
    ''' </summary>
    Private ReadOnly app As New Driver()

    Public Sub Dispose() Implements IDisposable.Dispose
        app.Dispose()
    End Sub

    ''' <summary>Types the search values into FindCust and presses Find; returns the captions of the messages it gives.</summary>
    Private Function Find(ByVal search As FindCust, ByVal ParamArray cells() As Object) As List(Of String)
        Dim grid As FpSpread = Driver.Member(Of FpSpread)(search, "ssSearch")
        ' cells holds triples of row, column and text, so its length must be a multiple of 3.
        For i As Integer = 0 To cells.Length - 1 Step 3
            Driver.Type(grid, CInt(cells(i)), CInt(cells(i + 1)), CStr(cells(i + 2)))
        Next
        ' Only the Find press is answered; the captions it returns let callers assert no message
        ' or exactly one.
        Return Driver.Answering(Sub() Driver.Member(Of Button)(search, "btnFind").PerformClick())
    End Function

    <Fact>
    Public Sub FindingCustomersByACompanyPrefixListsJustThose()
        app.Click("btnEnterOrder")
        Dim search As FindCust = app.Child(Of FindCust)()
        ' An empty list means a prefix with matches raised no message.
        Assert.Empty(Find(search, 0, 1, "Ac"))

        Dim expected As New List(Of String)
        ' Expected names are in ID order and are compared in order with every non-empty text in
        ' the results' column 1, so the grid must list the matches by ID and show nothing else
        ' there.
        For Each row As DataRow In Driver.Query("SELECT CompanyName FROM Customers WHERE CompanyName LIKE 'Ac%' ORDER BY ID").Rows
            expected.Add(CStr(row(0)))
        Next
        ' This makes sure the data has a match, so the equality below cannot pass on two empty
        ' lists.
        Assert.Contains("Acme Bistro", expected)
        Assert.Equal(expected, Driver.Texts(Driver.Member(Of FpSpread)(search, "ssCust").Sheets(0), 1))

        app.Click("btnEnterOrder")
        ' A new search for a prefix nothing matches gives exactly one message, with this caption.
        Assert.Equal(New String() {"查找结果"}, Find(app.Child(Of FindCust)(), 0, 1, "Zz"))
    End Sub

    <Fact>
    Public Sub FindingOrdersByCustomerIdListsThatCustomersOrders()
        app.Click("btnFindOrder")
        Dim search As FindCust = app.Child(Of FindCust)()
        ' In find-order mode the customer ID goes in row 2, column 1 of the search grid.
        Find(search, 2, 1, "3")

        Dim expected As New List(Of String)
        For Each row As DataRow In Driver.Query("SELECT OrderID FROM Orders WHERE CustomerID = 3 ORDER BY OrderID").Rows
            expected.Add(CStr(row(0)))
        Next
        Dim found As List(Of String) = Driver.Texts(Driver.Member(Of FpSpread)(search, "ssCust").Sheets(0), 0)
        ' The grid's order is not relied on: numbers are sorted as integers (a text sort puts "10"
        ' before "2") to match the query's ORDER BY OrderID.
        found.Sort(Function(a, b) CInt(a).CompareTo(CInt(b)))
        Assert.Equal(expected, found)
        ' Column 1 of each result holds the customer ID, so all must read 3.
        Assert.All(Driver.Texts(Driver.Member(Of FpSpread)(search, "ssCust").Sheets(0), 1), Sub(id) Assert.Equal("3", id))
    End Sub

    <Fact>
    Public Sub FindingOrdersByAnOrderDateListsThatDaysOrders()
        app.Click("btnFindOrder")
        ' Order 1's date ensures at least one match whatever the data holds; it is typed in the
        ' culture's short date form ("d").
        Dim day As Date = CDate(Driver.Query("SELECT OrderDate FROM Orders WHERE OrderID = 1").Rows(0)(0))
        Find(app.Child(Of FindCust)(), 3, 1, day.ToString("d"))

        Dim expected As New List(Of String)
        ' SQLite's date() drops any time part, so orders stored with a time still count for that
        ' day.
        For Each row As DataRow In Driver.Query("SELECT OrderID FROM Orders WHERE date(OrderDate) = '" & day.ToString("yyyy-MM-dd") & "' ORDER BY OrderID").Rows
            expected.Add(CStr(row(0)))
        Next
        Dim found As List(Of String) = Driver.Texts(Driver.Member(Of FpSpread)(app.Child(Of FindCust)(), "ssCust").Sheets(0), 0)
        found.Sort(Function(a, b) CInt(a).CompareTo(CInt(b)))
        Assert.Contains("1", found)
        Assert.Equal(expected, found)
    End Sub

    <Fact>
    Public Sub ACustomerAddedIsFoundEditedAndReadBackAndNeedsAContactName()
        ' An eight-character random suffix keeps the company unique between runs, since the test
        ' leaves its customers in the database.
        Dim company As String = "Test Cellars " & Guid.NewGuid().ToString("N").Substring(0, 8)
        app.Click("btnEditCust")
        Driver.Member(Of Button)(app.Child(Of FindCust)(), "btnAddCust").PerformClick()
        Dim form As custaddedit = app.Child(Of custaddedit)()
        Dim grid As FpSpread = Driver.Member(Of FpSpread)(form, "ssCust")

        ' Without a contact name the customer is refused.
        Driver.Type(grid, 1, 1, company)
        ' With only the company typed, saving gives one message and writes no row.
        Assert.Equal(New String() {"保存"}, Driver.Answering(Sub() Driver.Member(Of Button)(form, "btnSave").PerformClick()))
        Assert.Equal(0, Driver.Query("SELECT * FROM Customers WHERE CompanyName = '" & company & "'").Rows.Count)

        ' Contact name is row 2, column 1; city is row 3, column 3.
        Driver.Type(grid, 2, 1, "Tess Vine")
        Driver.Type(grid, 3, 3, "Spokane")
        Driver.Answering(Sub() Driver.Member(Of Button)(form, "btnSave").PerformClick())
        Dim added As DataTable = Driver.Query("SELECT ID, ContactName, City FROM Customers WHERE CompanyName = '" & company & "'")
        Assert.Equal(1, added.Rows.Count)
        Assert.Equal("Spokane", added.Rows(0)("City"))

        ' Found again by its company, a double click opens it for editing.
        app.Click("btnEditCust")
        Dim search As FindCust = app.Child(Of FindCust)()
        Find(search, 0, 1, company)
        ' The company is unique, so result row 0 is the new customer, and a double click opens it
        ' in custaddedit.
        Driver.ClickCell(Driver.Member(Of FpSpread)(search, "ssCust"), 0, 1, 2)
        form = app.Child(Of custaddedit)()
        grid = Driver.Member(Of FpSpread)(form, "ssCust")
        Assert.Equal("Tess Vine", grid.Sheets(0).Cells(2, 1).Text)
        Driver.Type(grid, 3, 3, "Yakima")
        Driver.Answering(Sub() Driver.Member(Of Button)(form, "btnSave").PerformClick())
        ' Looked up by the ID saved earlier, so the edit must update that same row, not add
        ' another.
        Assert.Equal("Yakima", Driver.Query("SELECT City FROM Customers WHERE ID = " & CStr(added.Rows(0)("ID"))).Rows(0)(0))
    End Sub

    <Fact>
    Public Sub TheCustomersDiscountRowIsScrolledIntoViewAndTypedInto()
        app.Click("btnEditCust")
        Driver.Member(Of Button)(app.Child(Of FindCust)(), "btnAddCust").PerformClick()
        Dim grid As FpSpread = Driver.Member(Of FpSpread)(app.Child(Of custaddedit)(), "ssCust")
        ' The last row, Discount, lies partly below the grid's area until the wheel scrolls it up.
        Driver.Raise(grid, "OnMouseWheel", New MouseEventArgs(MouseButtons.None, 0, 100, 100, -120))
        ' The whole cell at row 7, column 1 must lie inside the first viewport after one downward
        ' notch (delta -120).
        Assert.True(grid.GetViewportRectangle(0, 0).Contains(grid.GetCellRectangle(0, 0, 7, 1)))
        Driver.Type(grid, 7, 1, "5")
        ' Typed 5, the cell holds 0.05, a fraction, checked to three places.
        Assert.Equal(0.05, CDbl(grid.Sheets(0).GetValue(7, 1)), 3)
    End Sub

    <Fact>
    Public Sub TheReceivablesReportPutsEachOpenInvoiceInItsAgeBucketWithTotals()
        app.Click("btnReceivables")
        Dim report As Form1 = app.Child(Of Form1)()
        ' Button3 builds the report into the grid ss.
        Driver.Member(Of Button)(report, "Button3").PerformClick()
        Dim sheet As SheetView = Driver.Member(Of FpSpread)(report, "ss").Sheets(0)

        ' Orders with a balance due above zero are the open invoices the report must list.
        Dim open As DataTable = Driver.Query("SELECT OrderID, OrderDate, OrderTotal FROM Orders WHERE BalanceDue > 0")
        Dim seen As Integer = 0
        Dim blockDue As Double = 0, grandDue As Double = 0, blockCount As Integer = 0
        For r As Integer = 0 To sheet.RowCount - 1
            Dim orderNumber As String = sheet.Cells(r, 2).Text
            ' Invoice rows are those with a value in column 3; column 2 holds their order number.
            If sheet.Cells(r, 3).Value IsNot Nothing Then
                Dim order As DataRow = open.Rows.Cast(Of DataRow)().Single(Function(o) CStr(o("OrderID")) = orderNumber)
                Dim age As Integer = CInt((Date.Today - CDate(order("OrderDate"))).TotalDays)
                ' Age in days picks the column: 0–30 is 5, 31–60 is 6, 61–90 is 7, older is 8. An
                ' order 45 days old shows its total in column 6 and 0 in 5, 7 and 8.
                Dim bucket As Integer = If(age <= 30, 5, If(age <= 60, 6, If(age <= 90, 7, 8)))
                For c As Integer = 5 To 8
                    Assert.Equal(If(c = bucket, CDbl(order("OrderTotal")), 0.0), CDbl(sheet.GetValue(r, c)), 2)
                Next
                ' Column 4 is the amount due, summed per company block and over the report.
                blockDue += CDbl(sheet.GetValue(r, 4))
                seen += 1
                blockCount += 1
            ElseIf sheet.Cells(r, 1).Text = "percentage of total:" Then
                ' A company's totals row follows its last invoice and sums its invoices; the
                ' row header names the number of orders where there are several.
                Assert.NotNull(sheet.Cells(r - 1, 3).Value)
                ' r - blockCount is the block's first invoice row. Three invoices in rows 10–12
                ' with totals at 13 put "3 Orders" in row 10's header; a single invoice leaves the
                ' header empty.
                Assert.Equal(If(blockCount > 1, blockCount & " Orders", Nothing), sheet.RowHeader.Cells(r - blockCount, 0).Value)
                blockCount = 0
                Assert.Equal(blockDue, CDbl(sheet.GetValue(r, 4)), 0.01)
                ' The totals row's due must equal both its invoices' sum and the sum of its four
                ' age columns.
                Assert.Equal(CDbl(sheet.GetValue(r, 5)) + CDbl(sheet.GetValue(r, 6)) + CDbl(sheet.GetValue(r, 7)) + CDbl(sheet.GetValue(r, 8)), blockDue, 0.01)
                grandDue += blockDue
                blockDue = 0
            End If
        Next
        ' Single above fails on an order not open or listed twice in the query; this count checks
        ' no open order is missing from the report.
        Assert.Equal(open.Rows.Count, seen)
        ' The last row summarises: column 1 distinct customers, column 2 open invoices, column 4
        ' the grand amount due.
        Dim summary As Integer = sheet.RowCount - 1
        Assert.Equal(CDbl(open.Rows.Count), CDbl(sheet.GetValue(summary, 2)))
        Assert.Equal(CDbl(Driver.Query("SELECT DISTINCT CustomerID FROM Orders WHERE BalanceDue > 0").Rows.Count), CDbl(sheet.GetValue(summary, 1)))
        Assert.Equal(grandDue, CDbl(sheet.GetValue(summary, 4)), 0.01)
    End Sub

    <Fact>
    Public Sub TheSalesReportsAgreeWithTheOrdersOverTheirDates()
        app.Click("btnReports")
        Dim reports As reportsProducts = app.Child(Of reportsProducts)()
        Dim grid As FpSpread = Driver.Member(Of FpSpread)(reports, "ssReport")
        Dim first As Date = Date.Today.AddDays(-60)
        ' List item 1 selects daily sales, which shows the date rows.
        Driver.Pick(grid, 0, 1, 1)
        Assert.True(grid.Sheets(0).Rows(2).Visible)
        ' Run with the dates left empty, it asks for them and builds no report.
        Assert.Equal({"选择日期"}, Driver.Answering(Sub() Driver.ClickCell(grid, 4, 1)))
        Assert.True(grid.Sheets(0).Rows(2).Visible)
        ' Start and end dates go in rows 2 and 3, in the culture's short date form.
        Driver.Type(grid, 2, 1, first.ToString("d"))
        Driver.Type(grid, 3, 1, Date.Today.ToString("d"))
        Driver.ClickCell(grid, 4, 1)

        ' Daily sales: a row a day with the day's subtotals, then the sums.
        Dim days As DataTable = Driver.Query("SELECT OrderDate, SUM(OrderSubTotal), SUM(OrderTotal) FROM Orders WHERE OrderDate BETWEEN '" &
            first.ToString("yyyy-MM-dd") & "' AND '" & Date.Today.ToString("yyyy-MM-dd") & "' GROUP BY OrderDate ORDER BY OrderDate")
        Dim sheet As SheetView = grid.Sheets(0)
        ' One row per day that had orders, plus one row of sums.
        Assert.Equal(days.Rows.Count + 1, sheet.RowCount)
        Dim total As Double = 0
        For r As Integer = 0 To days.Rows.Count - 1
            Assert.Equal(CDate(days.Rows(r)(0)), CDate(sheet.GetValue(r, 0)))
            Assert.Equal(CDbl(days.Rows(r)(1)), CDbl(sheet.GetValue(r, 1)), 2)
            ' Only the grand total of OrderTotal is checked, against column 4 of the sums row.
            total += CDbl(days.Rows(r)(2))
        Next
        Assert.Equal(total, CDbl(sheet.GetValue(days.Rows.Count, 4)), 2)

        ' Product sales over every date: a row a product with the quantity sold and its estimate.
        app.Click("btnReports")
        reports = app.Child(Of reportsProducts)()
        grid = Driver.Member(Of FpSpread)(reports, "ssReport")
        ' List item 0 selects product sales, which hides the date rows and covers every order.
        Driver.Pick(grid, 0, 1, 0)
        Assert.False(grid.Sheets(0).Rows(2).Visible)
        Driver.ClickCell(grid, 4, 1)
        Dim products As DataTable = Driver.Query("SELECT ProductID, SUM(Quantity), MIN(UnitPrice) FROM OrderDetails GROUP BY ProductID ORDER BY ProductID")
        sheet = grid.Sheets(0)
        Assert.Equal(products.Rows.Count + 1, sheet.RowCount)
        For r As Integer = 0 To products.Rows.Count - 1
            Assert.Equal(CDbl(products.Rows(r)(0)), CDbl(sheet.GetValue(r, 0)))
            Assert.Equal(CDbl(products.Rows(r)(1)), CDbl(sheet.GetValue(r, 4)))
            ' The estimate in column 5 must equal quantity sold times the price in column 3.
            Assert.Equal(CDbl(products.Rows(r)(1)) * CDbl(sheet.GetValue(r, 3)), CDbl(sheet.GetValue(r, 5)), 2)
        Next

        ' A click on the Qty Sold heading sorts the whole numbers and the decimal total as numbers
        ' (the whole sheet, as the program allows, the total's formula moving with its row).
        Dim heading As Rectangle = grid.GetCellRectangle(0, 0, 0, 4)
        ' Y five pixels above row 0's cell puts the click on the column heading, not a cell.
        Dim click As New MouseEventArgs(MouseButtons.Left, 1, heading.X + heading.Width \ 2, heading.Y - 5, 0)
        Driver.Raise(grid, "OnMouseDown", click)
        Driver.Raise(grid, "OnMouseUp", click)
        Dim sold As New List(Of Double)
        For r As Integer = 0 To sheet.RowCount - 1
            ' Rows with a formula, the total, are skipped, so only per-product quantities are
            ' checked for ascending order.
            If sheet.GetValue(r, 4) IsNot Nothing AndAlso String.IsNullOrEmpty(sheet.Cells(r, 4).Formula) Then sold.Add(CDbl(sheet.GetValue(r, 4)))
        Next
        ' Every product's quantity must remain after sorting, and in ascending numeric order.
        Assert.Equal(products.Rows.Count, sold.Count)
        Assert.Equal(sold.OrderBy(Function(n) n), sold)
    End Sub
End Class
