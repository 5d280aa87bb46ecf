Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.CellType

''' <summary>
''' One order: a new one for the customer FindCust passes in CustomerDetails, or a saved one
''' loaded from OrderNumber, shown read-only when the shell is finding orders. ssOrder holds the
''' header fields as label/value pairs (bill-to in column 1, ship-to in column 3), ssItems the line
''' items and ssTotals the freight, tax and totals. Saving writes the order and then all its line
''' items again.
''' </summary>
Public Class enterorder
    Inherits System.Windows.Forms.Form

    Private parentForm As fpOrderEntry
    Private custID As Integer = -1
    Private orderNum As Integer = -1
    Private details As String
    Private products As DataTable
    Private GreenGradientHeader As New GreenGradientHeader

    ''' <summary>
    ''' The order fields of the bill-to (column 1) and ship-to (column 3) values, from row 2 down.
    ''' </summary>
    Private Shared ReadOnly BillFields() As String = {"BillCompany", "BillName", "BillAddress", "BillAddress2", "BillCity", "BillRegion", "BillPostalCode", "BillCountry", "BillPhone"}
    Private Shared ReadOnly ShipFields() As String = {"ShipCompany", "ShipName", "ShipAddress", "ShipAddress2", "ShipCity", "ShipRegion", "ShipPostalCode", "ShipCountry", "ShipPhone"}

    ''' <summary>
    ''' The columns of a Customers row (as FindCust copies it) that fill the bill-to and ship-to
    ''' fields: company, contact, address, address 2, city, region, postal code, country, phone.
    ''' </summary>
    Private Shared ReadOnly CustomerColumns() As Integer = {1, 2, 4, 5, 6, 7, 8, 9, 10}

    Public Sub New(ByVal objfrm As fpOrderEntry)
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        parentForm = objfrm
        Me.BackColor = objfrm.fmrBackColor
    End Sub

    ''' <summary>
    ''' The customer row FindCust found, as tab-separated text: ID first, then the Customers
    ''' columns in table order.
    ''' </summary>
    Public Property CustomerDetails() As String
        Get
            Return details
        End Get
        Set(ByVal Value As String)
            details = Value
        End Set
    End Property

    ''' <summary>
    ''' The saved order to show; -1 for a new order.
    ''' </summary>
    Public Property OrderNumber() As Integer
        Get
            Return orderNum
        End Get
        Set(ByVal Value As Integer)
            orderNum = Value
        End Set
    End Property

    Private Sub enterorder_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        InitSpreads()
        If orderNum <> -1 Then
            Me.Text = "订单 " & orderNum
            GetOrder()
        ElseIf Not IsNothing(details) Then
            SetCustomer()
        End If
        ' Finding an order only shows it.
        If parentForm.OrderAction = fpOrderEntry.enumSearchType.FindOrder Then
            ssOrder.Sheets(0).OperationMode = OperationMode.ReadOnly
            ssItems.Sheets(0).OperationMode = OperationMode.ReadOnly
            ssTotals.Sheets(0).OperationMode = OperationMode.ReadOnly
            btnSave.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Lays out the three grids: labels in locked columns, combo lists of the employees and the
    ''' products, and money, number and percent cells.
    ''' </summary>
    Public Sub InitSpreads()
        Dim orders As New valmeNia.Orders(Config.ConnectionString)
        Dim employees As DataTable = orders.GetEmployees()
        products = New valmeNia.Products(Config.ConnectionString).GetProducts()

        Dim labelStyle As New NamedStyle("colLabel")
        labelStyle.BackColor = Color.FromArgb(241, 245, 214)
        labelStyle.HorizontalAlignment = CellHorizontalAlignment.Right
        labelStyle.Locked = True
        Dim money As New CurrencyCellType

        ssOrder.HorizontalScrollBarPolicy = ScrollBarPolicy.Never
        ssOrder.VerticalScrollBarPolicy = ScrollBarPolicy.Never
        With ssOrder.Sheets(0)
            .ColumnCount = 4
            .RowCount = 13
            .Rows.Default.Height = 16
            .RowHeader.Visible = False
            .Columns(0).Width = 100
            .Columns(1).Width = 220
            .Columns(2).Width = 100
            .Columns(3).Width = 220
            .NamedStyles.Add(labelStyle)
            .Columns(0).StyleName = "colLabel"
            .Columns(2).StyleName = "colLabel"
            .Models.ColumnHeaderSpan.Add(0, 0, 1, 4)
            .ColumnHeader.Cells(0, 0).CellType = GreenGradientHeader
            .Columns(0).Label = "订单"

            .SetValue(0, 0, "Order #")
            .SetValue(0, 2, "Order Date")
            .SetValue(1, 0, "Sales Person")
            .SetValue(1, 2, "Ship Method")
            Dim labels() As String = {"Company", "Name", "Address", "Address 2", "City", "Region", "Postal Code", "Country", "Phone"}
            For i As Integer = 0 To labels.Length - 1
                .SetValue(i + 2, 0, "Bill " & labels(i))
                .SetValue(i + 2, 2, "Ship " & labels(i))
            Next
            .SetValue(11, 0, "Payment Method")
            .SetValue(11, 2, "Payment Number")
            .SetValue(12, 0, "Card Expires")
            .SetValue(12, 2, "Cardholder")

            ' The order number and date come from the database.
            .Cells(0, 1).Locked = True
            .Cells(0, 3).Locked = True
            .Cells(0, 3).CellType = New DateTimeCellType
            .SetValue(0, 3, Today)

            Dim salesPeople As New ComboBoxCellType
            Dim names(employees.Rows.Count - 1) As String
            For i As Integer = 0 To employees.Rows.Count - 1
                names(i) = CStr(employees.Rows(i)("fpName"))
            Next
            salesPeople.Items = names
            .Cells(1, 1).CellType = salesPeople
        End With

        ssItems.HorizontalScrollBarPolicy = ScrollBarPolicy.Never
        With ssItems.Sheets(0)
            .ColumnCount = 6
            .RowCount = 10
            .Rows.Default.Height = 16
            .RowHeader.Visible = False
            .Columns(0).Label = "Product"
            .Columns(1).Label = "Description"
            .Columns(2).Label = "Unit Price"
            .Columns(3).Label = "Qty"
            .Columns(4).Label = "Discount"
            .Columns(5).Label = "Line Total"
            .Columns(0).Width = 125
            .Columns(1).Width = 95
            .Columns(2).Width = 55
            .Columns(3).Width = 30
            .Columns(4).Width = 50
            .Columns(5).Width = 65

            ' The product list holds each product's name and vintage; the cell keeps its index
            ' in the products table.
            Dim productList As New ComboBoxCellType
            Dim items(products.Rows.Count - 1) As String
            For i As Integer = 0 To products.Rows.Count - 1
                items(i) = products.Rows(i)("Product") & " " & products.Rows(i)("VintageYear")
            Next
            productList.Items = items
            productList.EditorValue = EditorValue.Index
            .Columns(0).CellType = productList
            .Columns(2).CellType = money
            Dim quantity As New NumberCellType
            quantity.DecimalPlaces = 0
            .Columns(3).CellType = quantity
            .Columns(4).CellType = New PercentCellType
            .Columns(5).CellType = money
            .Columns(5).Locked = True
        End With

        ssTotals.HorizontalScrollBarPolicy = ScrollBarPolicy.Never
        ssTotals.VerticalScrollBarPolicy = ScrollBarPolicy.Never
        With ssTotals.Sheets(0)
            .ColumnCount = 2
            .RowCount = 6
            .Rows.Default.Height = 16
            .ColumnHeader.Visible = False
            .RowHeader.Visible = False
            .Columns(0).Width = 95
            .Columns(1).Width = 100
            .NamedStyles.Add(labelStyle)
            .Columns(0).StyleName = "colLabel"
            .Columns(1).CellType = money
            .SetValue(0, 0, "Subtotal")
            .SetValue(1, 0, "Freight")
            .SetValue(2, 0, "Tax")
            .SetValue(3, 0, "Total")
            .SetValue(4, 0, "Amount Paid")
            .SetValue(5, 0, "Balance Due")
            ' The freight, tax and amount paid are typed in; the rest is computed.
            .Cells(0, 1).Locked = True
            .Cells(3, 1).Locked = True
            .Cells(5, 1).Locked = True
        End With
    End Sub

    ''' <summary>
    ''' Fills the bill-to and ship-to fields of a new order from the customer's row.
    ''' </summary>
    Public Sub SetCustomer()
        Dim values() As String = details.Split(ControlChars.Tab)
        custID = CInt(values(0))
        With ssOrder.Sheets(0)
            For i As Integer = 0 To CustomerColumns.Length - 1
                If CustomerColumns(i) < values.Length Then
                    .SetValue(i + 2, 1, values(CustomerColumns(i)))
                    .SetValue(i + 2, 3, values(CustomerColumns(i)))
                End If
            Next
        End With
    End Sub

    ''' <summary>
    ''' Loads a saved order: its header fields from the first row, one line item per row.
    ''' </summary>
    Public Sub GetOrder()
        Dim orders As New valmeNia.Orders(Config.ConnectionString)
        Dim oTable As DataTable = orders.GetOrder(orderNum)
        If oTable.Rows.Count = 0 Then
            MessageBox.Show("订单未找到。", "错误", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return
        End If
        Dim row As DataRow = oTable.Rows(0)
        custID = CInt(row("CustomerID"))
        With ssOrder.Sheets(0)
            .SetValue(0, 1, row("OrderID"))
            .SetValue(0, 3, row("OrderDate"))
            .SetValue(1, 1, row("SalesPerson"))
            .SetValue(1, 3, row("ShipMethod"))
            For i As Integer = 0 To BillFields.Length - 1
                .SetValue(i + 2, 1, row(BillFields(i)))
                .SetValue(i + 2, 3, row(ShipFields(i)))
            Next
            .SetValue(11, 1, row("PaymentMethod"))
            .SetValue(11, 3, row("PaymentNumber"))
            .SetValue(12, 1, row("CardExpDate"))
            .SetValue(12, 3, row("CardholderName"))
        End With
        ssTotals.Sheets(0).SetValue(1, 1, row("Freight"))
        ssTotals.Sheets(0).SetValue(2, 1, row("OrderTax"))
        ssTotals.Sheets(0).SetValue(4, 1, row("AmtPaid"))

        With ssItems.Sheets(0)
            For i As Integer = 0 To oTable.Rows.Count - 1
                .RowCount = Math.Max(.RowCount, i + 1)
                For p As Integer = 0 To products.Rows.Count - 1
                    If products.Rows(p)("ProductID") = oTable.Rows(i)("ProductID") Then .SetValue(i, 0, p)
                Next
                .SetValue(i, 1, oTable.Rows(i)("Description"))
                .SetValue(i, 2, oTable.Rows(i)("UnitPrice"))
                .SetValue(i, 3, oTable.Rows(i)("Quantity"))
                .SetValue(i, 4, oTable.Rows(i)("Discount"))
                SetLineTotal(i)
            Next
        End With
        Totals()
    End Sub

    ''' <summary>
    ''' A line's total is its unit price times its quantity, less its discount (a fraction, shown as a percent).
    ''' </summary>
    Private Sub SetLineTotal(ByVal row As Integer)
        Dim r As String = CStr(row + 1)
        ssItems.Sheets(0).Cells(row, 5).Formula = "C" & r & "*D" & r & "*(1-E" & r & ")"
    End Sub

    ''' <summary>
    ''' The subtotal of the lines, the total with freight and tax, and the balance left after the
    ''' amount paid.
    ''' </summary>
    Public Sub Totals()
        Dim subtotal As Decimal = 0
        With ssItems.Sheets(0)
            For r As Integer = 0 To .RowCount - 1
                If Not IsNothing(.GetValue(r, 0)) Then subtotal += CDec(.GetValue(r, 5))
            Next
        End With
        Dim total As Decimal = subtotal + Money(ssTotals, 1, 1) + Money(ssTotals, 2, 1)
        With ssTotals.Sheets(0)
            .SetValue(0, 1, subtotal)
            .SetValue(3, 1, total)
            .SetValue(5, 1, total - Money(ssTotals, 4, 1))
        End With
    End Sub

    ''' <summary>
    ''' A money cell's value; an empty cell is 0.
    ''' </summary>
    Private Function Money(ByVal spread As FpSpread, ByVal row As Integer, ByVal column As Integer) As Decimal
        Dim value As Object = spread.Sheets(0).GetValue(row, column)
        If IsNothing(value) OrElse IsDBNull(value) OrElse CStr(value) = "" Then Return 0
        Return CDec(value)
    End Function

    ''' <summary>
    ''' A text cell's value; an empty cell is an empty string.
    ''' </summary>
    Private Function TextAt(ByVal row As Integer, ByVal column As Integer) As String
        Dim value As Object = ssOrder.Sheets(0).GetValue(row, column)
        If IsNothing(value) OrElse IsDBNull(value) Then Return ""
        Return CStr(value)
    End Function

    ''' <summary>
    ''' Picking a product fills its description and price, and a quantity of 1 where none is set.
    ''' </summary>
    Private Sub ssItems_ComboCloseUp(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.EditorNotifyEventArgs) Handles ssItems.ComboCloseUp
        Dim index As Object = ssItems.Sheets(0).GetValue(e.Row, 0)
        If e.Column <> 0 Or IsNothing(index) Then Return
        Dim product As DataRow = products.Rows(CInt(index))
        With ssItems.Sheets(0)
            .SetValue(e.Row, 1, product("Product") & " " & product("VintageYear"))
            .SetValue(e.Row, 2, product("Price"))
            If IsNothing(.GetValue(e.Row, 3)) Then .SetValue(e.Row, 3, 1)
            If IsNothing(.GetValue(e.Row, 4)) Then .SetValue(e.Row, 4, 0)
        End With
        SetLineTotal(e.Row)
        Totals()
    End Sub

    Private Sub Spread_EditModeOff(ByVal sender As Object, ByVal e As System.EventArgs) Handles ssItems.EditModeOff, ssOrder.EditModeOff, ssTotals.EditModeOff
        Totals()
    End Sub

    ''' <summary>
    ''' Saves a new order through AddOrder, or a loaded one through UpdateOrder, then replaces its
    ''' line items.
    ''' </summary>
    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        ssOrder.StopCellEditing()
        ssItems.StopCellEditing()
        ssTotals.StopCellEditing()
        Totals()

        Dim orders As New valmeNia.Orders(Config.ConnectionString)
        Dim bill(8), ship(8) As String
        For i As Integer = 0 To 8
            bill(i) = TextAt(i + 2, 1)
            ship(i) = TextAt(i + 2, 3)
        Next
        Dim subtotal As Decimal = Money(ssTotals, 0, 1)
        Dim freight As Decimal = Money(ssTotals, 1, 1)
        Dim tax As Decimal = Money(ssTotals, 2, 1)
        Dim total As Decimal = Money(ssTotals, 3, 1)
        Dim paid As Decimal = Money(ssTotals, 4, 1)
        Dim balance As Decimal = Money(ssTotals, 5, 1)
        If orderNum = -1 Then
            orderNum = orders.AddOrder(custID, TextAt(1, 1), TextAt(1, 3), freight, _
                ship(0), ship(1), ship(2), ship(3), ship(4), ship(5), ship(6), ship(7), ship(8), _
                bill(0), bill(1), bill(2), bill(3), bill(4), bill(5), bill(6), bill(7), bill(8), _
                TextAt(11, 1), TextAt(11, 3), TextAt(12, 1), TextAt(12, 3), subtotal, total, paid, balance, tax)
        Else
            orders.UpdateOrder(orderNum, TextAt(1, 1), TextAt(1, 3), freight, _
                ship(0), ship(1), ship(2), ship(3), ship(4), ship(5), ship(6), ship(7), ship(8), _
                bill(0), bill(1), bill(2), bill(3), bill(4), bill(5), bill(6), bill(7), bill(8), _
                TextAt(11, 1), TextAt(11, 3), TextAt(12, 1), TextAt(12, 3), subtotal, total, paid, balance, tax)
        End If

        orders.DeleteLineItem(orderNum)
        With ssItems.Sheets(0)
            For r As Integer = 0 To .RowCount - 1
                If Not IsNothing(.GetValue(r, 0)) Then
                    orders.AddLineItem(orderNum, CInt(products.Rows(CInt(.GetValue(r, 0)))("ProductID")), CStr(.GetValue(r, 1)), _
                        Money(ssItems, r, 2), Money(ssItems, r, 5), CInt(Money(ssItems, r, 3)), Money(ssItems, r, 4))
                End If
            Next
        End With
        ssOrder.Sheets(0).SetValue(0, 1, orderNum)
        Me.Text = "订单 " & orderNum
        MessageBox.Show("订单已保存。", "保存", MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub

    ''' <summary>
    ''' Opens the invoice of the saved order, which reads the order number from the shell.
    ''' </summary>
    Private Sub btnInvoice_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnInvoice.Click
        parentForm.OrderNumber = orderNum
        Dim frmInvoice As New invoice(parentForm)
        frmInvoice.MdiParent = Me.MdiParent
        frmInvoice.Show()
    End Sub
End Class
