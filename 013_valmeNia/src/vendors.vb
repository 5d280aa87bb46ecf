Imports System.Data.OleDb
Imports System.Data.SqlClient

''' <summary>
''' Vendor lists and vendor regions. Each method reads from Access with inline SQL or from SQL
''' Server stored procedures, as DatabaseToUse() decides.
''' </summary>
Public Class Vendors
    Inherits bizObj

    ''' <summary>
    ''' Used as-is by OleDbConnection or SqlConnection, so it must match the provider
    ''' DatabaseToUse() selects.
    ''' </summary>
    Dim connectionString As String
    Dim strSql As String = ""

    Public Sub New(ByVal ServerPath As String)
        connectionString = ServerPath
    End Sub

    ''' <summary>
    ''' Get a list of vendors
    ''' </summary>
    ''' <returns>Datatable</returns>
    Public Function GetVendors() As DataTable
        Dim DS As New DataSet
        If DatabaseToUse() = DBType.Access Then
            strSql = "Select * from Vendors"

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
            'SQL Version
            Dim cn As New Data.SqlClient.SqlConnection(connectionString)
            Dim cmd As New Data.SqlClient.SqlCommand("vendor_GetVendors", cn)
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
    ''' Get the data for a specific vendor
    ''' </summary>
    ''' <param name="vendorID">vendorID Integer</param>
    ''' <returns>Datatable</returns>
    Public Function GetVendor(ByVal vendorID As Integer) As DataTable
        Dim DS As New DataSet
        If DatabaseToUse() = DBType.Access Then
            ' vendorID is an Integer, so the joined text holds only digits and a possible minus
            ' sign. An unknown ID returns zero rows, not an error.
            strSql = "Select * from Vendors where vendorID = " & vendorID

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
            'SQL Version
            Dim cn As New Data.SqlClient.SqlConnection(connectionString)
            Dim cmd As New Data.SqlClient.SqlCommand("vendor_GetVendor", cn)
            cmd.CommandType = CommandType.StoredProcedure

            'Add Parameters
            cmd.Parameters.Add("@vendorID", SqlDbType.Int, 4)
            cmd.Parameters("@vendorID").Value = vendorID

            Dim dt As DataTable
            'fill the Dataset and disconnect...
            Try
                'Create the adapter object
                Dim da As New Data.SqlClient.SqlDataAdapter()
                ' Opened explicitly, so Fill leaves it open. The Close below and the one in the
                ' Catch release it.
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
    ''' Get the list of state and country of vendors 
    ''' based on the subcategoryID 
    ''' </summary>
    ''' <param name="subCategoryID">subCategoryID integer</param>
    ''' <returns>Datatable</returns>
    ''' <remarks>Ex. - All wine suppliers in France, wine suppliers in Texas
    ''' </remarks>
    Public Function GetRegionbySubCategoryID(ByVal subCategoryID As Integer) As DataTable
        Dim DS As New DataSet
        If DatabaseToUse() = DBType.Access Then
            ' DISTINCT yields one row per Country and State pair, however many products match. For
            ' example, two Texas vendors with five wines in the subcategory give a single Texas
            ' row. The INNER JOIN leaves out vendors with no product in the subcategory.
            strSql = "Select DISTINCT  V.Country, V.State from Vendors as V " _
                   & "INNER JOIN Products as P ON P.VendorID = V.VendorID " _
                   & "where P.subCategoryID = " & subCategoryID _
                   & " ORDER BY V.Country ASC, V.State ASC;"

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
            'SQL Version
            Dim cn As New Data.SqlClient.SqlConnection(connectionString)
            Dim cmd As New Data.SqlClient.SqlCommand("vendor_GetRegionbySubCategoryID", cn)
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
End Class
