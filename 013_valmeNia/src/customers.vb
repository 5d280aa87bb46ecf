Imports System.Data.OleDb

''' <summary>
''' The customers of the order-entry program: searches, one customer, and adding or changing one.
''' Reads and writes the Access database with inline SQL.
''' </summary>
Public Class Customers
    Inherits bizObj

    ''' <summary>
    ''' Passed unchanged to OleDbConnection, so it must be an OLE DB connection string.
    ''' </summary>
    Dim connectionString As String
    Dim strSql As String = ""

    ''' <summary>
    ''' The columns AddCustomer and UpdateCustomer write, in the order of their parameters.
    ''' </summary>
    Private Shared ReadOnly Fields() As String = {"CompanyName", "ContactName", "ContactTitle", "Address", "Address2", "City", _
        "Region", "PostalCode", "Country", "Phone", "Fax", "email", "discount"}

    Public Sub New(ByVal ServerPath As String)
        connectionString = ServerPath
    End Sub

    ''' <summary>
    ''' Runs a query the caller has built and returns its rows
    ''' </summary>
    ''' <param name="sql">the complete SELECT statement</param>
    ''' <returns>Datatable</returns>
    Public Function fpRunQuery(ByVal sql As String) As DataTable
        Return Fill(New OleDbCommand(sql, New OleDbConnection(connectionString)))
    End Function

    ''' <summary>
    ''' Get one customer
    ''' </summary>
    ''' <param name="customerID">customerID integer</param>
    ''' <returns>Datatable: no row when there is no such customer</returns>
    Public Function GetCustomer(ByVal customerID As Integer) As DataTable
        strSql = "Select * from Customers where ID = ?"
        Dim cmd As New OleDbCommand(strSql, New OleDbConnection(connectionString))
        cmd.Parameters.Add("@customerID", OleDbType.Integer).Value = customerID
        Return Fill(cmd)
    End Function

    ''' <summary>
    ''' Adds a customer
    ''' </summary>
    ''' <returns>the number of rows added</returns>
    Public Function AddCustomer(ByVal company As String, ByVal contact As String, ByVal title As String, ByVal address As String, _
        ByVal address2 As String, ByVal city As String, ByVal region As String, ByVal postalCode As String, ByVal country As String, _
        ByVal phone As String, ByVal fax As String, ByVal email As String, ByVal discount As Decimal) As Integer
        strSql = "Insert Into Customers (" & String.Join(",", Fields) & ") VALUES (?,?,?,?,?,?,?,?,?,?,?,?,?)"
        Return Execute(strSql, New Object() {company, contact, title, address, address2, city, region, postalCode, country, phone, fax, email, discount})
    End Function

    ''' <summary>
    ''' Changes a customer
    ''' </summary>
    ''' <returns>the number of rows changed</returns>
    Public Function UpdateCustomer(ByVal company As String, ByVal contact As String, ByVal title As String, ByVal address As String, _
        ByVal address2 As String, ByVal city As String, ByVal region As String, ByVal postalCode As String, ByVal country As String, _
        ByVal phone As String, ByVal fax As String, ByVal email As String, ByVal discount As Decimal, ByVal customerID As Integer) As Integer
        strSql = "UPDATE Customers Set " & String.Join(" = ?, ", Fields) & " = ? where ID = ?"
        Return Execute(strSql, New Object() {company, contact, title, address, address2, city, region, postalCode, country, phone, fax, email, discount, customerID})
    End Function

    ''' <summary>
    ''' Runs a statement with its values bound in order to its ? marks.
    ''' </summary>
    Private Function Execute(ByVal sql As String, ByVal values() As Object) As Integer
        Dim cn As New OleDbConnection(connectionString)
        Dim cmd As New OleDbCommand(sql, cn)
        For Each value As Object In values
            cmd.Parameters.AddWithValue("?", If(value, DBNull.Value))
        Next
        Try
            cn.Open()
            Return cmd.ExecuteNonQuery()
        Finally
            cn.Close()
        End Try
    End Function
End Class
