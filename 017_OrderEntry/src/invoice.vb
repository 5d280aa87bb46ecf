' Loads one order into a spreadsheet invoice template and prints or previews it. The order number
' comes from the order-entry form passed to the constructor. On load, GetInvoice fills the sheet,
' PrintSpread prints it, and then the sheet's read-only display settings are applied. GetInvoice
' opens the template file, writes order-level values from the first result row into fixed cells,
' and writes one line item per row from sheet row 21 down. The two buttons reuse PrintSpread, one
' to preview and one to open the print dialog.
Imports FarPoint.Win.Spread
Imports valmeNia

Public Class invoice

    ''' <summary>
    ''' Order number this form shows and prints. Only the constructor that takes the order-entry
    ''' form sets it; otherwise it keeps the Integer default of 0.
    ''' </summary>
    Dim ordernum As Integer
    Public Sub New(ByVal objfrm As OrderEntry.fpOrderEntry)
        MyBase.New()

        InitializeComponent()
        ordernum = objfrm.OrderNumber
    End Sub
    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    Private Sub invoice_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim objinvoice As New InvoiceDetails(ordernum)

        ' Only -1 stops the load here; any other value, including 0, goes on to GetInvoice.
        If ordernum = -1 Then
            MessageBox.Show("The invoice number was not passed in.", "Invoice Error", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return
        End If
        GetInvoice(ordernum)
        ' With False the print dialog opens right after the sheet is filled; the zoom, read-only
        ' mode and hidden headers below are set only after this call returns.
        PrintSpread(False)
        With ssInvoice
            .HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.Never
            With .Sheets(0)
                .ZoomFactor = 0.8
                .OperationMode = FarPoint.Win.Spread.OperationMode.ReadOnly
                .ColumnHeader.Visible = False
                .RowHeader.Visible = False
            End With
        End With
        Me.Text = "Print Invoice #" & ordernum
    End Sub
    Public Sub GetInvoice(ByVal OrderNumber As Integer)

        Dim opened As Boolean
        Dim currCellType As CellType.CurrencyCellType
        Dim numCellType As CellType.NumberCellType
        Dim perCellType As CellType.PercentCellType
        Dim i As Integer

        Try
            Dim currentdir As String
            ' The template is read from the folder that holds the running executable, not from the
            ' current working directory.
            currentdir = IO.Path.GetDirectoryName(Application.ExecutablePath)
            opened = ssInvoice.Open(currentdir & "\ssinvoice.xml")
        Catch ex As Exception
            MessageBox.Show("There was a problem opening the invoice template:" & vbCrLf & vbCrLf & ex.Message, "Open Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return
        End Try
        ' Open can fail without throwing, so a False result is handled apart from the exception
        ' above; both cases return with the sheet unfilled.
        If opened = False Then
            MessageBox.Show("There was a problem opening the invoice template", "Open Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return
        End If
        Dim objorder As New valmeNia.Orders(Config.ConnectionString)
        Dim oTable As DataTable = objorder.GetOrder(OrderNumber)
        currCellType = New CellType.CurrencyCellType
        numCellType = New CellType.NumberCellType
        ' Zero decimal places so quantities show as whole numbers.
        numCellType.DecimalPlaces = 0
        perCellType = New CellType.PercentCellType
        i = 0

        ' Header, address and total cells all read row 0, while the item loop reads every row, so
        ' each row has to carry the order-level columns. An empty table makes Rows(0) throw here,
        ' outside the Try above.
        With ssInvoice.Sheets(0)
            .SetValue(0, 6, oTable.Rows(i).Item("Orderid"))
            ' Replace works on the value's string form and removes the text 12:00:00 from it,
            ' dropping a midnight time.
            .SetValue(1, 6, Replace(oTable.Rows(i).Item("OrderDate"), "12:00:00", ""))
            .SetValue(2, 6, oTable.Rows(i).Item("CustomerID"))

            .SetValue(7, 3, oTable.Rows(i).Item("PaymentNumber"))

            .SetValue(11, 0, oTable.Rows(i).Item("BillCompany"))
            .SetValue(12, 0, oTable.Rows(i).Item("BillName"))
            .SetValue(13, 0, oTable.Rows(i).Item("BillAddress"))
            .SetValue(14, 0, oTable.Rows(i).Item("BillAddress2"))
            ' City, region and postal code share one cell as "City, Region  Code", with two spaces
            ' before the code.
            .SetValue(15, 0, oTable.Rows(i).Item("BillCity") & ", " & oTable.Rows(i).Item("BillRegion") & "  " & oTable.Rows(i).Item("BillPostalCode"))
            .SetValue(16, 0, oTable.Rows(i).Item("BillCountry"))

            .SetValue(11, 3, oTable.Rows(i).Item("ShipCompany"))
            .SetValue(12, 3, oTable.Rows(i).Item("ShipName"))
            .SetValue(13, 3, oTable.Rows(i).Item("ShipAddress"))
            .SetValue(14, 3, oTable.Rows(i).Item("ShipAddress2"))
            .SetValue(15, 3, oTable.Rows(i).Item("ShipCity") & ", " & oTable.Rows(i).Item("ShipRegion") & "  " & oTable.Rows(i).Item("ShipPostalCode"))
            .SetValue(16, 3, oTable.Rows(i).Item("ShipCountry"))
            .SetValue(18, 3, oTable.Rows(i).Item("ShipPhone"))

            .SetValue(52, 1, oTable.Rows(i).Item("ShipMethod"))
            .SetValue(53, 1, oTable.Rows(i).Item("SalesPerson"))
            .SetValue(54, 1, oTable.Rows(i).Item("PaymentMethod"))
            .SetValue(55, 1, oTable.Rows(i).Item("PaymentNumber"))

            ' Totals fill column 6 of rows 50 to 55, and each cell gets the currency cell type
            ' after its value is set.
            .SetValue(50, 6, oTable.Rows(i).Item("OrderSubtotal"))
            .Cells(50, 6).CellType = currCellType
            .SetValue(51, 6, oTable.Rows(i).Item("OrderTax"))
            .Cells(51, 6).CellType = currCellType
            .SetValue(52, 6, oTable.Rows(i).Item("Freight"))
            .Cells(52, 6).CellType = currCellType
            .SetValue(53, 6, oTable.Rows(i).Item("OrderTotal"))
            .Cells(53, 6).CellType = currCellType
            .SetValue(54, 6, oTable.Rows(i).Item("AmtPaid"))
            .Cells(54, 6).CellType = currCellType
            .SetValue(55, 6, oTable.Rows(i).Item("BalanceDue"))
            .Cells(55, 6).CellType = currCellType

            ' i is reused as the sheet row, so item n of the table lands on row 21 + n; three
            ' items fill rows 21, 22 and 23. Column 5 is never written and keeps whatever the
            ' template holds.
            i = 21

            For n As Integer = 0 To oTable.Rows.Count - 1
                .SetValue(i, 0, oTable.Rows(n).Item("Quantity"))
                .Cells(i, 0).CellType = numCellType
                .Cells(i, 0).HorizontalAlignment = CellHorizontalAlignment.Center
                .SetValue(i, 1, oTable.Rows(n).Item("ProductID"))
                .SetValue(i, 2, oTable.Rows(n).Item("Description"))
                .SetValue(i, 3, oTable.Rows(n).Item("Discount"))
                .Cells(i, 3).CellType = perCellType
                .SetValue(i, 4, oTable.Rows(n).Item("UnitPrice"))
                .Cells(i, 4).CellType = currCellType
                .SetValue(i, 6, oTable.Rows(n).Item("LineTotal"))
                .Cells(i, 6).CellType = currCellType
                i = i + 1
            Next
        End With
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' Previews the sheet as it now stands, without reloading the order.
        PrintSpread(True)
    End Sub
    Public Sub PrintSpread(ByVal showpreview As Boolean)
        'Create a new PrintInfo instance and modify
        'its properties.
        Dim printInfo As New FarPoint.Win.Spread.PrintInfo()
        With printInfo
            .ShowColumnHeader = PrintHeader.Only
            .ShowRowHeader = PrintHeader.Only
            .ShowBorder = False
            ' Preview and print dialog are exclusive: True opens a preview window without the
            ' dialog, and False skips the preview and shows the dialog.
            .ShowPrintDialog = Not showpreview
            .Preview = showpreview
        End With

        'Set the spreadsheet to use the PrintInfo
        'above.
        ssInvoice.Sheets(0).PrintInfo = printInfo

        'Print the first sheet of FpSpread.
        ssInvoice.PrintSheet(0)
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        ' Prints through the print dialog, with no preview.
        PrintSpread(False)
    End Sub
End Class
''' <summary>
''' Holds only an order number; the parameterless constructor sets it to 0.
''' </summary>
Public Class InvoiceDetails
    Private m_ordernum As Integer
    Sub New()
        m_ordernum = 0
    End Sub
    Sub New(ByVal OrderNumber As Integer)
        m_ordernum = OrderNumber
    End Sub
    Property OrderNum() As Integer
        Get
            Return m_ordernum
        End Get
        Set(ByVal Value As Integer)
            m_ordernum = Value
        End Set
    End Property
End Class
