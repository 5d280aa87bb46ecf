' Loads customers, their orders and each order's line items from a Jet database into one DataSet
' linked by two relations, and binds it to a FarPoint spread so each customer row can expand into
' child sheets. Form1_Load styles the top sheet, calls LoadCustomers, and only after binding hides
' and sizes columns, since binding creates them. ChildViewCreated formats each child sheet by the
' relation that produced it: order sheets write an order-count note on the parent customer's cell,
' and item sheets get headers, cell types, a per-row extended-price formula and a total row.
' TextTipFetch shows those notes as floating tips.
Imports System.Data.OleDb
Imports Microsoft.Win32
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.CellType


Public Class Form1
    Inherits System.Windows.Forms.Form

    Public Sub New()
        MyBase.New()

        '该调用是 Windows 窗体设计器所必需的。
        InitializeComponent()

    End Sub

    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim SubViewFont As New Font("Arial", 11)
        FpSpread1.Sheets(0).OperationMode = FarPoint.Win.Spread.OperationMode.SingleSelect
        FpSpread1.Sheets(0).RowHeader.AutoText = FarPoint.Win.Spread.HeaderAutoText.Blank
        FpSpread1.Sheets(0).AlternatingRows.Count = 2
        FpSpread1.Sheets(0).AlternatingRows(0).BackColor = Color.FromArgb(192, 192, 255)
        FpSpread1.Sheets(0).AlternatingRows(0).ForeColor = Color.FromArgb(0, 0, 0)
        FpSpread1.Sheets(0).AlternatingRows(1).BackColor = Color.FromArgb(255, 255, 192)
        FpSpread1.Sheets(0).AlternatingRows(1).ForeColor = Color.FromArgb(0, 0, 0)
        FpSpread1.Sheets(0).Rows.Default.Height = 30
        FpSpread1.TextTipPolicy = FarPoint.Win.Spread.TextTipPolicy.Floating
        FpSpread1.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.AsNeeded
        FpSpread1.Sheets(0).DataAutoHeadings = False
        ' With DataAutoHeadings off, binding does not replace this header text with the bound
        ' field name.
        FpSpread1.Sheets(0).ColumnHeader.Cells(0, 1).Text = "公司"
        LoadCustomers()
        ' The key column flows into the base spread from the bound dataset. Its values
        ' have no meaning to a user of the spread, so it is hidden.
        FpSpread1.Sheets(0).Columns(0).Visible = False
        ' Index 1 is CompanyName from the Customers query, the only column left visible at this
        ' level.
        FpSpread1.Sheets(0).Columns(1).Width = FpSpread1.Width - 50
    End Sub

    Sub LoadCustomers()
        Dim oleDbCommand1 As OleDbCommand = New OleDbCommand
        Dim oleDbDataAdapter1 As OleDbDataAdapter = New OleDbDataAdapter
        Dim DataSet11 As DataSet = New DataSet
        Dim Dir1 As String

        ' The database folder is read from a registry value; if the key is absent a fixed
        ' driveless path is used, which resolves against the current drive. If the key exists but
        ' the value does not, Dir1 is Nothing and the path becomes just "nwind.mdb", relative to
        ' the working directory.
        Dim key1 As RegistryKey = Registry.ClassesRoot.OpenSubKey("FarPoint.Win.Spread\Common")

        If Not IsNothing(key1) Then
            Dir1 = key1.GetValue("v52005")
            key1.Close()

        Else
            Dir1 = "\Program Files\GrapeCity\Spread.WinForms.5.dotNet20\Common\"
        End If
        Dir1 = Dir1 & "nwind.mdb"
        With oleDbCommand1
            ' Fill opens and closes this connection itself, so it is never opened explicitly.
            .Connection = New System.Data.OleDb.OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & Dir1 & ";Persist Security Info=False")
            .CommandType = CommandType.Text
            .CommandText = "Select CustomerID,CompanyName from Customers"
        End With
        oleDbDataAdapter1.SelectCommand = oleDbCommand1
        ' The one command object is reused with new text for each table; the table names given
        ' here are what the relations below refer to.
        oleDbDataAdapter1.Fill(DataSet11, "Customers")

        ' The inner join adds employee names to each order and drops orders with no matching
        ' employee.
        oleDbCommand1.CommandText = "Select CustomerID,OrderID,OrderDate," & _
        "Employees.FirstName,Employees.LastName,RequiredDate,ShippedDate,Freight,ShipName,ShipAddress,ShipCity,ShipRegion,ShipPostalCode,ShipCountry" & _
        " from Orders INNER JOIN EMPLOYEES ON Orders.EmployeeID = EMPLOYEES.EmployeeID"

        oleDbDataAdapter1.SelectCommand = oleDbCommand1
        oleDbDataAdapter1.Fill(DataSet11, "Orders")

        oleDbCommand1.CommandText = "Select OrderID,[Order Details].ProductID," & _
        "[Order Details].Quantity,Products.ProductName,[Order Details].UnitPrice,[Order Details].Discount" & _
        " from [Order Details] INNER JOIN PRODUCTS ON [Order Details].ProductID = Products.ProductID"

        oleDbDataAdapter1.SelectCommand = oleDbCommand1
        oleDbDataAdapter1.Fill(DataSet11, "OrderItems")
        ' Relations.Add also creates constraints, so an order whose CustomerID has no customer
        ' row, or an item whose OrderID has no order, makes these calls throw. The relation names
        ' are matched in ChildViewCreated.
        DataSet11.Relations.Add("CustOrders", DataSet11.Tables("Customers").Columns("CustomerID"), DataSet11.Tables("Orders").Columns("CustomerID"))
        DataSet11.Relations.Add("ItemsPurchased", DataSet11.Tables("Orders").Columns("OrderID"), DataSet11.Tables("OrderItems").Columns("OrderID"))

        FpSpread1.Sheets(0).DataSource = DataSet11

    End Sub

    ''' <summary>
    ''' Raised once for each child sheet as it is created; e.SheetView is that child sheet.
    ''' </summary>
    Private Sub FpSpread1_ChildViewCreated(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.ChildViewCreatedEventArgs) Handles FpSpread1.ChildViewCreated

        ' Using ChildViewCreated event to make data bound view changes in different
        ' data-related levels on the child views.
        Dim MasterSheet As String
        Dim x As Integer
        Dim formatstring As String
        Dim rr As Row
        Dim nc As NumberCellType = New NumberCellType
        Dim c As CurrencyCellType = New CurrencyCellType
        With e.SheetView
            ' Column 0 of each child repeats the parent key (CustomerID for orders, OrderID for
            ' items).
            .Columns(0).Visible = False
            ' Tailor formatting based on element of hierarchy
            .RowHeader.AutoText = HeaderAutoText.Blank
            If .ParentRelationName = "CustOrders" Then
                .OperationMode = FarPoint.Win.Spread.OperationMode.SingleSelect
                .Rows.Default.Height = 30
                ' ParentRowIndex is the customer's row in the top sheet, so the note lands on its
                ' company cell, e.g. "<company> has placed 6 orders.", which TextTipFetch later
                ' displays.
                x = .ParentRowIndex
                MasterSheet = FpSpread1.Sheets(0).Cells(x, 1).Text
                FpSpread1.Sheets(0).Cells(x, 1).Note = MasterSheet & " has placed " & .RowCount & " orders."
            End If
            If .ParentRelationName = "ItemsPurchased" Then
                .DataAutoHeadings = False
                .DataAutoSizeColumns = False
                .DataAutoCellTypes = False
                .OperationMode = FarPoint.Win.Spread.OperationMode.ReadOnly
                .HorizontalGridLine = New FarPoint.Win.Spread.GridLine(FarPoint.Win.Spread.GridLineType.None)
                .VerticalGridLine = New FarPoint.Win.Spread.GridLine(FarPoint.Win.Spread.GridLineType.None)
                ' Item columns are 0 OrderID, 1 ProductID, 2 Quantity, 3 ProductName, 4 UnitPrice,
                ' 5 Discount; the added column 6 holds the extended price.
                .Columns(1).Visible = False
                .ColumnCount = .ColumnCount + 1
                .ColumnHeader.Cells(0, 2).Text = "Qty"
                .ColumnHeader.Cells(0, 3).Text = "产品"
                .ColumnHeader.Cells(0, 4).Text = "单位价格"
                .ColumnHeader.Cells(0, 5).Text = "折扣"
                .ColumnHeader.Cells(0, 6).Text = "扩展价格"
                .RowHeader.Columns(0).Width = 54
                .Columns(2).Width = 36
                .Columns(3).Width = 172
                .Columns(4).Width = 72
                .Columns(5).Width = 54
                .Columns(6).Width = 99

                nc.DecimalPlaces = 0
                .Columns(2).CellType = nc
                c.ShowCurrencySymbol = True
                c.ShowSeparator = True
                .Columns(4).CellType = c
                ' A new instance keeps column 2 at zero decimals; the currency type c is shared by
                ' columns 4 and 6.
                nc = New NumberCellType
                nc.DecimalPlaces = 2
                .Columns(5).CellType = nc
                .Columns(6).CellType = c
                .RowHeader.Columns(0).Font = New Font(FpSpread1.Font.Name, FpSpread1.Font.Size, FontStyle.Italic)
                For Each rr In .Rows
                    .RowHeader.Cells(rr.Index, 0).Text = "Item " & rr.Index.ToString
                    formatstring = (rr.Index + 1).ToString
                    ' Formulas use 1-based row numbers, so row index 0 gets "C1*E1*(1-F1)":
                    ' quantity times unit price times one minus discount.
                    .Cells(rr.Index, 6).Formula = "C" & formatstring & "*E" & formatstring & "*(1-F" & formatstring & ")"
                Next
                ' Two rows are appended: a total and a thin separator. With 3 items RowCount
                ' becomes 5, the total at index 3 is "SUM(G1:G3)", and index 4 is the 3-pixel
                ' black row.
                .RowCount = .RowCount + 2
                .Cells(.RowCount - 2, 6).Formula = "SUM(G1:G" & .RowCount - 2 & ")"
                ' The border is drawn on the top side only, above the total.
                .Cells(.RowCount - 2, 6).Border = New FarPoint.Win.LineBorder(Color.Red, 1, False, True, False, False)
                .Rows(.RowCount - 1).Height = 3
                .Rows(.RowCount - 1).BackColor = Color.FromArgb(0, 0, 0)
            End If
        End With
    End Sub


    Private Sub FpSpread1_TextTipFetch(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.TextTipFetchEventArgs) Handles FpSpread1.TextTipFetch
        ' Only tips for cell notes are shown, read from the top sheet; all other tip requests are
        ' suppressed.
        If e.FetchCellNote = True Then
            If FpSpread1.Sheets(0).Cells(e.Row, e.Column).Note <> "" Then
                e.TipText = FpSpread1.Sheets(0).Cells(e.Row, e.Column).Note
                e.TipWidth = 100
                e.WrapText = True
                e.ShowTip = True
            End If
        Else
            e.ShowTip = False
        End If
    End Sub
  
End Class
