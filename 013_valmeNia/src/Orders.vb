' Reads and writes order data in either an Access database through OLE DB or a SQL Server database
' through stored procedures, choosing the branch on every call from DatabaseToUse(). Each public
' method builds its own connection from the string given to the constructor, runs one statement or
' procedure, closes the connection and rethrows any failure after closing it. The Access branches
' send every value as a positional text parameter through AddTextParameter, and run even INSERT,
' UPDATE and DELETE statements through a data adapter's Fill. The SQL Server branches bind typed,
' named parameters instead. AddOrder returns the order number that AddLineItem, DeleteLineItem and
' GetOrder take as their key, linking Orders rows to OrderDetails rows through OrderNum.
Option Strict On
Imports System
Imports System.Data
Imports System.Data.OleDb
Imports System.Data.SqlClient

Public Class Orders : Inherits bizObj

    ''' <summary>
    ''' Passed unchanged to either OleDbConnection or SqlConnection, depending on DatabaseToUse(),
    ''' so it must be in the format of the provider that branch uses.
    ''' </summary>
    Private connectionString As String
    ''' <summary>
    ''' Scratch buffer for the Access SQL text. Each Access branch overwrites it before use and the
    ''' SQL Server branches never read it, so nothing it holds carries meaning from one call to the
    ''' next. As an instance field, it is shared by every call made on the same object.
    ''' </summary>
    Private strSql As String = ""

    ''' <summary>
    ''' Only stores the string; no connection is opened here, so a bad string surfaces on the first
    ''' method call.
    ''' </summary>
    Public Sub New(ByVal ServerPath As String)
        connectionString = ServerPath
    End Sub

    ''' <summary>
    ''' Adds one positional OLE DB parameter typed as a Unicode string. OLE DB binds '?'
    ''' placeholders by position, not by name, so the order of calls to this helper must match the
    ''' order of placeholders in the SQL text. Callers turn numbers and dates into text first, and
    ''' the database converts that text to each column's type.
    ''' </summary>
    Private Shared Sub AddTextParameter(ByVal Command As OleDbCommand, ByVal Value As String)
        Dim Param As OleDbParameter = Command.Parameters.Add("?", OleDbType.VarWChar)
        ' A Nothing argument is sent as an empty string, so an omitted field is stored as ''
        ' rather than leaving its placeholder without a value.
        If Value Is Nothing Then
            Param.Value = String.Empty
        Else
            Param.Value = Value
        End If
    End Sub

    ''' <summary>
    ''' Returns one row per employee with its ID and a display name. The Access branch builds the
    ''' query inline, while the SQL Server branch takes its columns from emp_GetEmployees. Both
    ''' results go through GenerateDataTable.
    ''' </summary>
    Public Function GetEmployees() As DataTable

        Dim MyDataSet As New DataSet()
        If DatabaseToUse() = DBType.Access Then
            ' The name parts are joined with one space, e.g. 'Ann' and 'Lee' give 'Ann Lee'. In
            ' Access SQL the + operator yields Null when either operand is Null, so a missing name
            ' part gives a Null fpName.
            strSql = "Select EmployeeID, FirstName + ' ' + LastName as fpName from Employees"
            Dim MyOleDbConnection As New OleDbConnection(connectionString)
            Dim MyOleDbDataAdapter As New OleDbDataAdapter(strSql, MyOleDbConnection)
            Try
                ' Fill opens the closed connection itself and closes it again when done, so this
                ' branch needs no explicit Open.
                MyOleDbDataAdapter.Fill(MyDataSet)
                MyOleDbConnection.Close()
                MyOleDbDataAdapter.Dispose()
            Catch Ex As Exception
                MyOleDbConnection.Close()
                Throw Ex
            End Try
            ' Reached only when Fill succeeded; on failure the exception has already left the
            ' method.
            Return GenerateDataTable(MyDataSet)
            '**** Code for SQL Server Database ****************
        Else
            Dim MyConnection As New SqlConnection(connectionString)
            Dim MyCommand As New SqlCommand("emp_GetEmployees", MyConnection)
            MyCommand.CommandType = CommandType.StoredProcedure
            Try
                Dim MyDataAdapter As New SqlDataAdapter()
                ' Unlike the Access branches, this one opens the connection before Fill, so the
                ' Close that follows is what releases it.
                MyConnection.Open()
                MyDataAdapter.SelectCommand = MyCommand
                MyDataAdapter.Fill(MyDataSet)
                MyConnection.Close()
                ' Returned from inside the Try after closing; if Fill throws, the Catch closes the
                ' connection and rethrows.
                Return GenerateDataTable(MyDataSet)
            Catch Ex As Exception
                MyConnection.Close()
                Throw Ex
            End Try
        End If
    End Function

    ''' <summary>
    ''' Inserts one order header and returns its order number. Subtotal, total, tax, amount paid and
    ''' balance are not calculated here; they are stored as passed, after CorrectValue in the Access
    ''' branch. The order date is not a parameter: the Access branch stamps today's date, and the
    ''' SQL Server branch sends no date at all.
    ''' </summary>
    Public Function AddOrder(ByVal CustomerID As Integer, ByVal SalesPerson As String, _
    ByVal ShipMethod As String, ByVal Freight As Decimal, _
    ByVal ShipCompany As String, ByVal ShipName As String, _
    ByVal ShipAddress As String, ByVal ShipAddress2 As String, ByVal ShipCity As String, _
    ByVal ShipRegion As String, ByVal ShipPostalCode As String, ByVal ShipCountry As String, _
    ByVal ShipPhone As String, ByVal BillCompany As String, ByVal BillName As String, _
    ByVal BillAddress As String, ByVal BillAddress2 As String, ByVal BillCity As String, _
    ByVal BillRegion As String, ByVal BillPostalCode As String, ByVal BillCountry As String, _
    ByVal BillPhone As String, ByVal PaymentMethod As String, ByVal PaymentNumber As String, _
    ByVal CardExpDate As String, ByVal CardholderName As String, ByVal OrderSubTotal As Decimal, _
    ByVal OrderTotal As Decimal, ByVal AmtPaid As Decimal, ByVal BalanceDue As Decimal, _
    ByVal OrderTax As Decimal) As Integer

        Dim MyDataSet As New DataSet()
        Dim orderNum As Integer
        If DatabaseToUse() = DBType.Access Then
            strSql = "Insert Into Orders ("
            ' 32 columns, matched one for one by the 32 placeholders below (four groups of eight)
            ' and by the 32 AddTextParameter calls that follow, in the same order. Adding or
            ' moving a column means changing all three together.
            strSql += "CustomerID,SalesPerson,OrderDate,ShipMethod,Freight,ShipCompany,ShipName,ShipAddress,ShipAddress2,ShipCity,ShipRegion,ShipPostalCode,ShipCountry,ShipPhone,BillCompany,BillName,BillAddress,BillAddress2,BillCity,BillRegion,BillPostalCode,BillCountry,BillPhone,PaymentMethod,PaymentNumber,CardExpDate,CardholderName,OrderSubTotal,OrderTotal,AmtPaid,BalanceDue,OrderTax"
            strSql += ") VALUES ("
            strSql += "?,?,?,?,?,?,?,?,"
            strSql += "?,?,?,?,?,?,?,?,"
            strSql += "?,?,?,?,?,?,?,?,"
            strSql += "?,?,?,?,?,?,?,?)"
            Dim MyOleDbConnection As New OleDbConnection(connectionString)
            Dim MyInsertCommand As New OleDbCommand(strSql, MyOleDbConnection)
            ' Parameter 1 of 32. CustomerID, like every number in this branch, travels as text,
            ' e.g. 42 becomes '42'.
            AddTextParameter(MyInsertCommand, CStr(CustomerID))
            AddTextParameter(MyInsertCommand, SalesPerson)
            ' Today's date with a midnight time, turned into text in the current culture's format.
            ' The database then reads that text back as a date.
            AddTextParameter(MyInsertCommand, CStr(System.DateTime.Today))
            AddTextParameter(MyInsertCommand, ShipMethod)
            ' Amounts go through CorrectValue before CStr. CStr uses the current culture, so the
            ' decimal separator in the text follows that culture.
            AddTextParameter(MyInsertCommand, CStr(CorrectValue(Freight)))
            AddTextParameter(MyInsertCommand, ShipCompany)
            AddTextParameter(MyInsertCommand, ShipName)
            AddTextParameter(MyInsertCommand, ShipAddress)
            AddTextParameter(MyInsertCommand, ShipAddress2)
            AddTextParameter(MyInsertCommand, ShipCity)
            AddTextParameter(MyInsertCommand, ShipRegion)
            AddTextParameter(MyInsertCommand, ShipPostalCode)
            AddTextParameter(MyInsertCommand, ShipCountry)
            AddTextParameter(MyInsertCommand, ShipPhone)
            AddTextParameter(MyInsertCommand, BillCompany)
            AddTextParameter(MyInsertCommand, BillName)
            AddTextParameter(MyInsertCommand, BillAddress)
            AddTextParameter(MyInsertCommand, BillAddress2)
            AddTextParameter(MyInsertCommand, BillCity)
            AddTextParameter(MyInsertCommand, BillRegion)
            AddTextParameter(MyInsertCommand, BillPostalCode)
            AddTextParameter(MyInsertCommand, BillCountry)
            AddTextParameter(MyInsertCommand, BillPhone)
            AddTextParameter(MyInsertCommand, PaymentMethod)
            AddTextParameter(MyInsertCommand, PaymentNumber)
            AddTextParameter(MyInsertCommand, CardExpDate)
            AddTextParameter(MyInsertCommand, CardholderName)
            AddTextParameter(MyInsertCommand, CStr(CorrectValue(OrderSubTotal)))
            AddTextParameter(MyInsertCommand, CStr(CorrectValue(OrderTotal)))
            AddTextParameter(MyInsertCommand, CStr(CorrectValue(AmtPaid)))
            AddTextParameter(MyInsertCommand, CStr(CorrectValue(BalanceDue)))
            AddTextParameter(MyInsertCommand, CStr(CorrectValue(OrderTax)))
            ' The adapter gets the INSERT as its select command. Fill executes it, receives no
            ' rows and leaves MyDataSet empty; this is how the branch runs a statement that
            ' returns nothing.
            Dim MyOleDbDataAdapter As New OleDbDataAdapter(MyInsertCommand)
            Try
                MyOleDbDataAdapter.Fill(MyDataSet)
            Catch Ex As Exception
                ' Closes the connection if Fill failed partway and rethrows, so the ID lookup
                ' below never runs after a failed insert.
                MyOleDbConnection.Close()
                Throw Ex
            End Try
            Try
                ' Fill closed the connection again, so it has to be reopened for the follow-up
                ' query.
                MyOleDbConnection.Open()
                Dim MyOleDbCommand As New OleDbCommand(strSql, MyOleDbConnection)
                ' The command is built with the INSERT text only to construct it; CommandText is
                ' replaced before it runs. The largest OrderID present after the insert is taken
                ' as the new order's number, so the result matches the new order only when that
                ' row carries the highest OrderID.
                MyOleDbCommand.CommandText = "SELECT MAX(OrderID) FROM Orders"
                orderNum = CInt(MyOleDbCommand.ExecuteScalar())
            Catch Ex As Exception
                MyOleDbConnection.Close()
                Throw Ex
            End Try
            ' Normal path: closes the reopened connection and disposes the adapter before
            ' returning the number.
            MyOleDbConnection.Close()
            MyOleDbDataAdapter.Dispose()
            Return orderNum

            '**** Code for SQL Server Database ****************
        Else
            Dim MyConnection As New SqlConnection(connectionString)
            ' order_AddOrder receives the same values as the Access INSERT, except the order date,
            ' and reports the new ID through @OrderID.
            Dim MyCommand As New SqlCommand("order_AddOrder", MyConnection)
            MyCommand.CommandType = CommandType.StoredProcedure

            ' Parameters are bound by name here, so their order matters only for the index used to
            ' read @OrderID back below.
            MyCommand.Parameters.Add("@customerid", SqlDbType.Int, 4)
            MyCommand.Parameters("@customerid").Value = CustomerID
            MyCommand.Parameters.Add("@SalesPerson", SqlDbType.NVarChar, 150)
            MyCommand.Parameters("@SalesPerson").Value = SalesPerson
            MyCommand.Parameters.Add("@ShipMethod", SqlDbType.NVarChar, 150)
            MyCommand.Parameters("@ShipMethod").Value = ShipMethod
            ' Money parameters take the Decimal directly, with no CorrectValue step and no text
            ' conversion.
            MyCommand.Parameters.Add("@Freight", SqlDbType.Money)
            MyCommand.Parameters("@Freight").Value = Freight
            MyCommand.Parameters.Add("@ShipCompany", SqlDbType.NVarChar, 150)
            MyCommand.Parameters("@ShipCompany").Value = ShipCompany
            MyCommand.Parameters.Add("@ShipName", SqlDbType.NVarChar, 150)
            MyCommand.Parameters("@ShipName").Value = ShipName
            MyCommand.Parameters.Add("@ShipAddress", SqlDbType.NVarChar, 150)
            MyCommand.Parameters("@ShipAddress").Value = ShipAddress
            MyCommand.Parameters.Add("@ShipAddress2", SqlDbType.NVarChar, 150)
            MyCommand.Parameters("@ShipAddress2").Value = ShipAddress2
            MyCommand.Parameters.Add("@ShipCity", SqlDbType.NVarChar, 150)
            MyCommand.Parameters("@ShipCity").Value = ShipCity
            MyCommand.Parameters.Add("@ShipRegion", SqlDbType.NVarChar, 150)
            MyCommand.Parameters("@ShipRegion").Value = ShipRegion
            MyCommand.Parameters.Add("@ShipPostalCode", SqlDbType.NVarChar, 150)
            MyCommand.Parameters("@ShipPostalCode").Value = ShipPostalCode
            MyCommand.Parameters.Add("@ShipCountry", SqlDbType.NVarChar, 150)
            MyCommand.Parameters("@ShipCountry").Value = ShipCountry
            MyCommand.Parameters.Add("@ShipPhone", SqlDbType.NVarChar, 150)
            MyCommand.Parameters("@ShipPhone").Value = ShipPhone
            MyCommand.Parameters.Add("@BillCompany", SqlDbType.NVarChar, 150)
            MyCommand.Parameters("@BillCompany").Value = BillCompany
            MyCommand.Parameters.Add("@BillName", SqlDbType.NVarChar, 150)
            MyCommand.Parameters("@BillName").Value = BillName
            MyCommand.Parameters.Add("@BillAddress", SqlDbType.NVarChar, 150)
            MyCommand.Parameters("@BillAddress").Value = BillAddress
            MyCommand.Parameters.Add("@BillAddress2", SqlDbType.NVarChar, 150)
            MyCommand.Parameters("@BillAddress2").Value = BillAddress2
            MyCommand.Parameters.Add("@BillCity", SqlDbType.NVarChar, 150)
            MyCommand.Parameters("@BillCity").Value = BillCity
            MyCommand.Parameters.Add("@BillRegion", SqlDbType.NVarChar, 150)
            MyCommand.Parameters("@BillRegion").Value = BillRegion
            MyCommand.Parameters.Add("@BillPostalCode", SqlDbType.NVarChar, 150)
            MyCommand.Parameters("@BillPostalCode").Value = BillPostalCode
            MyCommand.Parameters.Add("@BillCountry", SqlDbType.NVarChar, 150)
            MyCommand.Parameters("@BillCountry").Value = BillCountry
            MyCommand.Parameters.Add("@BillPhone", SqlDbType.NVarChar, 150)
            MyCommand.Parameters("@BillPhone").Value = BillPhone
            MyCommand.Parameters.Add("@PaymentMethod", SqlDbType.NVarChar, 150)
            MyCommand.Parameters("@PaymentMethod").Value = PaymentMethod
            MyCommand.Parameters.Add("@PaymentNumber", SqlDbType.NVarChar, 150)
            MyCommand.Parameters("@PaymentNumber").Value = PaymentNumber
            MyCommand.Parameters.Add("@CardExpDate", SqlDbType.NVarChar, 150)
            MyCommand.Parameters("@CardExpDate").Value = CardExpDate
            MyCommand.Parameters.Add("@CardholderName", SqlDbType.NVarChar, 150)
            MyCommand.Parameters("@CardholderName").Value = CardholderName
            MyCommand.Parameters.Add("@OrderSubTotal", SqlDbType.Money)
            MyCommand.Parameters("@OrderSubTotal").Value = OrderSubTotal
            MyCommand.Parameters.Add("@OrderTotal", SqlDbType.Money)
            MyCommand.Parameters("@OrderTotal").Value = OrderTotal
            MyCommand.Parameters.Add("@AmtPaid", SqlDbType.Money)
            MyCommand.Parameters("@AmtPaid").Value = AmtPaid
            MyCommand.Parameters.Add("@BalanceDue", SqlDbType.Money)
            MyCommand.Parameters("@BalanceDue").Value = BalanceDue
            MyCommand.Parameters.Add("@OrderTax", SqlDbType.Money)
            MyCommand.Parameters("@OrderTax").Value = OrderTax
            ' Parameters whose data returns from database
            MyCommand.Parameters.Add("@OrderID", SqlDbType.Int, 4)
            ' Added last, so it sits at index 31, after the 31 input parameters at indices 0 to
            ' 30.
            MyCommand.Parameters("@OrderID").Direction = ParameterDirection.Output

            Try
                ' Open connection
                MyConnection.Open()
                ' Execute query
                Dim RetVal As Integer = MyCommand.ExecuteNonQuery()
                ' Reads @OrderID by position: 31 inputs come first, so index 31 is the output
                ' parameter. Any parameter added before it means changing this index. The output
                ' value exists only after ExecuteNonQuery returns, and CInt throws if the
                ' procedure left it Null.
                orderNum = CInt(MyCommand.Parameters(31).Value)
                ' Close connection
                MyConnection.Close()
                ' Return the order ID
                Return orderNum
            Catch Ex As Exception
                MyConnection.Close()
                Throw Ex
            End Try
        End If
    End Function

    ''' <summary>
    ''' Overwrites every editable field of one order identified by OrderID; CustomerID and the order
    ''' date are not touched. The return value differs by branch: Access returns OrderID itself, and
    ''' SQL Server returns the rows-affected count from ExecuteNonQuery, so callers cannot read it
    ''' the same way in both cases.
    ''' </summary>
    Public Function UpdateOrder(ByVal OrderID As Integer, ByVal SalesPerson As String, _
      ByVal ShipMethod As String, ByVal Freight As Decimal, _
      ByVal ShipCompany As String, ByVal ShipName As String, _
      ByVal ShipAddress As String, ByVal ShipAddress2 As String, ByVal ShipCity As String, _
      ByVal ShipRegion As String, ByVal ShipPostalCode As String, ByVal ShipCountry As String, _
      ByVal ShipPhone As String, ByVal BillCompany As String, ByVal BillName As String, _
      ByVal BillAddress As String, ByVal BillAddress2 As String, ByVal BillCity As String, _
      ByVal BillRegion As String, ByVal BillPostalCode As String, ByVal BillCountry As String, _
      ByVal BillPhone As String, ByVal PaymentMethod As String, ByVal PaymentNumber As String, _
      ByVal CardExpDate As String, ByVal CardholderName As String, ByVal OrderSubTotal As Decimal, _
      ByVal OrderTotal As Decimal, ByVal AmtPaid As Decimal, ByVal BalanceDue As Decimal, _
      ByVal OrderTax As Decimal) As Integer

        Dim MyDataSet As New DataSet()
        If DatabaseToUse() = DBType.Access Then
            strSql = "UPDATE Orders Set "
            strSql = strSql & "SalesPerson = ?,"
            strSql = strSql & "ShipMethod = ?,"
            strSql = strSql & "Freight = ?,"
            strSql = strSql & "ShipCompany = ?,"
            strSql = strSql & "ShipName = ?,"
            strSql = strSql & "ShipAddress = ?,"
            strSql = strSql & "ShipAddress2 = ?,"
            strSql = strSql & "ShipCity = ?,"
            strSql = strSql & "ShipRegion = ?,"
            strSql = strSql & "ShipPostalCode = ?,"
            strSql = strSql & "ShipCountry = ?,"
            strSql = strSql & "ShipPhone = ?,"
            strSql = strSql & "BillCompany = ?,"
            strSql = strSql & "BillName = ?,"
            strSql = strSql & "BillAddress = ?,"
            strSql = strSql & "BillAddress2 = ?,"
            strSql = strSql & "BillCity = ?,"
            strSql = strSql & "BillRegion = ?,"
            strSql = strSql & "BillPostalCode = ?,"
            strSql = strSql & "BillCountry = ?,"
            strSql = strSql & "BillPhone = ?,"
            strSql = strSql & "PaymentMethod = ?,"
            strSql = strSql & "PaymentNumber = ?,"
            strSql = strSql & "CardExpDate = ?,"
            strSql = strSql & "CardholderName = ?,"
            strSql = strSql & "OrderSubTotal = ?,"
            strSql = strSql & "OrderTotal = ?,"
            strSql = strSql & "AmtPaid = ?,"
            strSql = strSql & "BalanceDue = ?,"
            strSql = strSql & "OrderTax = ?"
            ' OrderID is an Integer, so it is appended as plain digits rather than bound as a
            ' parameter, e.g. 58 ends the statement with 'where OrderID = 58'. It is the only
            ' value here not passed through AddTextParameter.
            strSql = strSql & " where OrderID = " & CStr(OrderID)

            Dim MyOleDbConnection As New OleDbConnection(connectionString)
            Dim MyUpdateCommand As New OleDbCommand(strSql, MyOleDbConnection)
            ' 30 parameters, starting at SalesPerson, in the same order as the 30 placeholders in
            ' the SET list above.
            AddTextParameter(MyUpdateCommand, SalesPerson)
            AddTextParameter(MyUpdateCommand, ShipMethod)
            AddTextParameter(MyUpdateCommand, CStr(CorrectValue(Freight)))
            AddTextParameter(MyUpdateCommand, ShipCompany)
            AddTextParameter(MyUpdateCommand, ShipName)
            AddTextParameter(MyUpdateCommand, ShipAddress)
            AddTextParameter(MyUpdateCommand, ShipAddress2)
            AddTextParameter(MyUpdateCommand, ShipCity)
            AddTextParameter(MyUpdateCommand, ShipRegion)
            AddTextParameter(MyUpdateCommand, ShipPostalCode)
            AddTextParameter(MyUpdateCommand, ShipCountry)
            AddTextParameter(MyUpdateCommand, ShipPhone)
            AddTextParameter(MyUpdateCommand, BillCompany)
            AddTextParameter(MyUpdateCommand, BillName)
            AddTextParameter(MyUpdateCommand, BillAddress)
            AddTextParameter(MyUpdateCommand, BillAddress2)
            AddTextParameter(MyUpdateCommand, BillCity)
            AddTextParameter(MyUpdateCommand, BillRegion)
            AddTextParameter(MyUpdateCommand, BillPostalCode)
            AddTextParameter(MyUpdateCommand, BillCountry)
            AddTextParameter(MyUpdateCommand, BillPhone)
            AddTextParameter(MyUpdateCommand, PaymentMethod)
            AddTextParameter(MyUpdateCommand, PaymentNumber)
            AddTextParameter(MyUpdateCommand, CardExpDate)
            AddTextParameter(MyUpdateCommand, CardholderName)
            AddTextParameter(MyUpdateCommand, CStr(CorrectValue(OrderSubTotal)))
            AddTextParameter(MyUpdateCommand, CStr(CorrectValue(OrderTotal)))
            AddTextParameter(MyUpdateCommand, CStr(CorrectValue(AmtPaid)))
            AddTextParameter(MyUpdateCommand, CStr(CorrectValue(BalanceDue)))
            AddTextParameter(MyUpdateCommand, CStr(CorrectValue(OrderTax)))
            Dim MyOleDbDataAdapter As New OleDbDataAdapter(MyUpdateCommand)
            Try
                ' Fill runs the UPDATE just as AddOrder runs its INSERT. If no row has the given
                ' OrderID, nothing changes and no error is raised, because the affected count is
                ' never examined.
                MyOleDbDataAdapter.Fill(MyDataSet)
                MyOleDbConnection.Close()
                MyOleDbDataAdapter.Dispose()
            Catch Ex As Exception
                MyOleDbConnection.Close()
                Throw Ex
            End Try
            ' Returns the input OrderID whether or not a row matched.
            Return OrderID
            '**** Code for SQL Server Database ****************
        Else
            Dim MyConnection As New SqlConnection(connectionString)
            Dim MyCommand As New SqlCommand("order_UpdateOrder", MyConnection)
            MyCommand.CommandType = CommandType.StoredProcedure

            ' @Orderid selects the row to update; the remaining parameters mirror the Access SET
            ' list.
            MyCommand.Parameters.Add("@Orderid", SqlDbType.Int, 4)
            MyCommand.Parameters("@Orderid").Value = OrderID
            MyCommand.Parameters.Add("@SalesPerson", SqlDbType.NVarChar, 150)
            MyCommand.Parameters("@SalesPerson").Value = SalesPerson
            MyCommand.Parameters.Add("@ShipMethod", SqlDbType.NVarChar, 150)
            MyCommand.Parameters("@ShipMethod").Value = ShipMethod
            MyCommand.Parameters.Add("@Freight", SqlDbType.Money)
            MyCommand.Parameters("@Freight").Value = Freight
            MyCommand.Parameters.Add("@ShipCompany", SqlDbType.NVarChar, 150)
            MyCommand.Parameters("@ShipCompany").Value = ShipCompany
            MyCommand.Parameters.Add("@ShipName", SqlDbType.NVarChar, 150)
            MyCommand.Parameters("@ShipName").Value = ShipName
            MyCommand.Parameters.Add("@ShipAddress", SqlDbType.NVarChar, 150)
            MyCommand.Parameters("@ShipAddress").Value = ShipAddress
            MyCommand.Parameters.Add("@ShipAddress2", SqlDbType.NVarChar, 150)
            MyCommand.Parameters("@ShipAddress2").Value = ShipAddress2
            MyCommand.Parameters.Add("@ShipCity", SqlDbType.NVarChar, 150)
            MyCommand.Parameters("@ShipCity").Value = ShipCity
            MyCommand.Parameters.Add("@ShipRegion", SqlDbType.NVarChar, 150)
            MyCommand.Parameters("@ShipRegion").Value = ShipRegion
            MyCommand.Parameters.Add("@ShipPostalCode", SqlDbType.NVarChar, 150)
            MyCommand.Parameters("@ShipPostalCode").Value = ShipPostalCode
            MyCommand.Parameters.Add("@ShipCountry", SqlDbType.NVarChar, 150)
            MyCommand.Parameters("@ShipCountry").Value = ShipCountry
            MyCommand.Parameters.Add("@ShipPhone", SqlDbType.NVarChar, 150)
            MyCommand.Parameters("@ShipPhone").Value = ShipPhone
            MyCommand.Parameters.Add("@BillCompany", SqlDbType.NVarChar, 150)
            MyCommand.Parameters("@BillCompany").Value = BillCompany
            MyCommand.Parameters.Add("@BillName", SqlDbType.NVarChar, 150)
            MyCommand.Parameters("@BillName").Value = BillName
            MyCommand.Parameters.Add("@BillAddress", SqlDbType.NVarChar, 150)
            MyCommand.Parameters("@BillAddress").Value = BillAddress
            MyCommand.Parameters.Add("@BillAddress2", SqlDbType.NVarChar, 150)
            MyCommand.Parameters("@BillAddress2").Value = BillAddress2
            MyCommand.Parameters.Add("@BillCity", SqlDbType.NVarChar, 150)
            MyCommand.Parameters("@BillCity").Value = BillCity
            MyCommand.Parameters.Add("@BillRegion", SqlDbType.NVarChar, 150)
            MyCommand.Parameters("@BillRegion").Value = BillRegion
            MyCommand.Parameters.Add("@BillPostalCode", SqlDbType.NVarChar, 150)
            MyCommand.Parameters("@BillPostalCode").Value = BillPostalCode
            MyCommand.Parameters.Add("@BillCountry", SqlDbType.NVarChar, 150)
            MyCommand.Parameters("@BillCountry").Value = BillCountry
            MyCommand.Parameters.Add("@BillPhone", SqlDbType.NVarChar, 150)
            MyCommand.Parameters("@BillPhone").Value = BillPhone
            MyCommand.Parameters.Add("@PaymentMethod", SqlDbType.NVarChar, 150)
            MyCommand.Parameters("@PaymentMethod").Value = PaymentMethod
            MyCommand.Parameters.Add("@PaymentNumber", SqlDbType.NVarChar, 150)
            MyCommand.Parameters("@PaymentNumber").Value = PaymentNumber
            MyCommand.Parameters.Add("@CardExpDate", SqlDbType.NVarChar, 150)
            MyCommand.Parameters("@CardExpDate").Value = CardExpDate
            MyCommand.Parameters.Add("@CardholderName", SqlDbType.NVarChar, 150)
            MyCommand.Parameters("@CardholderName").Value = CardholderName
            MyCommand.Parameters.Add("@OrderSubTotal", SqlDbType.Money)
            MyCommand.Parameters("@OrderSubTotal").Value = OrderSubTotal
            MyCommand.Parameters.Add("@OrderTotal", SqlDbType.Money)
            MyCommand.Parameters("@OrderTotal").Value = OrderTotal
            MyCommand.Parameters.Add("@AmtPaid", SqlDbType.Money)
            MyCommand.Parameters("@AmtPaid").Value = AmtPaid
            MyCommand.Parameters.Add("@BalanceDue", SqlDbType.Money)
            MyCommand.Parameters("@BalanceDue").Value = BalanceDue
            MyCommand.Parameters.Add("@OrderTax", SqlDbType.Money)
            MyCommand.Parameters("@OrderTax").Value = OrderTax
            ' RetVal is the rows-affected count from ExecuteNonQuery. It is -1 if the procedure
            ' turns row counts off with SET NOCOUNT ON.
            Try
                ' Open connection
                MyConnection.Open()
                ' Execute query
                Dim RetVal As Integer = MyCommand.ExecuteNonQuery()
                ' Close connection
                MyConnection.Close()
                ' Return the number of rows affected
                Return RetVal
            Catch Ex As Exception
                MyConnection.Close()
                Throw Ex
            End Try
        End If
    End Function

    ''' <summary>
    ''' Inserts one OrderDetails row under an order number returned by AddOrder; GetOrder joins on
    ''' this number. Access returns OrderNum and SQL Server the rows-affected count. LineTotal is
    ''' stored as passed and is not checked against UnitPrice, Quantity and Discount.
    ''' </summary>
    Public Function AddLineItem(ByVal OrderNum As Integer, ByVal ProductID As Integer, _
     ByVal Description As String, ByVal UnitPrice As Decimal, _
     ByVal LineTotal As Decimal, ByVal Quantity As Integer, ByVal Discount As Decimal) As Integer
        Dim MyDataSet As New DataSet()
        If DatabaseToUse() = DBType.Access Then
            strSql = "Insert Into OrderDetails ("
            strSql += "OrderNum,ProductID,Description,UnitPrice,LineTotal,Quantity,Discount"
            strSql += ") VALUES ("
            ' Seven placeholders for the seven listed columns, bound in that order by the calls
            ' below.
            strSql += "?,?,?,?,?,?,?)"
            Dim MyOleDbConnection As New OleDbConnection(connectionString)
            Dim MyInsertCommand As New OleDbCommand(strSql, MyOleDbConnection)
            AddTextParameter(MyInsertCommand, CStr(OrderNum))
            ' ProductID and Quantity go through CorrectValue like the money values, while OrderNum
            ' above does not.
            AddTextParameter(MyInsertCommand, CStr(CorrectValue(ProductID)))
            AddTextParameter(MyInsertCommand, Description)
            AddTextParameter(MyInsertCommand, CStr(CorrectValue(UnitPrice)))
            AddTextParameter(MyInsertCommand, CStr(CorrectValue(LineTotal)))
            AddTextParameter(MyInsertCommand, CStr(CorrectValue(Quantity)))
            AddTextParameter(MyInsertCommand, CStr(CorrectValue(Discount)))
            Dim MyOleDbDataAdapter As New OleDbDataAdapter(MyInsertCommand)
            Try
                ' As in the other Access writes, Fill executes the INSERT and returns no rows.
                MyOleDbDataAdapter.Fill(MyDataSet)
                MyOleDbConnection.Close()
                MyOleDbDataAdapter.Dispose()
            Catch Ex As Exception
                MyOleDbConnection.Close()
                Throw Ex
            End Try
            ' Returns the input order number, not a count of inserted rows.
            Return OrderNum
            '**** Code for SQL Server Database ****************
        Else
            Dim MyConnection As New SqlConnection(connectionString)
            Dim MyCommand As New SqlCommand("order_AddLineItem", MyConnection)
            MyCommand.CommandType = CommandType.StoredProcedure

            MyCommand.Parameters.Add("@OrderNum", SqlDbType.Int, 4)
            MyCommand.Parameters("@OrderNum").Value = OrderNum
            MyCommand.Parameters.Add("@ProductID", SqlDbType.Int, 4)
            MyCommand.Parameters("@ProductID").Value = ProductID
            MyCommand.Parameters.Add("@Description", SqlDbType.NVarChar, 255)
            MyCommand.Parameters("@Description").Value = Description
            MyCommand.Parameters.Add("@UnitPrice", SqlDbType.Money)
            MyCommand.Parameters("@UnitPrice").Value = UnitPrice
            MyCommand.Parameters.Add("@LineTotal", SqlDbType.Money)
            MyCommand.Parameters("@LineTotal").Value = LineTotal
            MyCommand.Parameters.Add("@Quantity", SqlDbType.Int, 4)
            MyCommand.Parameters("@Quantity").Value = Quantity
            ' Declared Real, a single-precision type, while the argument is a Decimal, so a
            ' discount such as 0.15 is converted to single precision when sent.
            MyCommand.Parameters.Add("@Discount", SqlDbType.Real)
            MyCommand.Parameters("@Discount").Value = Discount
            Try
                ' Open connection
                MyConnection.Open()
                ' Execute query
                Dim RetVal As Integer = MyCommand.ExecuteNonQuery()
                ' Close connection
                MyConnection.Close()
                ' Return the number of rows affected
                Return RetVal
            Catch Ex As Exception
                MyConnection.Close()
                Throw Ex
            End Try
        End If
    End Function

    ''' <summary>
    ''' Removes all detail rows of one order, since it takes only the order number. An order with no
    ''' details deletes nothing and still succeeds. Access returns OrderNum and SQL Server the
    ''' rows-affected count, e.g. 3 for an order with three items when the procedure reports counts.
    ''' </summary>
    Public Function DeleteLineItem(ByVal OrderNum As Integer) As Integer
        Dim MyDataSet As New DataSet()
        If DatabaseToUse() = DBType.Access Then
            ' OrderNum is an Integer, so concatenation yields only digits, e.g. 'where OrderNum =
            ' 58'.
            strSql = "DELETE  from OrderDetails where OrderNum = " & CStr(OrderNum)
            Dim MyOleDbConnection As New OleDbConnection(connectionString)
            ' The DELETE text is given to the adapter as a select command and executed by Fill
            ' below.
            Dim MyOleDbDataAdapter As New OleDbDataAdapter(strSql, MyOleDbConnection)
            Try
                MyOleDbDataAdapter.Fill(MyDataSet)
                MyOleDbConnection.Close()
                MyOleDbDataAdapter.Dispose()
            Catch Ex As Exception
                MyOleDbConnection.Close()
                Throw Ex
            End Try
            Return OrderNum
            '**** Code for SQL Server Database ****************
        Else
            Dim MyConnection As New SqlConnection(connectionString)
            ' The procedure name is plural, and @OrderNum is its only input.
            Dim MyCommand As New SqlCommand("order_DeleteLineItems", MyConnection)
            MyCommand.CommandType = CommandType.StoredProcedure
            MyCommand.Parameters.Add("@OrderNum", SqlDbType.Int, 4)
            MyCommand.Parameters("@OrderNum").Value = OrderNum
            Try
                ' Open connection
                MyConnection.Open()
                ' Execute query
                Dim RetVal As Integer = MyCommand.ExecuteNonQuery()
                ' Close connection
                MyConnection.Close()
                ' Return the number of rows affected
                Return RetVal
            Catch Ex As Exception
                MyConnection.Close()
                Throw Ex
            End Try
        End If
    End Function

    ''' <summary>
    ''' Returns the order header joined with its line items: one row per item, with the header
    ''' columns repeated on each. In the Access branch the inner join means an order with no detail
    ''' rows yields an empty table even though the order exists.
    ''' </summary>
    Public Function GetOrder(ByVal OrderNum As Integer) As DataTable
        Dim MyDataSet As New DataSet()
        If DatabaseToUse() = DBType.Access Then
            ' Select * over both tables returns the columns of Orders and OrderDetails side by
            ' side. OrderID from Orders and OrderNum from OrderDetails hold the same value in
            ' every row.
            strSql = "Select * " & _
              "from Orders as ORD INNER JOIN OrderDetails as ORDDET on ORD.orderid=ORDDET.ordernum" & _
                " where OrderID= " & CStr(OrderNum)
            Dim MyOleDbConnection As New OleDbConnection(connectionString)
            Dim MyOleDbDataAdapter As New OleDbDataAdapter(strSql, MyOleDbConnection)
            Try
                MyOleDbDataAdapter.Fill(MyDataSet)
                MyOleDbConnection.Close()
                MyOleDbDataAdapter.Dispose()
            Catch Ex As Exception
                MyOleDbConnection.Close()
                Throw Ex
            End Try
            ' The filled DataSet goes through GenerateDataTable to produce the single DataTable
            ' returned, as in the SQL Server branch.
            Return GenerateDataTable(MyDataSet)
            '**** Code for SQL Server Database ****************
        Else
            Dim MyConnection As New SqlConnection(connectionString)
            Dim MyCommand As New SqlCommand("order_GetOrder", MyConnection)
            MyCommand.CommandType = CommandType.StoredProcedure
            ' Only the order number is sent; the rows and columns returned are whatever
            ' order_GetOrder selects.
            MyCommand.Parameters.Add("@OrderNum", SqlDbType.Int, 4)
            MyCommand.Parameters("@OrderNum").Value = OrderNum
            Try
                Dim MyDataAdapter As New SqlDataAdapter()
                MyConnection.Open()
                MyDataAdapter.SelectCommand = MyCommand
                MyDataAdapter.Fill(MyDataSet)
                MyConnection.Close()
                Return GenerateDataTable(MyDataSet)
            Catch Ex As Exception
                MyConnection.Close()
                Throw Ex
            End Try
        End If
    End Function

End Class
