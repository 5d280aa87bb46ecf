Imports System.Reflection
Imports FarPoint.Win.Spread

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' The jobs of Form1 over Common/nwind.sql (the HKCR Common setting of ./start --settings points
''' the form at it): Alpha Trading placed orders 10248 (Nora Adams) and 10249 (Omar Baker); order
''' 10248 holds 1 Apple Juice at 18.00 and 8 Barley Tea at 19.00 less 5 %.
''' </summary>
Public Class Form1Tests

    ''' <summary>
    ''' The grid comes back through the ByRef argument so a caller gets both the form and the grid
    ''' from one call. Only a non-public property named FpSpread1 is read; if it is missing,
    ''' GetProperty returns Nothing and the test throws.
    ''' </summary>
    Private Shared Function Open(ByRef spread As FpSpread) As Form1
        Dim form As New Form1()
        form.Show()
        Application.DoEvents()
        spread = CType(GetType(Form1).GetProperty("FpSpread1", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(form), FpSpread)
        Return form
    End Function

    ''' <summary>
    ''' Any protected mouse handler of Control is called by name with a single left-button press at
    ''' (x, y).
    ''' </summary>
    Private Shared Sub Mouse(ByVal spread As FpSpread, ByVal method As String, ByVal x As Integer, ByVal y As Integer)
        Dim e As New MouseEventArgs(MouseButtons.Left, 1, x, y, 0)
        GetType(Control).GetMethod(method, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(spread, New Object() {e})
    End Sub

    ''' <summary>A click on the expand mark in the row header of a customer row.</summary>
    Private Shared Sub ClickExpandMark(ByVal spread As FpSpread, ByVal row As Integer)
        ' The press goes 33 pixels left of the row's column 1 cell, at half the row's height.
        Dim cell As Rectangle = spread.GetCellRectangle(0, 0, row, 1)
        Mouse(spread, "OnMouseDown", cell.X - 33, cell.Y + cell.Height \ 2)
    End Sub

    <Fact>
    Public Sub CustomersExpandToOrdersWithEmployeesAndOrdersToItemsWithProducts()
        Dim spread As FpSpread = Nothing
        Using form As Form1 = Open(spread)
            Dim customers As SheetView = spread.Sheets(0)
            ' Customers appear in the order of the data set, with the company name in column 1.
            Assert.Equal("Alpha Trading", customers.Cells(0, 1).Text)

            ClickExpandMark(spread, 0)

            ' Child view 0 of customer row 0 is read straight after the press, so the press must
            ' already have expanded the row.
            Dim orders As SheetView = customers.GetChildView(0, 0)
            Assert.Equal("CustOrders", orders.ParentRelationName)
            ' Every order of Alpha Trading's that the data holds (orders entered since come after these two).
            Assert.Equal(CType(customers.DataSource, DataSet).Tables("Orders").Select("CustomerID = 'ALPHA'").Length, orders.RowCount)
            ' Column 1 holds the order number, and columns 3 and 4 hold the employee's first and
            ' last names, which are joined with one space.
            Assert.Equal(10248, CInt(orders.Cells(0, 1).Value))
            Assert.Equal("Nora Adams", orders.Cells(0, 3).Text & " " & orders.Cells(0, 4).Text)
            Assert.Equal("Omar Baker", orders.Cells(1, 3).Text & " " & orders.Cells(1, 4).Text)

            ' This level is opened by ExpandRow rather than a press, which reaches the same child
            ' view.
            orders.ExpandRow(0, True)
            Dim items As SheetView = orders.GetChildView(0, 0)
            Assert.Equal("ItemsPurchased", items.ParentRelationName)
            Assert.Equal("Apple Juice", items.Cells(0, 3).Text)
            Assert.Equal("Barley Tea", items.Cells(1, 3).Text)
            ' Quantities are whole numbers; only the discount shows two decimals.
            Assert.Equal({"8", "0.05"}, {items.Cells(1, 2).Text, items.Cells(1, 5).Text})
        End Using
    End Sub

    <Fact>
    Public Sub ACustomersNoteCountsTheirOrdersAndShowsAsATipWhenTheMouseRests()
        Dim spread As FpSpread = Nothing
        Using form As Form1 = Open(spread)
            Dim customers As SheetView = spread.Sheets(0)
            ' The note is empty until the row is expanded, so it is written when the customer's
            ' orders are opened, not when the form loads.
            Assert.Equal("", customers.Cells(2, 1).Note)
            customers.ExpandRow(2, True)
            Assert.Equal("Cedar Foods has placed 4 orders.", customers.Cells(2, 1).Note)

            Dim shown As TextTipFetchEventArgs = Nothing
            ' The handler keeps the event arguments so that the loop below can see when the grid
            ' asked for a tip.
            AddHandler spread.TextTipFetch, Sub(sender, e) shown = e
            Dim cell As Rectangle = spread.GetCellRectangle(0, 0, 2, 1)
            ' The move lands 20 pixels across and 5 down inside the cell; the tip is raised only
            ' after the pointer rests, so messages are pumped every 20 ms for up to 3 seconds.
            Mouse(spread, "OnMouseMove", cell.X + 20, cell.Y + 5)
            Dim waitUntil As DateTime = DateTime.Now.AddSeconds(3)
            While shown Is Nothing AndAlso DateTime.Now < waitUntil
                Application.DoEvents()
                Threading.Thread.Sleep(20)
            End While

            ' If the deadline passes with no tip, shown stays Nothing and this assertion fails.
            Assert.NotNull(shown)
            Assert.True(shown.ShowTip)
            Assert.Equal("Cedar Foods has placed 4 orders.", shown.TipText)
        End Using
    End Sub

    <Fact>
    Public Sub TheItemsAreReadOnlyWithExtendedPricesFromTheirFormulaAndATotal()
        Dim spread As FpSpread = Nothing
        Using form As Form1 = Open(spread)
            spread.Sheets(0).ExpandRow(0, True)
            Dim orders As SheetView = spread.Sheets(0).GetChildView(0, 0)
            orders.ExpandRow(0, True)
            Dim items As SheetView = orders.GetChildView(0, 0)

            ' ReadOnly stops editing through the grid; the test's later SetValue is a code write
            ' and still goes through.
            Assert.Equal(OperationMode.ReadOnly, items.OperationMode)
            Assert.Equal(4, items.RowCount)
            ' In A1 form, row 2 is sheet row 1: quantity C times unit price E times one less
            ' discount F, so 8 × 19.00 × (1 − 0.05) = 144.4, and row 0 gives 1 × 18.00 × 1 = 18.0.
            Assert.Equal("C2*E2*(1-F2)", items.Cells(1, 6).Formula)
            Assert.Equal(18.0, CDbl(items.Cells(0, 6).Value), 6)
            Assert.Equal(144.4, CDbl(items.Cells(1, 6).Value), 6)
            ' Row 2 holds the total of the item rows, 18.0 + 144.4 = 162.4.
            Assert.Equal(162.4, CDbl(items.Cells(2, 6).Value), 6)

            ' Row 1's formula recomputes at once: 10 × 19.00 × 0.95 = 180.5, and the total becomes
            ' 18.0 + 180.5 = 198.5.
            items.Cells(1, 2).Value = 10
            Assert.Equal(180.5, CDbl(items.Cells(1, 6).Value), 6)
            Assert.Equal(198.5, CDbl(items.Cells(2, 6).Value), 6)
        End Using
    End Sub
End Class
