' Exercises FarPoint Spread's DefaultSheetDataModel from a Windows Forms menu, one handler per
' constructor, method or property. Each handler typically builds a model, fills it with values,
' formulas, custom names or a bound data source, and assigns it to FpSpread1's active sheet. Any
' returned value is appended to ListBox1. Data comes from a Jet database located through
' GetDBPath, from DataTables and DataSets built in memory, or from plain arrays and lists. The
' handlers share three things: the form-level model field, the myser.xml file in the startup
' folder (written by the Serialize handlers and read by the Deserialize handler), and ListBox1,
' whose entries pile up until the reset handler clears it.
Imports System.IO
Imports System.Data.OleDb
Imports System.Xml
Imports System.Text
Imports FarPoint.CalcEngine
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.Model
Imports Microsoft.Win32
''' <summary>
''' Nearly every handler creates a fresh local model per click, so a handler's edits disappear once
''' another handler replaces FpSpread1's data model. Only the model field outlives a click.
''' </summary>
Public Class DSDMForm

    Public Sub New()
        MyBase.New()

        'Windows 窗体设计器要求此调用。
        InitializeComponent()

        'InitializeComponent() 调用之后添加任何初始化

    End Sub

    ''' <summary>
    ''' Builds the full path to Patients2000.mdb. It reads a named value under the
    ''' FarPoint.Win.Spread\Common key of HKEY_CLASSES_ROOT and falls back to a fixed path when the
    ''' key is absent. That fallback begins with a backslash, so it resolves against the root of the
    ''' current drive. The file name is appended with no separator, so the registry value must
    ''' already end in a backslash, as the fallback does. OpenSubKey with one argument opens the key
    ''' read-only, and the key is closed right after the single read.
    ''' </summary>
    Private Function GetDBPath() As String
        Dim spreadInstallPath As String
        Dim sKey As RegistryKey = Registry.ClassesRoot.OpenSubKey("FarPoint.Win.Spread\Common")
        If Not (IsNothing(sKey)) Then
            spreadInstallPath = sKey.GetValue("v52005")
            sKey.Close()
        Else
            spreadInstallPath = "\Program Files\GrapeCity\Spread.WinForms.5.dotNet20\Common\"
        End If
        spreadInstallPath = spreadInstallPath & "Patients2000.mdb"
        Return spreadInstallPath
    End Function
    ' 在这些示例中，DSDM 代表 DefaultSheetDataModel

    Private model As DefaultSheetDataModel = New DefaultSheetDataModel

    ' DefaultSheetDataModel 构造函数
    ''' <summary>
    ''' 用一个空的 DefaultSheetDataModel 开始。
    ''' </summary>
    ''' <remarks>
    ''' 在这个例子中，DSDM 从默认行数 1 和 0 列开始。
    ''' </remarks>
    Private Sub MenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem2.Click
        ' Starts from the parameterless constructor and sizes the model through RowCount and
        ' ColumnCount, giving a 5 by 5 grid. The model is fully shaped before it replaces the
        ' sheet's data model.
        Dim dsdm As DefaultSheetDataModel = New DefaultSheetDataModel
        dsdm.RowCount = 5
        dsdm.ColumnCount = 5

        FpSpread1.ActiveSheet.Models.Data = dsdm

    End Sub
    Private Sub MenuItem3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem3.Click
        ' Each database handler rebuilds the same connection string from GetDBPath. The path
        ' follows 'data source= ', so it must be a complete file path.
        Dim path As String = GetDBPath()
        Dim connection_string As String = "Provider=Microsoft.JET.OLEDB.4.0;data source= " & path
        Dim connection As OleDbConnection
        Dim sql As String = "SELECT * FROM Patients"
        connection = New OleDbConnection(connection_string)

        Dim dsPatients As DataSet = New DataSet()

        Dim myAdapter As OleDbDataAdapter
        myAdapter = New OleDbDataAdapter(sql, connection)
        ' Fill opens the closed connection itself and closes it again when done, so no explicit
        ' Open or Close is needed. The table is named Patients inside dsPatients.
        myAdapter.Fill(dsPatients, "Patients")

        ' Passes only the DataSet and leaves the choice of member to the model. The next handler
        ' names the Patients table explicitly instead.
        Dim dsdm As DefaultSheetDataModel = New DefaultSheetDataModel(dsPatients)


        FpSpread1.ActiveSheet.Models.Data = dsdm
    End Sub
    Private Sub MenuItem4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem4.Click
        Dim path As String = GetDBPath()
        Dim connection_string As String = "Provider=Microsoft.JET.OLEDB.4.0;data source= " & path
        Dim connection As OleDbConnection
        Dim sql As String = "SELECT * FROM Patients"
        connection = New OleDbConnection(connection_string)

        Dim dsPatients As DataSet = New DataSet()

        Dim myAdapter As OleDbDataAdapter
        myAdapter = New OleDbDataAdapter(sql, connection)
        myAdapter.Fill(dsPatients, "Patients")

        ' The member name must match the table name given to Fill above, 'Patients'. Otherwise no
        ' table of that name exists in the DataSet.
        Dim dsdm As DefaultSheetDataModel = New DefaultSheetDataModel(dsPatients, "Patients")

        FpSpread1.ActiveSheet.Models.Data = dsdm

    End Sub
    Private Sub MenuItem5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem5.Click
        ' Builds a one-column DataTable in memory with four last-name rows. The bound sheet then
        ' shows a single LastName column with four records, without touching the database.
        Dim tabForDataModel As DataTable = New DataTable("Employee")
        tabForDataModel.Columns.Add("LastName")
        tabForDataModel.Rows.Add(New Object() {"Andrews"})
        tabForDataModel.Rows.Add(New Object() {"Alginson"})
        tabForDataModel.Rows.Add(New Object() {"Blesire"})
        tabForDataModel.Rows.Add(New Object() {"Canderman"})

        Dim dsdm As DefaultSheetDataModel = New DefaultSheetDataModel(tabForDataModel)

        FpSpread1.ActiveSheet.Models.Data = dsdm

    End Sub
    Private Sub MenuItem6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem6.Click

        Dim list As ArrayList = New ArrayList()
        list.AddRange(New Object() {"Ace", "King", "Queen", "Jack"})
        Dim tabForModel As System.Type = list.GetType

        ' GetType(String) tells the model what each list item is, because an ArrayList holds
        ' Object and carries no element type of its own. The next handler binds the identical list
        ' and item type.
        Dim dsdm As DefaultSheetDataModel = New DefaultSheetDataModel(list, GetType(String))

        FpSpread1.ActiveSheet.Models.Data = dsdm

    End Sub
    Private Sub MenuItem7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem7.Click
        Dim list As ArrayList = New ArrayList()
        list.AddRange(New Object() {"Ace", "King", "Queen", "Jack"})
        Dim tabForModel As System.Type = list.GetType

        Dim dsdm As DefaultSheetDataModel = New DefaultSheetDataModel(list, GetType(String))

        FpSpread1.ActiveSheet.Models.Data = dsdm
    End Sub
    Private Sub MenuItem8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem8.Click

        'Empty
        Dim dsdm As DefaultSheetDataModel = New DefaultSheetDataModel(5, 5)
        ' The (5, 5) constructor sizes the model in one call, with the row count first and the
        ' column count second. The SetArray handler confirms this order: its (5, 10) model is
        ' filled with 5 rows of 10 columns.
        FpSpread1.ActiveSheet.Models.Data = dsdm

    End Sub

    ' DefaultSheetDataModel 方法
    ''' <summary>
    ''' AddColumn 将一个列添加到 DSDM 中。
    ''' </summary>
    ''' <remarks>
    ''' 在此示例中，DSDM 从 5X5 开始。执行 AddColumn 操作后，这将变成 5X6。
    ''' </remarks>
    Private Sub MenuItem10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem10.Click

        Dim ds As DefaultSheetDataModel = New DefaultSheetDataModel(5, 5)
        ' From 5 by 5, a no-argument AddColumn appends one column, giving the 5 by 6 shape stated
        ' above. It runs before the model is attached, so the sheet shows only the final shape.
        ds.AddColumn()
        FpSpread1.ActiveSheet.Models.Data = ds

    End Sub

    ''' <summary>
    ''' AddColumn(Int32) 在指定的索引处将列添加到 DSDM 中。
    ''' </summary>
    ''' <remarks>
    ''' 在此示例中，DSDM 再次从 5X5 开始。
    ''' </remarks>
    Private Sub MenuItem11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem11.Click

        Dim ds As DefaultSheetDataModel = New DefaultSheetDataModel(5, 5)
        ' Inserts at column index 2, so the model still becomes 5 by 6. The new blank column sits
        ' third, and the former columns 2 to 4 move to 3 to 5.
        ds.AddColumn(2)
        FpSpread1.ActiveSheet.Models.Data = ds

    End Sub

    ''' <summary>
    ''' AddColumns 在指定的索引处将多个列添加到 DSDM 中。
    ''' </summary>
    ''' <remarks>
    ''' 在此示例中，DSDM 再次从 5X5 开始。
    ''' </remarks>
    Private Sub MenuItem12_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem12.Click

        Dim ds As DefaultSheetDataModel = New DefaultSheetDataModel(5, 5)
        ' Index 2 with a count of 3 inserts three columns starting at the third position. That
        ' gives 5 + 3 = 8 columns, with the original columns 2 to 4 pushed to 5 to 7.
        ds.AddColumns(2, 3)
        FpSpread1.ActiveSheet.Models.Data = ds

    End Sub

    Private Sub MenuItem13_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem13.Click

        'AddCustomFunction
        Dim dsdm As DefaultSheetDataModel = New DefaultSheetDataModel(5, 5)
        ' The function is registered before SetFormula parses 'Cube(4)', so the name resolves to
        ' CubeFunctionInfo when the formula is set. B2 (row 1, column 1) evaluates to 4 * 4 * 4 =
        ' 64.
        dsdm.AddCustomFunction(New CubeFunctionInfo)
        dsdm.SetFormula(1, 1, "Cube(4)")
        FpSpread1.ActiveSheet.Models.Data = dsdm

    End Sub

    Private Sub MenuItem14_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem14.Click

        'AddRow
        Dim dsdm As DefaultSheetDataModel = New DefaultSheetDataModel(5, 5)
        ' A no-argument AddRow grows the model from 5 rows to 6 by adding at the end.
        dsdm.AddRow()
        FpSpread1.ActiveSheet.Models.Data = dsdm

    End Sub
    Private Sub MenuItem15_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem15.Click

        'AddRow
        Dim dsdm As DefaultSheetDataModel = New DefaultSheetDataModel(5, 5)
        ' Inserts one row at row index 2: the model becomes 6 by 5, and the former rows 2 to 4
        ' shift down to 3 to 5.
        dsdm.AddRow(2)
        FpSpread1.ActiveSheet.Models.Data = dsdm

    End Sub

    Private Sub MenuItem16_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem16.Click

        'AddRows
        Dim dsdm As DefaultSheetDataModel = New DefaultSheetDataModel(5, 5)
        ' Index 2 with a count of 3 inserts three rows there, giving 5 + 3 = 8 rows by 5 columns.
        dsdm.AddRows(2, 3)
        FpSpread1.ActiveSheet.Models.Data = dsdm
    End Sub
    Private Sub MenuItem17_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem17.Click

        'Clear
        Dim dsdm As DefaultSheetDataModel = New DefaultSheetDataModel(5, 5)

        FpSpread1.ActiveSheet.Models.Data = dsdm
        ' The model is attached before this call, so the clear acts on what the sheet already
        ' shows. The arguments are row, column, row count and column count, so (0, 0, 3, 3) covers
        ' the block A1:C3.
        dsdm.Clear(0, 0, 3, 3)
    End Sub
    Private Sub MenuItem18_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem18.Click

        'ClearData
        Dim dsdm As DefaultSheetDataModel = New DefaultSheetDataModel(5, 5)


        FpSpread1.ActiveSheet.Models.Data = dsdm
        ' Same A1:C3 block and same attach-first order. ClearData restricts the removal to cell
        ' data, just as ClearFormulas in the next handler restricts it to formulas.
        dsdm.ClearData(0, 0, 3, 3)

    End Sub
    Private Sub MenuItem19_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem19.Click

        'ClearFormulas
        Dim dsdm As DefaultSheetDataModel = New DefaultSheetDataModel(5, 5)


        FpSpread1.ActiveSheet.Models.Data = dsdm
        dsdm.ClearFormulas(0, 0, 3, 3)

    End Sub

    Private Sub MenuItem20_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem20.Click

        'Copy
        Dim dsdm As DefaultSheetDataModel = New DefaultSheetDataModel(5, 5)


        FpSpread1.ActiveSheet.Models.Data = dsdm
        ' The arguments are source row and column, destination row and column, then row and column
        ' counts. This copies one cell, A1, to D4 (row 3, column 3).
        dsdm.Copy(0, 0, 3, 3, 1, 1)

    End Sub

    Private Sub MenuItem21_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem21.Click

        'Deserialize
        Dim dsdm As DefaultSheetDataModel = New DefaultSheetDataModel(5, 5)

        FpSpread1.ActiveSheet.Models.Data = dsdm

        Dim doc As XmlDocument = New XmlDocument
        ' With XmlResolver cleared, Load does not fetch any external DTD or entity the file names,
        ' so only myser.xml itself is read.
        doc.XmlResolver = Nothing
        ' Reads the file written by either Serialize menu, so one of them has to run first or there
        ' is nothing to load.
        If Not File.Exists(Application.StartupPath & "\myser.xml") Then Exit Sub
        doc.Load(Application.StartupPath & "\myser.xml")
        ' The document's first child is the XML declaration written by WriteStartDocument. The
        ' loop therefore walks sibling nodes until it reaches the DataModel root element that both
        ' Serialize handlers write around the model's output.
        Dim dmElement As XmlNode = doc.FirstChild
        Do Until (dmElement.Name.Equals("DataModel"))
            dmElement = dmElement.NextSibling
        Loop

        Dim reader As XmlNodeReader = New XmlNodeReader(dmElement)
        ' A new XmlNodeReader sits before any node. One Read moves it onto the DataModel element,
        ' the position Deserialize is given. The Boolean it returns is shown in the list box.
        reader.Read()
        Dim success As Boolean = dsdm.Deserialize(reader)

        ListBox1.Items.Add(success)

    End Sub

    Public Class CubeFunctionInfo
        Inherits FunctionInfo
        ' Methods
        Public Sub New()
        End Sub

        ' Properties
        Public Overrides ReadOnly Property MinArgs() As Integer
            Get
                Return 1
            End Get
        End Property
        Public Overrides ReadOnly Property MaxArgs() As Integer
            Get
                Return 1
            End Get
        End Property
        Public Overrides ReadOnly Property Name() As String
            Get
                Return "CUBE"
            End Get
        End Property
        ''' <summary>
        ''' Because MinArgs and MaxArgs agree on 1, args carries a single element, so reading
        ''' args(0) covers the whole input.
        ''' </summary>
        Public Overrides Function Evaluate(ByVal args() As Object) As Object
            Dim d As Double = CalcConvert.ToDouble(args(0))
            Return d * d * d
        End Function
    End Class
    ''' <summary>
    ''' Second custom function, named ADD, which takes one argument and returns it doubled: Add(10)
    ''' yields 10 + 10 = 20. The argument passes through CalcConvert.ToInt before it is stored in a
    ''' Single, so the doubling works on the integer form of the input.
    ''' </summary>
    Public Class AddFunctionInfo
        Inherits FunctionInfo
        ' Methods
        Public Sub New()

        End Sub

        ' Properties
        Public Overrides ReadOnly Property MinArgs() As Integer
            Get
                Return 1
            End Get
        End Property

        Public Overrides ReadOnly Property MaxArgs() As Integer
            Get
                Return 1
            End Get
        End Property

        Public Overrides ReadOnly Property Name() As String
            Get
                Return "ADD"
            End Get
        End Property

        ' Methods
        Public Overrides Function Evaluate(ByVal args() As Object) As Object
            ' The integer conversion comes first, so a fractional argument is reduced to a whole
            ' number before f + f is formed.
            Dim f As Single = CalcConvert.ToInt(args(0))
            Return (f + f)
        End Function

    End Class

    Private Sub MenuItem22_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem22.Click

        'GetCustomFunctionEnumerator
        Dim dsdm As DefaultSheetDataModel = New DefaultSheetDataModel(5, 5)
        ' Registers two functions, CUBE and ADD, each followed by a formula that uses it: B2 =
        ' Cube(4) = 64 and C3 = Add(10) = 20. The enumerator then walks the registered functions,
        ' and each entry's ToString text lands in the list box.
        dsdm.AddCustomFunction(New CubeFunctionInfo())
        dsdm.SetFormula(1, 1, "Cube(4)")

        dsdm.AddCustomFunction(New AddFunctionInfo())
        dsdm.SetFormula(2, 2, "Add(10)")

        FpSpread1.ActiveSheet.Models.Data = dsdm
        FpSpread1.ActiveSheet.Models.Data = dsdm
        Dim etr As System.Collections.IEnumerator = dsdm.GetCustomFunctionEnumerator()

        Do While (etr.MoveNext())

            ListBox1.Items.Add(etr.Current)
        Loop


    End Sub

    Private Sub MenuItem23_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem23.Click
        'GetCustomName(String)
        Dim dsdm As DefaultSheetDataModel = New DefaultSheetDataModel(10, 10)
        ' Defines 'Alpha' as Sum(A1,A2), passing row 1 and column 1, the same cell B2 that then
        ' uses the name. With A1 and A2 both set to 10, B2 evaluates to 20.
        dsdm.AddCustomName("Alpha", "Sum(A1,A2)", 1, 1)
        dsdm.SetFormula(1, 1, "Alpha")
        dsdm.SetValue(0, 0, 10)
        dsdm.SetValue(1, 0, 10)

        FpSpread1.ActiveSheet.Models.Data = dsdm

        ' GetCustomName hands back the stored definition as an Object, and ToString turns it into
        ' list text.
        Dim expr As Object = dsdm.GetCustomName("Alpha")

        ListBox1.Items.Add(expr.ToString)
    End Sub

    Private Sub MenuItem24_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem24.Click
        'GetArray
        Dim dsdm As DefaultSheetDataModel = New DefaultSheetDataModel(5, 5)

        FpSpread1.ActiveSheet.Models.Data = dsdm

        ' Reads the 2 by 2 block starting at A1 (rows 0 to 1, columns 0 to 1) into a
        ' two-dimensional array. The list box then shows the lower bound of the array's column
        ' dimension.
        Dim a As Object(,) = dsdm.GetArray(0, 0, 2, 2)
        ListBox1.Items.Add(a.GetLowerBound(1).ToString)

    End Sub

    Private Sub MenuItem25_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem25.Click

        'GetChildDataModel
        Dim dsdm As DefaultSheetDataModel = New DefaultSheetDataModel(5, 5)


        FpSpread1.ActiveSheet.Models.Data = dsdm

        Dim ds As DataSet = New DataSet

        ' Builds a parent table, Customers, keyed by ID values 0 to 2. The child table,
        ' City/State, has an Owner column pointing back at those IDs, one city per customer.
        Dim customers As DataTable = ds.Tables.Add("Customers")
        customers.Columns.AddRange(New DataColumn() _
            {New DataColumn("LastName", System.Type.GetType("System.String")), _
             New DataColumn("FirstName", System.Type.GetType("System.String")), _
             New DataColumn("ID", System.Type.GetType("System.Int32"))})

        customers.Rows.Add(New Object() {"Fielding", "William", 0})
        customers.Rows.Add(New Object() {"Williams", "Arthur", 1})
        customers.Rows.Add(New Object() {"Zuchini", "Theodore", 2})

        Dim cityState As DataTable = ds.Tables.Add("City/State")

        cityState.Columns.AddRange(New DataColumn() _
        {New DataColumn("City", System.Type.GetType("System.String")), _
         New DataColumn("Owner", System.Type.GetType("System.Int32")), _
         New DataColumn("State", System.Type.GetType("System.String"))})

        cityState.Rows.Add(New Object() {"Atlanta", 0, "Georgia"})
        cityState.Rows.Add(New Object() {"Boston", 1, "Mass."})
        cityState.Rows.Add(New Object() {"Tampa", 2, "Fla."})

        ' Relations.Add with two columns also creates a unique constraint on Customers.ID and a
        ' foreign key on Owner, so every Owner value must match an existing ID; 0, 1 and 2 all do.
        ' The first argument is the relation name, which here equals the child table's name.
        ds.Relations.Add("City/State", customers.Columns("ID"), _
            cityState.Columns("Owner"))

        ' The data source is assigned after the model was given to the sheet. DataMember then
        ' picks Customers as the parent rows.
        dsdm.DataSource = ds
        dsdm.DataMember = "Customers"

        ' Row 0 is Fielding with ID 0, so the child rows are those whose Owner is 0, just Atlanta.
        ' The string is the relation name, and the child model's ColumnCount is what gets listed.
        Dim childDataModel As ISheetDataModel = dsdm.GetChildDataModel(0, _
            "City/State")

        ListBox1.Items.Add(System.Convert.ToString(childDataModel.ColumnCount))


    End Sub

    Private Sub MenuItem26_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem26.Click

        'GetChildRelation
        Dim dsdm As DefaultSheetDataModel = New DefaultSheetDataModel(5, 5)


        FpSpread1.ActiveSheet.Models.Data = dsdm

        Dim ds As DataSet = New DataSet

        Dim customers As DataTable = ds.Tables.Add("Customers")
        customers.Columns.AddRange(New DataColumn() _
            {New DataColumn("LastName", System.Type.GetType("System.String")), _
             New DataColumn("FirstName", System.Type.GetType("System.String")), _
             New DataColumn("ID", System.Type.GetType("System.Int32"))})

        customers.Rows.Add(New Object() {"Fielding", "William", 0})
        customers.Rows.Add(New Object() {"Williams", "Arthur", 1})
        customers.Rows.Add(New Object() {"Zuchini", "Theodore", 2})

        Dim cityState As DataTable = ds.Tables.Add("City/State")

        cityState.Columns.AddRange(New DataColumn() _
        {New DataColumn("City", System.Type.GetType("System.String")), _
         New DataColumn("Owner", System.Type.GetType("System.Int32")), _
         New DataColumn("State", System.Type.GetType("System.String"))})

        cityState.Rows.Add(New Object() {"Atlanta", 0, "Georgia"})
        cityState.Rows.Add(New Object() {"Boston", 1, "Mass."})
        cityState.Rows.Add(New Object() {"Tampa", 2, "Fla."})

        ds.Relations.Add("City/State", customers.Columns("ID"), _
            cityState.Columns("Owner"))

        dsdm.DataSource = ds
        dsdm.DataMember = "Customers"

        ' Index 0 asks for the name of the first child relation. The DataSet has only the
        ' City/State relation hanging off Customers, so that is the only name available.
        Dim childRelation As String = dsdm.GetChildRelation(0)
        ListBox1.Items.Add(childRelation)

    End Sub

    Private Sub MenuItem27_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem27.Click

        'GetDataColumnFromModelColumn
        Dim tab As DataTable = New DataTable("Testing")
        ' Two text columns, Number (column 0) and Letter (column 1), plus two rows make up the
        ' small bound table. The mapping and query handlers that follow rebuild this same table.
        tab.Columns.Add("Number")
        tab.Columns.Add("Letter")
        tab.Rows.Add(New Object() {"1", "One"})
        tab.Rows.Add(New Object() {"2", "Two"})

        Dim dsdm As DefaultSheetDataModel = New DefaultSheetDataModel(tab)
        FpSpread1.ActiveSheet.Models.Data = dsdm

        ' Maps model column 1 back to its data column index. No SetModelDataColumn call has run on
        ' this model, so the mapping is the one the constructor built from the table's column
        ' order.
        Dim st As Integer = dsdm.GetDataColumnFromModelColumn(1)
        ListBox1.Items.Add(st.ToString)

    End Sub

    Private Sub MenuItem28_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem28.Click

        'GetDataColumnName
        Dim tab As DataTable = New DataTable("Testing")
        tab.Columns.Add("Number")
        tab.Columns.Add("Letter")
        tab.Rows.Add(New Object() {"1", "One"})
        tab.Rows.Add(New Object() {"2", "Two"})

        Dim dsdm As DefaultSheetDataModel = New DefaultSheetDataModel(tab)
        FpSpread1.ActiveSheet.Models.Data = dsdm

        ' Reads the name of the data column behind model column 1. With the table's column order
        ' untouched, that is Letter.
        Dim st As String = dsdm.GetDataColumnName(1)
        ListBox1.Items.Add(st)
    End Sub

    Private Sub MenuItem29_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem29.Click

        'GetDataRow
        Dim tab As DataTable = New DataTable("Testing")
        tab.Columns.Add("Number")
        tab.Columns.Add("Letter")
        tab.Rows.Add(New Object() {"1", "One"})
        tab.Rows.Add(New Object() {"2", "Two"})

        Dim dsdm As DefaultSheetDataModel = New DefaultSheetDataModel(tab)
        FpSpread1.ActiveSheet.Models.Data = dsdm

        ' GetDataRow(1) returns the DataRowView for the second row. Indexing it with 0 reads that
        ' row's Number field, which for the rows as added is "2".
        Dim st As DataRowView = dsdm.GetDataRow(1)
        ListBox1.Items.Add(st(0).ToString)

    End Sub

    Private Sub MenuItem30_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem30.Click

        'GetDataRowFromModelRow
        Dim tab As DataTable = New DataTable("Testing")
        tab.Columns.Add("Number")
        tab.Columns.Add("Letter")
        tab.Rows.Add(New Object() {"1", "One"})
        tab.Rows.Add(New Object() {"2", "Two"})

        Dim dsdm As DefaultSheetDataModel = New DefaultSheetDataModel(tab)
        FpSpread1.ActiveSheet.Models.Data = dsdm

        ' Converts model row 1 to its data row index, with both orderings still as the rows were
        ' added. The result is shown as text.
        Dim st As Integer = dsdm.GetDataRowFromModelRow(1)
        ListBox1.Items.Add(st.ToString)

    End Sub

    Private Sub MenuItem31_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem31.Click

        'GetDataTable
        Dim tab As DataTable = New DataTable("Testing")
        tab.Columns.Add("Number")
        tab.Columns.Add("Letter")
        tab.Rows.Add(New Object() {"1", "One"})
        tab.Rows.Add(New Object() {"2", "Two"})

        Dim dsdm As DefaultSheetDataModel = New DefaultSheetDataModel(tab)
        FpSpread1.ActiveSheet.Models.Data = dsdm

        Dim datatable As DataTable

        ' DataTable.ToString returns the table's TableName when no display expression is set, so
        ' the list shows Testing.
        datatable = dsdm.GetDataTable()

        ListBox1.Items.Add(datatable.ToString)


    End Sub

    Private Sub MenuItem32_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem32.Click

        'GetDataView
        Dim tab As DataTable = New DataTable("Testing")
        tab.Columns.Add("Number")
        tab.Columns.Add("Letter")
        tab.Rows.Add(New Object() {"1", "One"})
        tab.Rows.Add(New Object() {"2", "Two"})

        Dim dsdm As DefaultSheetDataModel = New DefaultSheetDataModel(tab)
        FpSpread1.ActiveSheet.Models.Data = dsdm

        Dim dv As DataView

        dv = dsdm.GetDataView()


        ' Count is the number of rows the view exposes: 2 for this table, since no filter is
        ' applied here.
        ListBox1.Items.Add(dv.Count.ToString)

    End Sub

    Private Sub MenuItem33_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem33.Click

        'GetDataView with boolean
        Dim tab As DataTable = New DataTable("Testing")
        tab.Columns.Add("Number")
        tab.Columns.Add("Letter")
        tab.Rows.Add(New Object() {"1", "One"})
        tab.Rows.Add(New Object() {"2", "Two"})

        Dim dsdm As DefaultSheetDataModel = New DefaultSheetDataModel(tab)
        FpSpread1.ActiveSheet.Models.Data = dsdm

        Dim dv As DataView

        ' Calls the Boolean overload with False and shows its row count the same way, for
        ' comparison with the handler above.
        dv = dsdm.GetDataView(False)


        ListBox1.Items.Add(dv.Count.ToString)

    End Sub

    Private Sub MenuItem34_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem34.Click

        'Get/SetFormula
        Dim dsdm As DefaultSheetDataModel = New DefaultSheetDataModel(5, 5)


        FpSpread1.ActiveSheet.Models.Data = dsdm

        dsdm.SetValue(0, 0, 10)
        dsdm.SetValue(1, 0, 20)
        ' A1 gets 10 and A2 gets 20, then cell (0, 0) receives the formula text. GetFormula reads
        ' that text back from the same cell.
        dsdm.SetFormula(0, 0, "Sum(A1, A2)")

        Dim form As Object = dsdm.GetFormula(0, 0)

        ListBox1.Items.Add(form.ToString)

    End Sub

    Private Sub MenuItem35_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem35.Click

        'GetModelColumnFromDataColumn
        Dim tab As DataTable = New DataTable("Testing")
        tab.Columns.Add("Number")
        tab.Columns.Add("Letter")
        tab.Rows.Add(New Object() {"1", "One"})
        tab.Rows.Add(New Object() {"2", "Two"})

        Dim dsdm As DefaultSheetDataModel = New DefaultSheetDataModel(tab)
        FpSpread1.ActiveSheet.Models.Data = dsdm

        ' Inverse of the data-to-model mapping: data column 0 (Number) is turned into the model
        ' column that displays it.
        Dim st As Integer = dsdm.GetModelColumnFromDataColumn(0)
        ListBox1.Items.Add(st.ToString)


    End Sub

    Private Sub MenuItem36_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem36.Click

        'GetModelRowFromDataRow
        Dim tab As DataTable = New DataTable("Testing")
        tab.Columns.Add("Number")
        tab.Columns.Add("Letter")
        tab.Rows.Add(New Object() {"1", "One"})
        tab.Rows.Add(New Object() {"2", "Two"})

        Dim dsdm As DefaultSheetDataModel = New DefaultSheetDataModel(tab)
        FpSpread1.ActiveSheet.Models.Data = dsdm

        ' Turns data row 0 (the "1", "One" row) into the model row that shows it.
        Dim st As Integer = dsdm.GetModelRowFromDataRow(0)
        ListBox1.Items.Add(st.ToString)

    End Sub

    Private Sub MenuItem38_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem38.Click
        'Get/SetNote
        Dim dsdm As DefaultSheetDataModel = New DefaultSheetDataModel(5, 5)

        ' The note is stored before the model is attached and then read back from the same cell
        ' (0, 0). The round trip shows exactly what the model kept.
        dsdm.SetNote(0, 0, "TestNote")
        FpSpread1.ActiveSheet.Models.Data = dsdm

        Dim thenote As String = dsdm.GetNote(0, 0)

        ListBox1.Items.Add(thenote)

    End Sub

    Private Sub MenuItem39_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem39.Click

        'Get/SetTag
        Dim dsdm As DefaultSheetDataModel = New DefaultSheetDataModel(5, 5)

        ' Same store-then-read order as the note handler. The tag comes back as Object, so
        ' ToString is used for display.
        dsdm.SetTag(0, 0, "TestTag")
        FpSpread1.ActiveSheet.Models.Data = dsdm

        Dim thetag As Object = dsdm.GetTag(0, 0)

        ListBox1.Items.Add(thetag.ToString)
    End Sub

    Private Sub MenuItem40_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem40.Click
        'GetValue
        Dim dsdm As DefaultSheetDataModel = New DefaultSheetDataModel(5, 5)

        dsdm.SetValue(0, 0, "TestValue")

        FpSpread1.ActiveSheet.Models.Data = dsdm

        ' GetValue returns Object, and ToString turns the stored "TestValue" into list text.
        Dim thevalue As Object = dsdm.GetValue(0, 0)


        ListBox1.Items.Add(thevalue.ToString)
    End Sub

    Private Sub MenuItem41_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem41.Click

        'IsColumnBound
        Dim bool As Boolean
        Dim dsdm As DefaultSheetDataModel
        Dim tab As DataTable = New DataTable("Testing")
        tab.Columns.Add("Number")
        tab.Columns.Add("Letter")
        tab.Rows.Add(New Object() {"1", "One"})
        tab.Rows.Add(New Object() {"2", "Two"})

        dsdm = New DefaultSheetDataModel(tab)
        FpSpread1.ActiveSheet.Models.Data = dsdm

        ' Asks whether model column 0 takes its values from a table column. For a model built from
        ' the Testing table, column 0 is mapped to Number.
        bool = dsdm.IsColumnBound(0)

        ListBox1.Items.Add(bool.ToString())
    End Sub

    Private Sub MenuItem42_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem42.Click

        'IsEditable
        Dim bool As Boolean
        Dim dsdm As DefaultSheetDataModel
        Dim tab As DataTable = New DataTable("Testing")
        tab.Columns.Add("Number")
        tab.Columns.Add("Letter")
        tab.Rows.Add(New Object() {"1", "One"})
        tab.Rows.Add(New Object() {"2", "Two"})

        dsdm = New DefaultSheetDataModel(tab)
        FpSpread1.ActiveSheet.Models.Data = dsdm

        ' Reports whether cell (0, 0), which holds the bound value "1", accepts edits.
        bool = dsdm.IsEditable(0, 0)
        ListBox1.Items.Add(bool.ToString())

    End Sub

    Private Sub MenuItem43_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem43.Click

        'IsEmpty
        Dim bool As Boolean
        Dim dsdm As DefaultSheetDataModel
        Dim tab As DataTable = New DataTable("Testing")
        tab.Columns.Add("Number")
        tab.Columns.Add("Letter")
        tab.Rows.Add(New Object() {"1", "One"})
        tab.Rows.Add(New Object() {"2", "Two"})

        dsdm = New DefaultSheetDataModel(tab)
        FpSpread1.ActiveSheet.Models.Data = dsdm

        ' IsEmpty checks the model as a whole, which here holds two bound rows of two columns.
        bool = dsdm.IsEmpty()

        ListBox1.Items.Add(bool.ToString())

    End Sub

    Private Sub MenuItem44_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem44.Click

        'IsRowUsed
        Dim bool As Boolean
        Dim dsdm As DefaultSheetDataModel
        Dim tab As DataTable = New DataTable("Testing")
        tab.Columns.Add("Number")
        tab.Columns.Add("Letter")
        tab.Rows.Add(New Object() {"1", "One"})
        tab.Rows.Add(New Object() {"2", "Two"})

        dsdm = New DefaultSheetDataModel(tab)
        FpSpread1.ActiveSheet.Models.Data = dsdm

        ' Row 1 is the second bound row, holding "2" and "Two".
        bool = dsdm.IsRowUsed(1)

        ListBox1.Items.Add(bool.ToString())

    End Sub

    Private Sub MenuItem45_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem45.Click

        'Move
        Dim dsdm As DefaultSheetDataModel = New DefaultSheetDataModel(8, 8)

        FpSpread1.ActiveSheet.Models.Data = dsdm
        dsdm.SetValue(0, 0, "Let's")
        dsdm.SetValue(0, 1, "Move")

        ' A1 holds "Let's" and B1 holds "Move". The arguments are source row and column,
        ' destination row and column, then row and column counts. So (0, 0, 3, 2, 1, 2) relocates
        ' that 1 by 2 block to C4:D4 (row 3, columns 2 and 3).
        dsdm.Move(0, 0, 3, 2, 1, 2)

    End Sub

    Private Sub MenuItem46_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem46.Click

        'Recalculate
        Dim dsdm As DefaultSheetDataModel = New DefaultSheetDataModel(5, 5)

        FpSpread1.ActiveSheet.Models.Data = dsdm

        dsdm.SetValue(0, 0, 10)
        dsdm.SetValue(1, 0, 20)
        dsdm.SetFormula(1, 1, "Sum(A1, A2)")
        ' B2 starts as 10 + 20 = 30. On Yes, A1 becomes 50 and Recalculate brings B2 to 50 + 20 =
        ' 70.
        Dim re As DialogResult = MessageBox.Show("是否重新计算?", "重新计算", MessageBoxButtons.YesNo)
        If (re = DialogResult.Yes) Then
            dsdm.SetValue(0, 0, 50)
            dsdm.Recalculate()
        End If
    End Sub

    Private Sub MenuItem47_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem47.Click

        'Recalculateall
        Dim dsdm As DefaultSheetDataModel = New DefaultSheetDataModel(10, 10)

        FpSpread1.ActiveSheet.Models.Data = dsdm

        dsdm.SetValue(0, 0, 10)
        dsdm.SetValue(1, 0, 20)
        dsdm.SetFormula(1, 1, "Sum(A1, A2)")
        dsdm.SetValue(4, 0, 100)
        dsdm.SetValue(5, 0, 200)
        ' Sets up two independent sums. B2 = A1 + A2 = 30. C3 = A5 + A6 = 100 + 200 = 300, because
        ' model rows 4 and 5 are spreadsheet rows 5 and 6.
        dsdm.SetFormula(2, 2, "Sum(A5, A6)")
        Dim re As DialogResult = MessageBox.Show("是否重新计算?", "RecalculateAll", MessageBoxButtons.YesNo)
        If (re = DialogResult.Yes) Then
            dsdm.SetValue(0, 0, 50)
            ' Only A1 changes, to 50. RecalculateAll evaluates every formula, so B2 becomes 70 and
            ' C3 stays 300.
            dsdm.RecalculateAll()
        End If

    End Sub

    Private Sub MenuItem48_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem48.Click

        'RemoveColumn
        Dim dsdm As DefaultSheetDataModel = New DefaultSheetDataModel(8, 8)

        FpSpread1.ActiveSheet.Models.Data = dsdm
        ' Index 7 is the last of columns 0 to 7, so the 8 by 8 model becomes 8 by 7.
        dsdm.RemoveColumn(7)

    End Sub

    Private Sub MenuItem49_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem49.Click

        'RemoveColumns
        Dim dsdm As DefaultSheetDataModel = New DefaultSheetDataModel(8, 8)

        FpSpread1.ActiveSheet.Models.Data = dsdm
        ' Index 2 with a count of 6 removes columns 2 through 7, since 2 + 6 = 8 reaches exactly
        ' the end. That leaves 2 columns.
        dsdm.RemoveColumns(2, 6)
    End Sub

    Private Sub MenuItem50_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem50.Click

        'RemoveCustomFunction
        Dim dsdm As DefaultSheetDataModel = New DefaultSheetDataModel(5, 5)
        dsdm.AddCustomFunction(New CubeFunctionInfo())
        dsdm.SetFormula(1, 1, "Cube(4)")

        dsdm.AddCustomFunction(New AddFunctionInfo())
        dsdm.SetFormula(2, 2, "Add(10)")

        FpSpread1.ActiveSheet.Models.Data = dsdm
        Dim re As DialogResult = MessageBox.Show("是否移除公式??", "移除公式", MessageBoxButtons.YesNo)
        If (re = DialogResult.Yes) Then
            ' Removes CUBE by name while B2 still holds Cube(4). RecalculateAll then re-evaluates
            ' every formula, including C3's Add(10), whose function stays registered.
            dsdm.RemoveCustomFunction("Cube")
            dsdm.RecalculateAll()
        End If

    End Sub

    Private Sub MenuItem51_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem51.Click

        'RemoveRow
        Dim dsdm As DefaultSheetDataModel = New DefaultSheetDataModel(8, 8)

        FpSpread1.ActiveSheet.Models.Data = dsdm
        ' Row 7 is the last of rows 0 to 7, so the model becomes 7 by 8.
        dsdm.RemoveRow(7)

    End Sub

    Private Sub MenuItem52_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem52.Click

        'RemoveRows
        Dim dsdm As DefaultSheetDataModel = New DefaultSheetDataModel(8, 8)

        FpSpread1.ActiveSheet.Models.Data = dsdm
        ' Removes rows 2 through 7 (2 + 6 = 8), leaving rows 0 and 1 across all 8 columns.
        dsdm.RemoveRows(2, 6)

    End Sub

    Private Sub MenuItem53_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem53.Click

        ' Serialize(XmlTextWriter)
        Dim dsdm As DefaultSheetDataModel = New DefaultSheetDataModel(8, 8)
        FpSpread1.ActiveSheet.Models.Data = dsdm
        Dim st As String = Application.StartupPath & "\myser.xml"

        ' FileMode.Create makes the file or truncates an existing one, so each run replaces
        ' whatever a previous Serialize wrote. This is the same path the Deserialize handler
        ' reads.
        Dim s As System.IO.Stream = File.Open(st, System.IO.FileMode.Create)

        Dim w As XmlTextWriter = New XmlTextWriter(s, Encoding.UTF8)

        w.Formatting = Formatting.Indented
        w.Indentation = 2

        w.WriteStartDocument()
        ' The DataModel element wraps the model's output. Deserialize searches for an element with
        ' exactly this name, so both sides must keep it the same.
        w.WriteStartElement("DataModel")

        dsdm.Serialize(w)
        w.WriteEndElement()
        w.WriteEndDocument()

        ' Close flushes the writer and also closes the underlying file stream, which releases
        ' myser.xml for the next open.
        w.Close()

    End Sub

    Private Sub MenuItem54_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem54.Click

        'SetArray
        Dim dsdm As DefaultSheetDataModel = New DefaultSheetDataModel(5, 10)

        FpSpread1.ActiveSheet.Models.Data = dsdm
        Dim setarray As Object(,) = New Object(5, 10) {}

        Dim i As Integer
        Dim j As Integer

        For i = 0 To 4
            For j = 0 To 9
                ' Each entry holds the sum of its indices, for example setarray(2, 3) = 5.
                setarray(i, j) = i + j
            Next j
        Next i

        ' The array is placed with its first row at model row 1, column 0. So setarray(2, 3) = 5
        ' lands in row 3, column 3.
        dsdm.SetArray(1, 0, setarray)


    End Sub

    Private Sub MenuItem55_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem55.Click

        'SetModelDataColumn(Int,Int)
        Dim dsdm As DefaultSheetDataModel
        Dim tab As DataTable = New DataTable("Testing")
        tab.Columns.Add("Number")
        tab.Columns.Add("Letter")
        tab.Rows.Add(New Object() {"1", "One"})
        tab.Rows.Add(New Object() {"2", "Two"})

        dsdm = New DefaultSheetDataModel(tab)
        FpSpread1.ActiveSheet.Models.Data = dsdm

        ' Swaps what the two model columns show. Model column 0 now draws from data column 1
        ' (Letter), and model column 1 from data column 0 (Number).
        dsdm.SetModelDataColumn(0, 1)
        dsdm.SetModelDataColumn(1, 0)

    End Sub

    Private Sub MenuItem56_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem56.Click

        'SetModelDataColumn(Int,String)
        Dim dsdm As DefaultSheetDataModel
        Dim tab As DataTable = New DataTable("Testing")
        tab.Columns.Add("Number")
        tab.Columns.Add("Letter")
        tab.Rows.Add(New Object() {"1", "One"})
        tab.Rows.Add(New Object() {"2", "Two"})

        dsdm = New DefaultSheetDataModel(tab)
        FpSpread1.ActiveSheet.Models.Data = dsdm

        ' Same swap as the handler above, naming the data columns instead of giving their indices.
        dsdm.SetModelDataColumn(0, "Letter")
        dsdm.SetModelDataColumn(1, "Number")

    End Sub

    Private Sub MenuItem57_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem57.Click

        'SetValue(Int,Int,Object)
        Dim dsdm As DefaultSheetDataModel = New DefaultSheetDataModel(5, 5)

        FpSpread1.ActiveSheet.Models.Data = dsdm

        dsdm.SetValue(0, 0, "TestValue")
    End Sub

    Private Sub MenuItem59_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem59.Click

        'Swap
        Dim dsdm As DefaultSheetDataModel = New DefaultSheetDataModel(5, 5)

        FpSpread1.ActiveSheet.Models.Data = dsdm

        ' Set to view
        Dim i As Integer
        Dim j As Integer
        For i = 0 To 4
            For j = 0 To 4
                ' Each cell gets its row index plus 1, so rows 0 to 4 hold 1 to 5 across every
                ' column.
                dsdm.SetValue(i, j, i + 1)
            Next j
        Next i


        ' The arguments are the first block's row and column, the second block's row and column,
        ' then row and column counts. The 2 by 2 block A1:B2 (values 1 and 2) trades places with
        ' A4:B5 (values 4 and 5). Rows 0 and 1 end up showing 4 and 5, and rows 3 and 4 showing 1
        ' and 2.
        dsdm.Swap(0, 0, 3, 0, 2, 2)
    End Sub

    ' DefaultSheetDataModel 属性
    Private Sub MenuItem61_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem61.Click

        'AutoCalculation
        Dim dsdm As DefaultSheetDataModel = New DefaultSheetDataModel(5, 5)

        FpSpread1.ActiveSheet.Models.Data = dsdm

        dsdm.SetValue(0, 0, 10)
        dsdm.SetValue(1, 0, 20)
        dsdm.SetFormula(1, 1, "Sum(A1, A2)")
        Dim re As DialogResult = MessageBox.Show("是否自动计算公式??", "自动计算", MessageBoxButtons.YesNo)
        If (re = DialogResult.Yes) Then
            dsdm.SetValue(1, 0, 80)
            ' B2 starts as 10 + 20 = 30. On Yes, A2 changes to 80 first and AutoCalculation is
            ' switched on afterwards, so the recalculated sum is 10 + 80 = 90.
            dsdm.AutoCalculation = True
        End If

    End Sub

    Private Sub MenuItem63_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem63.Click

        'AutoGenerateColumns

        ' Set up the connection and sql to select all information from
        ' the patients table. 
        Dim path As String = GetDBPath()
        Dim connection_string As String = "Provider=Microsoft.JET.OLEDB.4.0;data source= " & path

        Dim connection As OleDbConnection
        ' Query strings to select a table
        Dim dbSQL1 As String = "SELECT * FROM Patients"

        connection = New OleDbConnection(connection_string)

        Dim dsPatients As DataSet = New DataSet()

        Dim myPatientsAdapter As OleDbDataAdapter
        myPatientsAdapter = New OleDbDataAdapter(dbSQL1, connection)
        myPatientsAdapter.Fill(dsPatients, "Patients")

        Dim myApptsAdapter As OleDbDataAdapter
        myApptsAdapter = New OleDbDataAdapter("SELECT * FROM Appointment", connection)
        ' Both adapters share one connection. Each Fill opens it while closed and closes it
        ' afterwards, and each adds its own table name to dsPatients.
        myApptsAdapter.Fill(dsPatients, "Appointment")

        Dim rel1 As DataRelation
        ' Adding this relation makes LName in Patients a unique key, so Relations.Add throws if
        ' two patients share a last name.
        rel1 = New DataRelation("PatientRel", _
            dsPatients.Tables("Patients").Columns("LName"), _
            dsPatients.Tables("Appointment").Columns("LName"))

        dsPatients.Relations.Add(rel1)

        Dim dsdm As DefaultSheetDataModel = New DefaultSheetDataModel(dsPatients)

        FpSpread1.ActiveSheet.Models.Data = dsdm

        ' AutoGenerateColumns is turned on after the DataSet, with its Patients-to-Appointment
        ' relation, is bound and shown. The model then builds its columns from the bound data.
        dsdm.AutoGenerateColumns = True

    End Sub

    Private Sub MenuItem64_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem64.Click
        Dim bool As Boolean
        Dim dsdm As DefaultSheetDataModel
        Dim tab As DataTable = New DataTable("Testing")
        tab.Columns.Add("Number")
        tab.Columns.Add("Letter")
        tab.Rows.Add(New Object() {"1", "One"})
        tab.Rows.Add(New Object() {"2", "Two"})

        dsdm = New DefaultSheetDataModel(tab)
        FpSpread1.ActiveSheet.Models.Data = dsdm

        dsdm.SetModelDataColumn(0, "Letter")
        dsdm.SetModelDataColumn(1, "Number")
        ' Asked after the two model columns were remapped, so the answer reflects the model in
        ' that altered state.
        bool = dsdm.CanSerializeXml

        ListBox1.Items.Add(bool.ToString)
    End Sub

    Private Sub MenuItem65_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem65.Click

        'ChildRelationCount
        ' Set up the connection and sql to select all information from
        ' the patients table
        Dim path As String = GetDBPath()
        Dim connection_string As String = "Provider=Microsoft.JET.OLEDB.4.0;data source= " & path

        Dim connection As OleDbConnection
        ' Query strings to select a table
        Dim dbSQL1 As String = "SELECT * FROM Patients"

        connection = New OleDbConnection(connection_string)

        Dim dsPatients As DataSet = New DataSet()

        Dim myPatientsAdapter As OleDbDataAdapter
        myPatientsAdapter = New OleDbDataAdapter(dbSQL1, connection)
        myPatientsAdapter.Fill(dsPatients, "Patients")

        Dim myApptsAdapter As OleDbDataAdapter
        myApptsAdapter = New OleDbDataAdapter("SELECT * FROM Appointment", connection)
        myApptsAdapter.Fill(dsPatients, "Appointment")

        Dim rel1 As DataRelation
        rel1 = New DataRelation("PatientRel", _
            dsPatients.Tables("Patients").Columns("LName"), _
            dsPatients.Tables("Appointment").Columns("LName"))

        dsPatients.Relations.Add(rel1)

        Dim dsdm As DefaultSheetDataModel = New DefaultSheetDataModel(dsPatients)

        FpSpread1.ActiveSheet.Models.Data = dsdm

        dsdm.AutoGenerateColumns = True
        ' Read after binding. The DataSet holds the single PatientRel relation from Patients to
        ' Appointment.
        Dim num As Integer = dsdm.ChildRelationCount
        ListBox1.Items.Add(num.ToString)

    End Sub


    Private Sub MenuItem66_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem66.Click

        'ColumnCount

        Dim dsdm As DefaultSheetDataModel = New DefaultSheetDataModel

        ' Gives 4 rows by 8 columns, with ColumnCount set before RowCount, the reverse of the
        ' order in the first handler.
        dsdm.ColumnCount = 8
        dsdm.RowCount = 4

        FpSpread1.ActiveSheet.Models.Data = dsdm
    End Sub

    Private Sub MenuItem67_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem67.Click

        'DataMember
        Dim ds As DataSet = New DataSet()
        Dim tabEmployees As DataTable = New DataTable("Employees")
        Dim tabDivisions As DataTable = New DataTable("Division")

        tabEmployees.Columns.Add("LastName")
        tabEmployees.Columns.Add("FirstName")
        tabEmployees.Rows.Add(New Object() {"Jones", "Marianne"})
        tabEmployees.Rows.Add(New Object() {"Fieldes", "Anna"})

        tabDivisions.Columns.Add("Section")
        tabDivisions.Columns.Add("Specialty")
        tabDivisions.Rows.Add(New Object() {"Finance", "Taxes"})
        tabDivisions.Rows.Add(New Object() {"Mergers", "Legal"})
        ds.Tables.AddRange(New DataTable() {tabEmployees, tabDivisions})

        Dim dsdm As DefaultSheetDataModel = New DefaultSheetDataModel(ds)
        ' Both tables come in through the constructor. DataMember then picks Division, so the
        ' sheet shows Section and Specialty with two rows instead of the Employees data.
        dsdm.DataMember = "Division"


        FpSpread1.ActiveSheet.Models.Data = dsdm
    End Sub

    Private Sub MenuItem68_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem68.Click

        ' DataSource example
        Dim ds As DataSet = New DataSet()
        Dim tabEmployees As DataTable = New DataTable("Employees")
        Dim tabDivisions As DataTable = New DataTable("Division")

        tabEmployees.Columns.Add("LastName")
        tabEmployees.Columns.Add("FirstName")
        tabEmployees.Rows.Add(New Object() {"Jones", "Marianne"})
        tabEmployees.Rows.Add(New Object() {"Fieldes", "Anna"})

        tabDivisions.Columns.Add("Section")
        tabDivisions.Columns.Add("Specialty")
        tabDivisions.Rows.Add(New Object() {"Finance", "Taxes"})
        tabDivisions.Rows.Add(New Object() {"Mergers", "Legal"})
        ds.Tables.AddRange(New DataTable() {tabEmployees, tabDivisions})

        Dim dsdm As DefaultSheetDataModel = New DefaultSheetDataModel
        ' Reaches the same binding through properties on a model created empty, instead of through
        ' the constructor.
        dsdm.DataSource = ds
        dsdm.DataMember = "Division"

        FpSpread1.ActiveSheet.Models.Data = dsdm

    End Sub

    Private Sub MenuItem69_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem69.Click

        'Iteration/MaximumIterations
        Dim dsdm As DefaultSheetDataModel = New DefaultSheetDataModel(10, 10)
        FpSpread1.ActiveSheet.Models.Data = dsdm

        dsdm.SetValue(0, 0, 20)
        dsdm.SetValue(0, 1, 10)
        dsdm.SetValue(0, 2, 10)

        dsdm.Iteration = True
        dsdm.MaximumIterations = 3

        ' A1 = B1 + C1 and C1 = A1 * 3 refer to each other. Iteration and its 3-pass limit are set
        ' before these formulas, so the cycle is created with repeated evaluation already allowed
        ' and capped.
        dsdm.SetFormula(0, 0, "B1+C1")
        dsdm.SetFormula(0, 2, "A1*3")

    End Sub

    Private Sub MenuItem70_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem70.Click

        'ItemType
        Dim data As String() = New String(4) {"Ronnie", "Jack", "Lori", "Max", "Tricky"}
        Dim dsdm As DefaultSheetDataModel = New DefaultSheetDataModel(5, 5)
        dsdm.DataSource = data

        FpSpread1.ActiveSheet.Models.Data = dsdm

        ' ItemType is the element type the model takes from the bound array, listed by its full
        ' type name.
        Dim tab As Type = dsdm.ItemType
        ListBox1.Items.Add(tab.ToString())
    End Sub

    Private Sub MenuItem71_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem71.Click

        'NonEmptyColumnCount
        Dim data As String() = New String(4) {"Ronnie", "Jack", "Lori", "Max", "Tricky"}
        Dim dsdm As DefaultSheetDataModel = New DefaultSheetDataModel(5, 5)
        dsdm.DataSource = data

        FpSpread1.ActiveSheet.Models.Data = dsdm
        ' Counts the columns and rows holding content once the five-name array is bound. Both
        ' numbers go to the list together.
        Dim numCol As Integer = dsdm.NonEmptyColumnCount
        Dim numRow As Integer = dsdm.NonEmptyRowCount

        ListBox1.Items.AddRange(New Object() {numCol.ToString, numRow.ToString})
    End Sub

    Private Sub MenuItem72_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem72.Click

        'NonEmptyRowCount
        Dim data As String() = New String(4) {"Ronnie", "Jack", "Lori", "Max", "Tricky"}
        Dim dsdm As DefaultSheetDataModel = New DefaultSheetDataModel(5, 5)
        dsdm.DataSource = data

        FpSpread1.ActiveSheet.Models.Data = dsdm

        ' Same bound array and the same two counts as the handler above.
        Dim numCol As Integer = dsdm.NonEmptyColumnCount
        Dim numRow As Integer = dsdm.NonEmptyRowCount

        ListBox1.Items.AddRange(New Object() {numCol.ToString, numRow.ToString})

    End Sub

    Private Sub MenuItem73_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem73.Click

        ' Parent
        Dim ds As DataSet = New DataSet
        Dim tabEmployees As DataTable = New DataTable("Employees")
        Dim tabDivisions As DataTable = New DataTable("Division")

        tabEmployees.Columns.Add("LastName")
        tabEmployees.Columns.Add("FirstName")
        tabEmployees.Rows.Add(New Object() {"Jones", "Marianne"})
        tabEmployees.Rows.Add(New Object() {"Fieldes", "Anna"})

        tabDivisions.Columns.Add("Section")
        tabDivisions.Columns.Add("Specialty")
        tabDivisions.Rows.Add(New Object() {"Finance", "Taxes"})
        tabDivisions.Rows.Add(New Object() {"Mergers", "Legal"})
        ds.Tables.AddRange(New DataTable() {tabEmployees, tabDivisions})

        Dim dsdm As DefaultSheetDataModel = New DefaultSheetDataModel
        Dim sds As IDataSourceSupport
        ' CType to IDataSourceSupport needs FpSpread1's current data model to implement that
        ' interface; otherwise it throws InvalidCastException. The DataSet is bound on that
        ' existing model, not on dsdm.
        sds = CType(FpSpread1.ActiveSheet.Models.Data, IDataSourceSupport)
        sds.DataSource = ds


        ' The same object, cast to IChildModelSupport, becomes dsdm's Parent. FpSpread2 is then
        ' given that parent, so both controls share one model instance.
        dsdm.Parent = CType(sds, IChildModelSupport)

        FpSpread2.ActiveSheet.Models.Data = dsdm.Parent

    End Sub

    Private Sub MenuItem74_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem74.Click

        'ReferenceStyle
        Dim dsdm As DefaultSheetDataModel = New DefaultSheetDataModel(5, 5)

        ' The A1 style is chosen before SetFormula, so 'Sum(A1,A2)' is read as column letter plus
        ' 1-based row. B2 = 5 + 5 = 10.
        dsdm.ReferenceStyle = ReferenceStyle.A1

        dsdm.SetValue(0, 0, 5)
        dsdm.SetValue(1, 0, 5)

        dsdm.SetFormula(1, 1, "Sum(A1,A2)")
        FpSpread1.ActiveSheet.Models.Data = dsdm

    End Sub

    Private Sub MenuItem76_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)


    End Sub

    Private Sub MenuItem77_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim dsdm As DefaultSheetDataModel = New DefaultSheetDataModel(5, 5)
    End Sub

    Private Sub MenuItem78_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem78.Click

        ' Returns both controls to their initial state and empties the list. The other handlers
        ' only ever append to the list, so results pile up until this runs.
        FpSpread1.Reset()
        FpSpread2.Reset()
        ListBox1.Items.Clear()

    End Sub

    Private Sub MenuItem79_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem79.Click

        'AddRowtoDataModel
        Dim ds As DataSet = New DataSet
        Dim tabEmployees As DataTable = New DataTable("Employees")
        Dim tabDivisions As DataTable = New DataTable("Division")

        tabEmployees.Columns.Add("LastName")
        tabEmployees.Columns.Add("FirstName")
        tabEmployees.Rows.Add(New Object() {"Jones", "Marianne"})
        tabEmployees.Rows.Add(New Object() {"Fieldes", "Anna"})

        tabDivisions.Columns.Add("Section")
        tabDivisions.Columns.Add("Specialty")
        tabDivisions.Rows.Add(New Object() {"Finance", "Taxes"})
        tabDivisions.Rows.Add(New Object() {"Mergers", "Legal"})
        ds.Tables.AddRange(New DataTable() {tabEmployees, tabDivisions})

        Dim dsdm As DefaultSheetDataModel = New DefaultSheetDataModel
        dsdm.DataSource = ds
        dsdm.DataMember = "Division"


        ' Adds a record to the Division table at row 1 through the model, before the model is
        ' shown. The sheet opens with the two original rows plus the new one.
        dsdm.AddRowToDataSource(1, True)

        FpSpread1.ActiveSheet.Models.Data = dsdm

    End Sub
    Private Sub MenuItem80_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem80.Click


        ' DataSource example
        Dim ds As DataSet = New DataSet()
        Dim tabEmployees As DataTable = New DataTable("Employees")
        Dim tabDivisions As DataTable = New DataTable("Division")

        tabEmployees.Columns.Add("LastName")
        tabEmployees.Columns.Add("FirstName")
        tabEmployees.Rows.Add(New Object() {"Jones", "Marianne"})
        tabEmployees.Rows.Add(New Object() {"Fieldes", "Anna"})

        tabDivisions.Columns.Add("Section")
        tabDivisions.Columns.Add("Specialty")
        tabDivisions.Rows.Add(New Object() {"Finance", "Taxes"})
        tabDivisions.Rows.Add(New Object() {"Mergers", "Legal"})
        ds.Tables.AddRange(New DataTable() {tabEmployees, tabDivisions})

        ' Binds the form-level model field rather than a local, so the binding survives the click.
        ' The handler that calls AddRowToDataSource on this field needs this binding in place
        ' first.
        model.DataSource = ds
        model.DataMember = "Division"

        FpSpread1.ActiveSheet.Models.Data = model
    End Sub

    Private Sub MenuItem81_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem81.Click

        ' Each click inserts another row at position 1 of the Division table on the shared model.
        ' The sheet already displays this model, so it is not reassigned.
        model.AddRowToDataSource(1, True)
    End Sub

    Private Sub MenuItem75_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem75.Click

        'AddCustomName
        Dim dsdm As DefaultSheetDataModel = New DefaultSheetDataModel(10, 10)

        ' Registers 'Alpha' as a ready-made constant expression rather than formula text, so B2's
        ' formula 'Alpha' evaluates to 10.
        dsdm.AddCustomName("Alpha", New DoubleExpression(10))
        dsdm.SetFormula(1, 1, "Alpha")

        FpSpread1.ActiveSheet.Models.Data = dsdm

    End Sub

    Private Sub MenuItem76_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem76.Click

        'AddCustomName
        Dim dsdm As DefaultSheetDataModel = New DefaultSheetDataModel(10, 10)
        ' The values are filled in after the formula that uses the name. Once evaluated, B2 = A1 +
        ' A2 = 10 + 10 = 20.
        dsdm.AddCustomName("Alpha", "Sum(A1,A2)", 1, 1)
        dsdm.SetFormula(1, 1, "Alpha")
        dsdm.SetValue(0, 0, 10)
        dsdm.SetValue(1, 0, 10)

        FpSpread1.ActiveSheet.Models.Data = dsdm
    End Sub

    Private Sub MenuItem77_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem77.Click

        'AddUnboundRows
        Dim ds As DataSet = New DataSet
        Dim tabEmployees As DataTable = New DataTable("Employees")
        Dim tabDivisions As DataTable = New DataTable("Division")

        tabEmployees.Columns.Add("LastName")
        tabEmployees.Columns.Add("FirstName")
        tabEmployees.Rows.Add(New Object() {"Jones", "Marianne"})
        tabEmployees.Rows.Add(New Object() {"Fieldes", "Anna"})

        tabDivisions.Columns.Add("Section")
        tabDivisions.Columns.Add("Specialty")
        tabDivisions.Rows.Add(New Object() {"Finance", "Taxes"})
        tabDivisions.Rows.Add(New Object() {"Mergers", "Legal"})
        ds.Tables.AddRange(New DataTable() {tabEmployees, tabDivisions})

        Dim dsdm As DefaultSheetDataModel = New DefaultSheetDataModel
        dsdm.DataSource = ds
        dsdm.DataMember = "Division"
        ' Inserts 3 rows at index 1 that belong to the model, not to the Division table. The two
        ' data rows then sit at model rows 0 and 4.
        dsdm.AddUnboundRows(1, 3)

        FpSpread1.ActiveSheet.Models.Data = dsdm
    End Sub

    Private Sub MenuItem82_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim dsdm As DefaultSheetDataModel = New DefaultSheetDataModel(10, 10)
    End Sub

    Private Sub MenuItem82_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem82.Click

        'GetCustomName(String,Int,Int)
        Dim dsdm As DefaultSheetDataModel = New DefaultSheetDataModel(10, 10)
        dsdm.AddCustomName("Alpha", "Sum(A1,A2)", 1, 1)
        dsdm.SetFormula(1, 1, "Alpha")
        dsdm.SetValue(0, 0, 10)
        dsdm.SetValue(1, 0, 10)

        FpSpread1.ActiveSheet.Models.Data = dsdm

        ' This overload also takes the row and column, 1 and 1, the same values given when Alpha
        ' was added.
        ListBox1.Items.Add(dsdm.GetCustomName("Alpha", 1, 1).ToString)
    End Sub

    Private Sub MenuItem83_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem83.Click

        'GetCustomFunction
        Dim dsdm As DefaultSheetDataModel = New DefaultSheetDataModel(5, 5)
        dsdm.AddCustomFunction(New CubeFunctionInfo)
        dsdm.SetFormula(1, 1, "Cube(4)")
        dsdm.AddCustomFunction(New AddFunctionInfo)
        dsdm.SetFormula(2, 2, "Add(10)")

        FpSpread1.ActiveSheet.Models.Data = dsdm

        ' The lookup uses 'Cube' while Name returns 'CUBE', the same casing as the formula
        ' 'Cube(4)'. The listed MinArgs of the returned object is 1.
        Dim func As FunctionInfo = dsdm.GetCustomFunction("Cube")

        ListBox1.Items.Add(func.MinArgs.ToString)


    End Sub

    Private Sub MenuItem84_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem84.Click

        'GetCustomNameEnumerator
        Dim dsdm As DefaultSheetDataModel = New DefaultSheetDataModel(10, 10)
        dsdm.AddCustomName("Alpha", "Sum(A1,A2)", 1, 1)
        ' Beta multiplies A1 by A2 and is given row 2, column 2, the cell C3 that uses it. So C3 =
        ' 10 * 10 = 100, while Alpha makes B2 = 20. The enumerator then lists the defined names.
        dsdm.AddCustomName("Beta", "A1*A2", 2, 2)
        dsdm.SetFormula(1, 1, "Alpha")
        dsdm.SetFormula(2, 2, "Beta")
        dsdm.SetValue(0, 0, 10)
        dsdm.SetValue(1, 0, 10)

        FpSpread1.ActiveSheet.Models.Data = dsdm

        Dim etr As System.Collections.IEnumerator = dsdm.GetCustomNameEnumerator()

        Do While (etr.MoveNext())
            ListBox1.Items.Add(etr.Current)
        Loop
    End Sub

    Private Sub MenuItem85_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem85.Click

        'GetExpression
        Dim dsdm As DefaultSheetDataModel = New DefaultSheetDataModel(10, 10)
        dsdm.AddCustomName("Alpha", "Sum(A1,A2)", 1, 1)
        dsdm.AddCustomName("Beta", "A1*A2", 2, 2)
        dsdm.SetFormula(1, 1, "Alpha")
        dsdm.SetFormula(2, 2, "Beta")
        dsdm.SetValue(0, 0, 10)
        dsdm.SetValue(1, 0, 10)

        FpSpread1.ActiveSheet.Models.Data = dsdm

        ' GetExpression returns the parsed expression object behind B2, whose formula is the name
        ' Alpha. Its ToString text goes to the list.
        Dim expr As Expression = dsdm.GetExpression(1, 1)

        ListBox1.Items.Add(expr.ToString)

    End Sub

    Private Sub MenuItem37_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem37.Click

        'GetUnboundValue
        Dim ds As DataSet = New DataSet
        Dim tabEmployees As DataTable = New DataTable("Employees")
        Dim tabDivisions As DataTable = New DataTable("Division")

        tabEmployees.Columns.Add("LastName")
        tabEmployees.Columns.Add("FirstName")
        tabEmployees.Rows.Add(New Object() {"Jones", "Marianne"})
        tabEmployees.Rows.Add(New Object() {"Fieldes", "Anna"})

        tabDivisions.Columns.Add("Section")
        tabDivisions.Columns.Add("Specialty")
        tabDivisions.Rows.Add(New Object() {"Finance", "Taxes"})
        tabDivisions.Rows.Add(New Object() {"Mergers", "Legal"})
        ds.Tables.AddRange(New DataTable() {tabEmployees, tabDivisions})

        Dim dsdm As DefaultSheetDataModel = New DefaultSheetDataModel
        dsdm.DataSource = ds
        dsdm.DataMember = "Division"
        dsdm.AddUnboundRows(1, 3)

        ' Row 1 is the first of the three unbound rows, so this value belongs to the model rather
        ' than to Division. GetUnboundValue then reads it back from that row.
        dsdm.SetValue(1, 0, "Unbound Value")

        Dim unboundvalue As Object = dsdm.GetUnboundValue(1, 0)

        ListBox1.Items.Add(unboundvalue.ToString)

        FpSpread1.ActiveSheet.Models.Data = dsdm
    End Sub

    Private Sub MenuItem86_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem86.Click

        'IsRowBound
        Dim ds As DataSet = New DataSet
        Dim tabEmployees As DataTable = New DataTable("Employees")
        Dim tabDivisions As DataTable = New DataTable("Division")

        tabEmployees.Columns.Add("LastName")
        tabEmployees.Columns.Add("FirstName")
        tabEmployees.Rows.Add(New Object() {"Jones", "Marianne"})
        tabEmployees.Rows.Add(New Object() {"Fieldes", "Anna"})

        tabDivisions.Columns.Add("Section")
        tabDivisions.Columns.Add("Specialty")
        tabDivisions.Rows.Add(New Object() {"Finance", "Taxes"})
        tabDivisions.Rows.Add(New Object() {"Mergers", "Legal"})
        ds.Tables.AddRange(New DataTable() {tabEmployees, tabDivisions})

        Dim dsdm As DefaultSheetDataModel = New DefaultSheetDataModel
        dsdm.DataSource = ds
        dsdm.DataMember = "Division"
        dsdm.AddUnboundRows(1, 3)
        ' Row 1 is one of the inserted unbound rows, so the reported value is for a row with no
        ' Division record behind it.
        ListBox1.Items.Add(dsdm.IsRowBound(1).ToString)

        FpSpread1.ActiveSheet.Models.Data = dsdm
    End Sub

    Private Sub MenuItem87_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem87.Click

        'RemoveCustomName
        Dim dsdm As DefaultSheetDataModel = New DefaultSheetDataModel(10, 10)
        dsdm.AddCustomName("Alpha", "Sum(A1,A2)", 1, 1)
        dsdm.SetFormula(1, 1, "Alpha")
        dsdm.SetValue(0, 0, 10)
        dsdm.SetValue(1, 0, 10)


        FpSpread1.ActiveSheet.Models.Data = dsdm

        Dim re As DialogResult = MessageBox.Show("是否移除自定义名称??", "移除", MessageBoxButtons.YesNo)
        If (re = DialogResult.Yes) Then
            ' Removes Alpha while B2 still refers to it, then re-evaluates every formula.
            dsdm.RemoveCustomName("Alpha")
            dsdm.RecalculateAll()
        End If
    End Sub

    Private Sub MenuItem88_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem88.Click

        'Serialize(XmlTextWriter,Boolean)
        Dim ds As DataSet = New DataSet
        Dim tabEmployees As DataTable = New DataTable("Employees")
        Dim tabDivisions As DataTable = New DataTable("Division")

        tabEmployees.Columns.Add("LastName")
        tabEmployees.Columns.Add("FirstName")
        tabEmployees.Rows.Add(New Object() {"Jones", "Marianne"})
        tabEmployees.Rows.Add(New Object() {"Fieldes", "Anna"})

        tabDivisions.Columns.Add("Section")
        tabDivisions.Columns.Add("Specialty")
        tabDivisions.Rows.Add(New Object() {"Finance", "Taxes"})
        tabDivisions.Rows.Add(New Object() {"Mergers", "Legal"})
        ds.Tables.AddRange(New DataTable() {tabEmployees, tabDivisions})

        Dim dsdm As DefaultSheetDataModel = New DefaultSheetDataModel
        dsdm.DataSource = ds
        dsdm.DataMember = "Division"

        FpSpread1.ActiveSheet.Models.Data = dsdm

        Dim st As String = Application.StartupPath & "\myser.xml"

        Dim s As System.IO.Stream = File.Open(st, System.IO.FileMode.Create)

        Dim w As XmlTextWriter = New XmlTextWriter(s, Encoding.UTF8)

        w.Formatting = Formatting.Indented
        w.Indentation = 2

        w.WriteStartDocument()
        w.WriteStartElement("DataModel")

        ' The Boolean overload is called with True on a model bound to the DataSet. This writes
        ' the same file the Deserialize handler reads.
        dsdm.Serialize(w, True)
        w.WriteEndElement()
        w.WriteEndDocument()

        w.Close()
    End Sub

    Private Sub MenuItem89_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem89.Click

        'SetExpression
        Dim dsdm As DefaultSheetDataModel = New DefaultSheetDataModel(10, 10)
        ' Places an expression object straight into B2, with no formula text to parse, so the cell
        ' evaluates to 20.
        dsdm.SetExpression(1, 1, New DoubleExpression(20))
        FpSpread1.ActiveSheet.Models.Data = dsdm
    End Sub

    Private Sub MenuItem58_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem58.Click
        Dim dsdm As DefaultSheetDataModel = New DefaultSheetDataModel(10, 10)

        FpSpread1.ActiveSheet.Models.Data = dsdm

        dsdm.SetValue(0, 0, 20)
        dsdm.SetValue(0, 1, 10)
        dsdm.SetValue(0, 2, 10)

        dsdm.Iteration = True
        dsdm.MaximumIterations = 3
        ' Same circular pair as the Iteration handler, with MaximumChange set to 1000 beside the
        ' 3-pass cap. All three settings come before the formulas that form the cycle.
        dsdm.MaximumChange = 1000
        dsdm.SetFormula(0, 0, "B1+C1")
        dsdm.SetFormula(0, 2, "A1*3")

    End Sub



End Class
