' Demonstrates the spreadsheet control's IDataSourceSupport interface from a set of menu handlers.
' Most handlers build the same two-column, two-row DataTable, bind it to the active sheet's data
' model and then either query one model-to-data mapping or set the column mapping by hand, writing
' any result to Label1. Each handler builds and binds its own table, so the demos can run in any
' order, and one handler resets the display between them. The last handler fills a DataSet with
' two tables from an Access database, whose folder comes from the registry, and binds one of them.
Imports System
Imports System.Windows.Forms
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.Model
Imports Microsoft.Win32
Imports System.Data
Imports System.Data.OleDb
Public Class IDSSForm

    Public Sub New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Builds the database path from a folder stored in the registry, falling back to a fixed
    ''' folder on the current drive when the key is missing. The file name is appended directly, so
    ''' the folder value must end with a backslash. If the key exists but the value does not,
    ''' GetValue returns Nothing and &amp; treats it as empty, leaving just the file name, which
    ''' resolves against the working directory.
    ''' </summary>
    Private Function GetDBPath() As String
        Dim key As RegistryKey
        Dim path As String
        key = Microsoft.Win32.Registry.ClassesRoot.OpenSubKey("FarPoint.Win.Spread\Common")
        If (Not IsNothing(key)) Then
            path = key.GetValue("v52005")
            key.Close()
        Else
            path = "\Program Files\FarPoint Technologies\Spread.WinForms.5.dotNet20\Common\"
        End If
        path = path & "Patients2000.mdb"
        Return path
    End Function
    Private Sub MenuItem3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem3.Click
        ' Resetting the spreadsheet and clearing the label and list box returns the form to its
        ' starting display before another demo is run.
        FpSpread1.Reset()
        Label1.Text = ""
        ListBox1.Items.Clear()
    End Sub

    Private Sub MenuItem4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem4.Click
        Dim columnNum As Integer
        Dim iDSS As IDataSourceSupport
        Dim table As DataTable = New DataTable("Testing")
        table.Columns.Add("Number")
        table.Columns.Add("Letter")

        table.Rows.Add(New Object() {"1", "One"})
        table.Rows.Add(New Object() {"2", "Two"})

        ' The interface is taken from the active sheet's data model. The queries below run only
        ' after the table is bound, so the model has columns and rows to map.
        iDSS = FpSpread1.ActiveSheet.Models.Data
        FpSpread1.DataSource = table

        ' Column 1 is the second model column. With columns generated in table order, that is the
        ' "Letter" column, and the label shows which data column backs it.
        columnNum = iDSS.GetDataColumnFromModelColumn(1)
        Label1.Text = "The data source column index is " + columnNum.ToString()
    End Sub

    Private Sub MenuItem5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem5.Click
        Dim columnStr As String
        Dim iDSS As IDataSourceSupport
        Dim table As DataTable = New DataTable("Testing")
        table.Columns.Add("Number")
        table.Columns.Add("Letter")

        table.Rows.Add(New Object() {"1", "One"})
        table.Rows.Add(New Object() {"2", "Two"})

        iDSS = FpSpread1.ActiveSheet.Models.Data
        FpSpread1.DataSource = table

        ' Reports the name of the data column behind model column 1, not its index.
        columnStr = iDSS.GetDataColumnName(1)
        Label1.Text = "The name of the column is " + columnStr
    End Sub

    Private Sub MenuItem6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem6.Click
        Dim rowNum As Integer
        Dim iDSS As IDataSourceSupport
        Dim table As DataTable = New DataTable("Testing")
        table.Columns.Add("Number")
        table.Columns.Add("Letter")

        table.Rows.Add(New Object() {"1", "One"})
        table.Rows.Add(New Object() {"2", "Two"})

        iDSS = FpSpread1.ActiveSheet.Models.Data
        FpSpread1.DataSource = table

        ' Model row 1 is the second sheet row, which holds {"2", "Two"} in this table.
        rowNum = iDSS.GetDataRowFromModelRow(1)
        Label1.Text = "The data source row index is " + rowNum.ToString()
    End Sub

    Private Sub MenuItem7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem7.Click
        Dim dataView As DataView
        Dim iDSS As IDataSourceSupport
        Dim table As DataTable = New DataTable("Testing")
        table.Columns.Add("Number")
        table.Columns.Add("Letter")

        table.Rows.Add(New Object() {"1", "One"})
        table.Rows.Add(New Object() {"2", "Two"})

        iDSS = FpSpread1.ActiveSheet.Models.Data
        FpSpread1.DataSource = table

        ' DataTable.ToString returns the table's name, so the label should show "Testing".
        dataView = iDSS.GetDataView(False)
        Label1.Text = "The name of the table in the data view is " + dataView.Table.ToString()
    End Sub

    Private Sub MenuItem8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem8.Click
        Dim columnNum As Integer
        Dim iDSS As IDataSourceSupport
        Dim table As DataTable = New DataTable("Testing")
        table.Columns.Add("Number")
        table.Columns.Add("Letter")

        table.Rows.Add(New Object() {"1", "One"})
        table.Rows.Add(New Object() {"2", "Two"})

        iDSS = FpSpread1.ActiveSheet.Models.Data
        FpSpread1.DataSource = table

        ' This is the reverse of the mapping in MenuItem4: it goes from data column 1 to the model
        ' column that displays it.
        columnNum = iDSS.GetModelColumnFromDataColumn(1)
        Label1.Text = "The model column index is " + columnNum.ToString()
    End Sub

    Private Sub MenuItem9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem9.Click
        Dim rowNum As Integer
        Dim iDSS As IDataSourceSupport
        Dim table As DataTable = New DataTable("Testing")
        table.Columns.Add("Number")
        table.Columns.Add("Letter")

        table.Rows.Add(New Object() {"1", "One"})
        table.Rows.Add(New Object() {"2", "Two"})

        iDSS = FpSpread1.ActiveSheet.Models.Data
        FpSpread1.DataSource = table

        ' This is the reverse of MenuItem6: it maps data row 1 back to its row in the model.
        rowNum = iDSS.GetModelRowFromDataRow(1)
        Label1.Text = "The model row index is " + rowNum.ToString()
    End Sub

    Private Sub MenuItem10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem10.Click
        Dim isBound As Boolean
        Dim iDSS As IDataSourceSupport
        Dim table As DataTable = New DataTable("Testing")
        table.Columns.Add("Number")
        table.Columns.Add("Letter")

        table.Rows.Add(New Object() {"1", "One"})
        table.Rows.Add(New Object() {"2", "Two"})

        iDSS = FpSpread1.ActiveSheet.Models.Data
        FpSpread1.DataSource = table

        ' Index 1 refers to a model column, and the result depends on whether a data field backs
        ' that column after binding.
        isBound = iDSS.IsColumnBound(1)
        Label1.Text = "Is column 1 bound = " + isBound.ToString()
    End Sub

    Private Sub MenuItem11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem11.Click
        Dim iDSS As IDataSourceSupport
        Dim table As DataTable = New DataTable("Testing")
        table.Columns.Add("Number")
        table.Columns.Add("Letter")

        table.Rows.Add(New Object() {"1", "One"})
        table.Rows.Add(New Object() {"2", "Two"})
        iDSS = FpSpread1.ActiveSheet.Models.Data
        ' The table is bound through the interface rather than through FpSpread1.DataSource, so
        ' the column mapping can be changed before the sheet uses the model.
        iDSS.DataSource = table

        ' These two calls swap the table's order. Model column 0 shows "Letter" and model column 1
        ' shows "Number".
        iDSS.SetModelDataColumn(0, "Letter")
        iDSS.SetModelDataColumn(1, "Number")

        ' Assigning the configured model back to the sheet makes the new mapping take effect.
        FpSpread1.ActiveSheet.Models.Data = iDSS
    End Sub

    Private Sub MenuItem13_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem13.Click
        Dim iDSS As IDataSourceSupport
        Dim table As DataTable = New DataTable("Testing")
        table.Columns.Add("Number")
        table.Columns.Add("Letter")

        table.Rows.Add(New Object() {"1", "One"})
        table.Rows.Add(New Object() {"2", "Two"})

        iDSS = FpSpread1.ActiveSheet.Models.Data
        iDSS.DataSource = table
        ' This handler differs from the one above only here: column generation is switched off
        ' before the explicit mapping is set.
        iDSS.AutoGenerateColumns = False
        iDSS.SetModelDataColumn(0, "Letter")
        iDSS.SetModelDataColumn(1, "Number")

        FpSpread1.ActiveSheet.Models.Data = iDSS
    End Sub

    Private Sub MenuItem14_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem14.Click
        Dim connection As OleDbConnection
        Dim path As String
        Dim connectionString As String
        Dim adapter1 As OleDbDataAdapter
        Dim adapter2 As OleDbDataAdapter

        Dim SQLstr1 As String = "SELECT * FROM Patients"
        Dim sqlstr2 As String = "SELECT * FROM Appointment"

        path = GetDBPath()

        ' The Jet 4.0 OLE DB provider reads .mdb files. The path is joined in without quotes.
        connectionString = "Provider=Microsoft.JET.OLEDB.4.0;data source= " + path

        connection = New OleDbConnection(connectionString)
        Dim DataSet As System.Data.DataSet
        DataSet = New System.Data.DataSet
        adapter1 = New System.Data.OleDb.OleDbDataAdapter(SQLstr1, connection)
        ' Fill opens the connection if it is closed and returns it to that state afterwards, which
        ' is why there is no explicit Open or Close call.
        adapter1.Fill(DataSet, "Patients")

        adapter2 = New OleDbDataAdapter(sqlstr2, connection)
        ' Both adapters share one connection and fill separate named tables in the same DataSet.
        adapter2.Fill(DataSet, "Appointment")

        Dim iDss As IDataSourceSupport
        iDss = FpSpread1.ActiveSheet.Models.Data
        iDss.DataSource = DataSet
        ' The DataSet holds both tables, and DataMember picks "Appointment" as the one the sheet
        ' displays.
        iDss.DataMember = "Appointment"
        FpSpread1.ActiveSheet.Models.Data = iDss

    End Sub

End Class
