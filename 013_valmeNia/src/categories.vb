Imports System.Data.OleDb

''' <summary>
''' The wine categories: the main categories and the types under each. Reads the Access database
''' with inline SQL.
''' </summary>
Public Class Categories
    Inherits bizObj

    ''' <summary>
    ''' Passed unchanged to OleDbConnection, so it must be an OLE DB connection string.
    ''' </summary>
    Dim connectionString As String
    Dim strSql As String = ""

    Public Sub New(ByVal ServerPath As String)
        connectionString = ServerPath
    End Sub

    ''' <summary>
    ''' Get the main categories
    ''' </summary>
    ''' <returns>Datatable: the category ID, then its name</returns>
    Public Function GetMainCategories() As DataTable
        strSql = "Select MainCategoryID, MainCategory from MainCategories ORDER BY MainCategoryID"
        Return Fill(New OleDbCommand(strSql, New OleDbConnection(connectionString)))
    End Function

    ''' <summary>
    ''' Get the types of one main category
    ''' </summary>
    ''' <param name="mainCategoryID">mainCategoryID integer</param>
    ''' <returns>Datatable: the type ID, its name, then its notes (never Null)</returns>
    Public Function GetSubCategories(ByVal mainCategoryID As Integer) As DataTable
        strSql = "Select SubCategoryID, SubCategory, Notes from SubCategories where MainCategoryID = ? ORDER BY SubCategoryID"
        Dim cmd As New OleDbCommand(strSql, New OleDbConnection(connectionString))
        cmd.Parameters.Add("@mainCategoryID", OleDbType.Integer).Value = mainCategoryID
        Return Fill(cmd)
    End Function
End Class
