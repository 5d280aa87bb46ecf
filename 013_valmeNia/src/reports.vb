Imports System.Data.OleDb
Imports System.Data.SqlClient

''' <summary>
''' Sales and receivables reports. Each method runs inline SQL on Access or a stored procedure on
''' SQL Server, as DatabaseToUse() decides.
''' </summary>
Public Class Reports
    Inherits bizObj

    Dim connectionString As String
    Dim strSql As String = ""

    Public Sub New(ByVal ServerPath As String)
        connectionString = ServerPath
    End Sub
    '*********************************************************
    'Function that gets the total amount of sales within a specified time frame
    'sorted by date
    'Returns a datatable containing the OrderDate, OrderSubtotal (amount sold), Freight( amount charged for shipping),
    'OrderTax (amount of tax charged), and the OrderTotal (total amount charged including tax and freight)
    '*********************************************************
    Public Function SalesByDate(ByVal beginDate As DateTime, ByVal endDate As DateTime) As DataTable
        Dim DS As New DataSet
        If DatabaseToUse() = DBType.Access Then
            ' BETWEEN includes both ends. If OrderDate holds a time of day, an endDate at midnight
            ' leaves out later orders that day. For example, with endDate 3/31 00:00, an order at
            ' 3/31 14:00 is not returned. A beginDate later than endDate returns no rows.
            strSql = "Select OrderDate, OrderSubtotal, Freight, OrderTax,OrderTotal from Orders " _
            & "where OrderDate between ? and ? Order By OrderDate ASC;"

            Dim cn As New Data.OleDb.OleDbConnection(connectionString)
            Dim da As New Data.OleDb.OleDbDataAdapter(strSql, cn)
            ' The ? marks are bound by position, so beginDate must be added before endDate.
            da.SelectCommand.Parameters.Add("@beginDate", OleDbType.Date).Value = beginDate
            da.SelectCommand.Parameters.Add("@endDate", OleDbType.Date).Value = endDate

            'Fill the Data Set, close the connection
            Try
                da.Fill(DS)
                cn.Close()
                da.Dispose()

            Catch ex As Exception
                cn.Close()
                Throw ex
            End Try
            Return GenerateDataTable(DS)

        Else
            '*********************************************************
            'SQL Version
            '*********************************************************
            Dim cn As New Data.SqlClient.SqlConnection(connectionString)
            Dim cmd As New Data.SqlClient.SqlCommand("reports_SalesByDate", cn)
            cmd.CommandType = CommandType.StoredProcedure

            'Add Parameters
            cmd.Parameters.Add("@beginDate", SqlDbType.DateTime)
            cmd.Parameters("@beginDate").Value = beginDate
            cmd.Parameters.Add("@enddate", SqlDbType.DateTime)
            cmd.Parameters("@enddate").Value = endDate

            Dim dt As DataTable
            'fill the Dataset and disconnect...
            Try
                'Create the adapter object
                Dim da As New Data.SqlClient.SqlDataAdapter()
                ' The explicit Open means Fill leaves the connection open, so both Close calls are
                ' needed to release it.
                cn.Open()
                da.SelectCommand = cmd
                da.Fill(DS)
                cn.Close()
                dt = GenerateDataTable(DS)
            Catch ex As Exception
                cn.Close()
                Throw ex
            End Try
            'return the completed dataset
            Return dt
        End If
        
    End Function
    '*********************************************************
    'Function that gets the total amount of sales within a specified time frame
    'sorted by Product. Returns the ProductID, Description, Unit Price, Quantity Sold, and the LineTotal
    'which the total price paid for them.
    '*********************************************************
    Public Function SalesByProduct(ByVal beginDate As DateTime, ByVal endDate As DateTime) As DataTable
        Dim DS As New DataSet
        If DatabaseToUse() = DBType.Access Then

            ' One row per order line, not summed per product. A product sold in three orders
            ' appears three times, kept together by the ORDER BY on ProductID.
            strSql = "Select OD.ProductID,OD.Description,OD.UnitPrice,OD.Quantity,OD.LineTotal "
            strSql += "from OrderDetails OD "
            ' The INNER JOIN drops order lines whose OrderNum matches no OrderID.
            strSql += "INNER JOIN Orders O on OD.OrderNum=O.OrderID "
            strSql &= "where O.OrderDate between ? and ?"
            strSql += " ORDER BY OD.ProductID"

            Dim cn As New Data.OleDb.OleDbConnection(connectionString)
            Dim da As New Data.OleDb.OleDbDataAdapter(strSql, cn)
            da.SelectCommand.Parameters.Add("@beginDate", OleDbType.Date).Value = beginDate
            da.SelectCommand.Parameters.Add("@endDate", OleDbType.Date).Value = endDate

            'Fill the Data Set, close the connection
            Try
                da.Fill(DS)
                cn.Close()
                da.Dispose()

            Catch ex As Exception
                cn.Close()
                Throw ex
            End Try
            Return GenerateDataTable(DS)
        Else
            '*********************************************************
            'SQL Version
            '*********************************************************
            Dim cn As New Data.SqlClient.SqlConnection(connectionString)
            Dim cmd As New Data.SqlClient.SqlCommand("reports_GetProductSales", cn)
            cmd.CommandType = CommandType.StoredProcedure

            'Add Parameters
            cmd.Parameters.Add("@beginDate", SqlDbType.DateTime)
            cmd.Parameters("@beginDate").Value = beginDate
            cmd.Parameters.Add("@enddate", SqlDbType.DateTime)
            cmd.Parameters("@enddate").Value = endDate

            Dim dt As DataTable
            'fill the Dataset and disconnect...
            Try
                'Create the adapter object
                Dim da As New Data.SqlClient.SqlDataAdapter()
                cn.Open()
                da.SelectCommand = cmd
                da.Fill(DS)
                cn.Close()
                dt = GenerateDataTable(DS)
            Catch ex As Exception
                cn.Close()
                Throw ex
            End Try
            'return the completed dataset
            Return dt
        End If

    End Function
    ''' <summary>
    ''' Returns every receivable still open, grouped by company, oldest order first within each
    ''' company.
    ''' </summary>
    Public Function GetOpenInvoices() As DataTable
        Dim DS As New DataSet
        If DatabaseToUse() = DBType.Access Then
            ' Access stores a true Yes/No value as -1, so this keeps only rows whose AccountOpen
            ' is true.
            strSql = "Select * from Receivables where [AccountOpen] = -1 ORDER By Company Asc,OrderDate Asc;"

            Dim cn As New Data.OleDb.OleDbConnection(connectionString)
            Dim da As New Data.OleDb.OleDbDataAdapter(strSql, cn)

            'Fill the Data Set, close the connection
            Try
                da.Fill(DS)
                cn.Close()
                da.Dispose()

            Catch ex As Exception
                cn.Close()
                Throw ex
            End Try
            Return GenerateDataTable(DS)
        Else
            Dim cn As New Data.SqlClient.SqlConnection(connectionString)
            Dim cmd As New Data.SqlClient.SqlCommand("reports_GetOpenInvoices", cn)
            cmd.CommandType = CommandType.StoredProcedure

            Dim dt As DataTable
            'fill the Dataset and disconnect...
            Try
                'Create the adapter object
                Dim da As New Data.SqlClient.SqlDataAdapter()
                cn.Open()
                da.SelectCommand = cmd
                da.Fill(DS)
                cn.Close()
                dt = GenerateDataTable(DS)
            Catch ex As Exception
                cn.Close()
                Throw ex
            End Try
            'return the completed dataset
            Return dt
        End If
    End Function
End Class
