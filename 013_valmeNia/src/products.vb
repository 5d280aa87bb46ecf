Imports System.Data.OleDb
Imports System.Data.SqlClient

''' <summary>
''' Each method either runs inline SQL against an Access database or calls a SQL Server stored
''' procedure, as DatabaseToUse() decides. Both branches pass the filled DataSet to
''' GenerateDataTable, so callers get a DataTable from either source.
''' </summary>
Public Class Products
    Inherits bizObj

    ''' <summary>
    ''' Passed unchanged to OleDbConnection or SqlConnection, so it must use the format of the
    ''' provider that DatabaseToUse() selects.
    ''' </summary>
    Dim connectionString As String
    ''' <summary>
    ''' Working text for the Access queries. Every method assigns it before building its adapter.
    ''' </summary>
    Dim strSql As String = ""

    Public Sub New(ByVal ServerPath As String)
        connectionString = ServerPath
    End Sub

    ''' <summary>
    ''' Get the description of a single Product
    ''' </summary>
    ''' <param name="productID">productID integer</param>
    ''' <returns>Datatable</returns>
    ''' <remarks>Retrieves info from the products table
    ''' based on the productID parameter
    ''' </remarks>
    Public Function GetProduct(ByVal productID As Integer) As DataTable
        Dim DS As New DataSet
        If DatabaseToUse() = DBType.Access Then
            ' productID is an Integer, so the joined text holds only digits and a possible minus
            ' sign. An unknown ID gives zero rows, not an error.
            strSql = "Select * from Products where productID = " & productID

            Dim cn As New Data.OleDb.OleDbConnection(connectionString)
            Dim da As New Data.OleDb.OleDbDataAdapter(strSql, cn)

            'Fill the Data Set, close the connection
            Try
                ' Fill opens a closed connection itself and closes it again when done. The Close
                ' here and the one in the Catch leave it closed whichever way the block exits.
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
            Dim cmd As New Data.SqlClient.SqlCommand("product_GetProduct", cn)
            cmd.CommandType = CommandType.StoredProcedure

            'Add Parameters
            cmd.Parameters.Add("@productID", SqlDbType.Int, 4)
            cmd.Parameters("@productID").Value = productID

            ' Assigned only inside the Try. The Catch always rethrows, so the Return is reached
            ' only after the assignment.
            Dim dt As DataTable
            'fill the Dataset and disconnect...
            Try
                'Create the adapter object
                Dim da As New Data.SqlClient.SqlDataAdapter()
                ' Opened explicitly, so Fill leaves it open afterwards. The Close below and the
                ' one in the Catch are what release it.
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
    ''' Get the description of multiple Products
    ''' </summary>
    ''' <returns>Datatable</returns>
    Public Function GetProducts() As DataTable
        Dim DS As New DataSet
        If DatabaseToUse() = DBType.Access Then
            strSql = "Select * from Products"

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
            Dim cmd As New Data.SqlClient.SqlCommand("product_GetProducts", cn)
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

    ''' <summary>
    ''' Get the products based on a specific Inventory Subcategory
    ''' </summary>
    ''' <param name="subCategoryID">subCategoryID integer</param>
    ''' <returns>Datatable</returns>
    Public Function GetProductsbySubCategory(ByVal subCategoryID As Integer) As DataTable
        Dim DS As New DataSet
        If DatabaseToUse() = DBType.Access Then
            ' A subcategory with no products gives zero rows, not an error.
            strSql = "Select * from Products where subCategoryID = " & subCategoryID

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
            Dim cmd As New Data.SqlClient.SqlCommand("product_GetProductsbySubCategory", cn)
            cmd.CommandType = CommandType.StoredProcedure

            'Add Parameters
            cmd.Parameters.Add("@subCategoryID", SqlDbType.Int, 4)
            cmd.Parameters("@subCategoryID").Value = subCategoryID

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
    ''' Get the products based on a specific vendor
    ''' </summary>
    ''' <param name="vendorID">vendorID integer</param>
    ''' <returns>Datatable</returns>
    Public Function GetProductsbyVendor(ByVal vendorID As Integer) As DataTable
        Dim DS As New DataSet
        If DatabaseToUse() = DBType.Access Then
            strSql = "Select * from Products where vendorID = " & vendorID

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
            Dim cmd As New Data.SqlClient.SqlCommand("product_GetProductsbyVendorID", cn)
            cmd.CommandType = CommandType.StoredProcedure

            'Add Parameters
            cmd.Parameters.Add("@vendorID", SqlDbType.Int, 4)
            cmd.Parameters("@vendorID").Value = vendorID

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
    ''' Get the products based on a specific Inventory Subcategory and 
    ''' Vendor state and country
    ''' </summary>
    ''' <param name="subCategoryID">subCategoryID integer</param>
    ''' <param name="country">country string</param>
    ''' <param name="state">state string</param>
    ''' <returns>Datatable</returns>
    Public Function GetProductsbySubCategoryIDandRegion(ByVal subCategoryID As Integer, ByVal country As String, ByVal state As String) As DataTable
        Dim DS As New DataSet
        If DatabaseToUse() = DBType.Access Then
            strSql = "Select "
            strSql += "P.ProductID, P.ImageLink, V.Company,P.Product,P.Description, P.VintageYear, P.Price, P.QtyInStock, "
            strSql += " V.VendorID from Products as P "
            ' The join supplies Company from Vendors. The INNER JOIN leaves out products whose
            ' VendorID has no vendor row.
            strSql += "INNER JOIN Vendors as V ON V.VendorID = P.VendorID "
            strSql += "where P.subCategoryID = " & subCategoryID
            ' OLE DB ignores parameter names and binds values to the ? marks by position. The
            ' country parameter must therefore be added before the state parameter, matching this
            ' order.
            strSql += " AND V.Country = ? AND V.State = ?"

            Dim cn As New Data.OleDb.OleDbConnection(connectionString)
            Dim da As New Data.OleDb.OleDbDataAdapter(strSql, cn)
            ' Nothing becomes an empty string so the parameter always carries a value. An empty
            ' string matches only vendors whose field holds an empty string, not every vendor.
            da.SelectCommand.Parameters.AddWithValue("@country", If(country, ""))
            da.SelectCommand.Parameters.AddWithValue("@state", If(state, ""))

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
            Dim cmd As New Data.SqlClient.SqlCommand("product_GetProductsbySubCategoryIDandRegion", cn)
            cmd.CommandType = CommandType.StoredProcedure

            'Add Parameters
            cmd.Parameters.Add("@subCategoryID", SqlDbType.Int, 4)
            cmd.Parameters("@subCategoryID").Value = subCategoryID
            ' With a size of 50, a longer string is cut to its first 50 characters before it is
            ' sent.
            cmd.Parameters.Add("@country", SqlDbType.VarChar, 50)
            cmd.Parameters("@country").Value = country
            cmd.Parameters.Add("@state", SqlDbType.VarChar, 50)
            cmd.Parameters("@state").Value = state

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
