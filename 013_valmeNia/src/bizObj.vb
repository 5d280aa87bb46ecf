Imports System.Data.OleDb

''' <summary>Which database the data classes read: the Access file, or a SQL Server database through stored procedures.</summary>
Public Enum DBType
    Access
    SqlServer
End Enum

''' <summary>
''' Base of the data classes: which database to use, the table a query filled, and money and
''' count values as the Access SQL takes them in text.
''' </summary>
Public MustInherit Class bizObj

    ''' <summary>
    ''' The database the data classes read. The program ships the Access file (fpWine.mdb), so
    ''' this is Access.
    ''' </summary>
    Protected Function DatabaseToUse() As DBType
        Return DBType.Access
    End Function

    ''' <summary>The table a query filled, or an empty table when it filled none.</summary>
    Protected Function GenerateDataTable(ByVal ds As DataSet) As DataTable
        If ds.Tables.Count = 0 Then Return New DataTable()
        Return ds.Tables(0)
    End Function

    ''' <summary>The rows an Access command selects; Fill opens and closes the connection itself.</summary>
    Protected Function Fill(ByVal cmd As OleDbCommand) As DataTable
        Dim DS As New DataSet
        Dim da As New OleDbDataAdapter(cmd)
        Try
            da.Fill(DS)
        Finally
            cmd.Connection.Close()
            da.Dispose()
        End Try
        Return GenerateDataTable(DS)
    End Function

    ''' <summary>A money value as text that Access reads whatever the culture: a point before the decimals.</summary>
    Protected Function CorrectValue(ByVal value As Decimal) As String
        Return value.ToString(Globalization.CultureInfo.InvariantCulture)
    End Function

    Protected Function CorrectValue(ByVal value As Integer) As String
        Return value.ToString(Globalization.CultureInfo.InvariantCulture)
    End Function
End Class
