Imports System.Data.OleDb
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.Model


Partial Public Class IChildModelForm

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    ''' <summary>
    ''' Builds the path to Patients2000.mdb from a registry value, falling back to a fixed folder
    ''' when the key is absent. The registry value is expected to end with a backslash, because the
    ''' file name is appended directly. If the key exists but the value does not, GetValue returns
    ''' Nothing and VB concatenation treats it as empty, so only the bare file name is left and it
    ''' resolves against the working directory.
    ''' </summary>
    Private Function GetDBPath() As String
        Dim dbPath As String

        Dim newKey As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.ClassesRoot.OpenSubKey("FarPoint.Win.Spread\Common")
        If (Not IsNothing(newKey)) Then
            dbPath = newKey.GetValue("v52005")
            newKey.Close()

        Else
            ' This path has no drive letter, so it resolves against the root of the current drive.
            dbPath = "\Program Files\FarPoint Technologies\Spread.WinForms.5.dotNet20\Common\"
        End If
        dbPath = dbPath + "Patients2000.mdb"
        Return dbPath

    End Function

    Private Sub MenuItem3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem3.Click
        Dim dbPath As String = GetDBPath()

        ' Fill opens and closes this connection itself, so no explicit Open or Close is needed.
        Dim spreadDspConnect As String = "Provider=Microsoft.JET.OLEDB.4.0;data source= " + dbPath
        'create a new string to create a new data set and table
        Dim dsSpreadSelect As String = "SELECT * FROM Patients"

        'used to access a Jet data source
        Dim spreadDspConn As OleDbConnection = New OleDbConnection(spreadDspConnect)

        'create a data set that will hold the data source - do not specify the data base 
        Dim spreadDspDataSet As DataSet = New DataSet

        'create a new data Adapter to hold our data and data table using the connection to the Patients database and the string "dsSpreadSelect"
        'to fill the table with values
        Dim spreadDspDataAdapter As OleDbDataAdapter = New OleDbDataAdapter(dsSpreadSelect, spreadDspConn)

        'fill the data set with the contents of our adapter through the Fill Method 
        spreadDspDataAdapter.Fill(spreadDspDataSet, "Patients")    
    
        'create a new data Adapter to hold our data and data table using the connection to the Patients database and the string "dsSpreadSelect"
        'to fill the table with values

        Dim spreadDspDataAdapter2 As OleDbDataAdapter = New OleDbDataAdapter(dsSpreadSelect, spreadDspConn)

        ' Both adapters run the same query, so "Appointment" gets the Patients columns. That is
        ' why LName and HospNo exist in both tables.
        spreadDspDataAdapter2.Fill(spreadDspDataSet, "Appointment")

        ' Both tables must be filled before this line, or Tables("Appointment") is Nothing. With
        ' default constraints, adding the relation requires LName values to be unique in Patients
        ' and throws otherwise.
        Dim rel As System.Data.DataRelation = New System.Data.DataRelation("PatientRel", spreadDspDataSet.Tables("Patients").Columns("LName"), spreadDspDataSet.Tables("Appointment").Columns("LName"))

        ' Each click builds a new DataSet, so "PatientRel" is added only once per set; adding the
        ' same name twice to one set would throw.
        spreadDspDataSet.Relations.Add(rel)


        ' Relations are added before binding so the sheet's data model can offer them as child
        ' relations.
        FpSpread1.DataSource = spreadDspDataSet

        ' The conversion throws InvalidCastException if the bound data model does not implement
        ' IChildModelSupport.
        Dim childModel As IChildModelSupport = FpSpread1.ActiveSheet.Models.Data

        Dim childRelationName As String = childModel.GetChildRelation(0)
        ' Row 0's child rows are the Appointment rows sharing its LName. With both tables loaded
        ' by the same query and LName unique in the parent, this is normally 1.
        Dim childDataModel As ISheetDataModel = childModel.GetChildDataModel(0, childRelationName)
        Label1.Text = "The number of rows in the child model is " + childDataModel.RowCount.ToString

    End Sub

    Private Sub MenuItem4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem4.Click
        Dim dbPath As String = GetDBPath()

        Dim spreadDspConnect As String = "Provider=Microsoft.JET.OLEDB.4.0;data source= " + dbPath
        'create a new string to create a new data set and table
        Dim dsSpreadSelect As String = "SELECT * FROM Patients"

        'used to access a Jet data source
        Dim spreadDspConn As OleDbConnection = New OleDbConnection(spreadDspConnect)

        'create a data set that will hold the data source - do not specify the data base 
        Dim spreadDspDataSet As DataSet = New DataSet

        'create a new data Adapter to hold our data and data table using the connection to the Patients database and the string "dsSpreadSelect"
        'to fill the table with values
        Dim spreadDspDataAdapter As OleDbDataAdapter = New OleDbDataAdapter(dsSpreadSelect, spreadDspConn)

        'fill the data set with the contents of our adapter through the Fill Method 
        spreadDspDataAdapter.Fill(spreadDspDataSet, "Patients")

        'create a new data Adapter to hold our data and data table using the connection to the Patients database and the string "dsSpreadSelect"
        'to fill the table with values

        Dim spreadDspDataAdapter2 As OleDbDataAdapter = New OleDbDataAdapter(dsSpreadSelect, spreadDspConn)

        spreadDspDataAdapter2.Fill(spreadDspDataSet, "Appointment")

        Dim rel As System.Data.DataRelation = New System.Data.DataRelation("PatientRel", spreadDspDataSet.Tables("Patients").Columns("LName"), spreadDspDataSet.Tables("Appointment").Columns("LName"))

        spreadDspDataSet.Relations.Add(rel)


        FpSpread1.DataSource = spreadDspDataSet

        Dim childModel As IChildModelSupport = FpSpread1.ActiveSheet.Models.Data

        ' Index 0 selects the first child relation. With only "PatientRel" added, that is the name
        ' shown.
        Dim childRelationName As String = childModel.GetChildRelation(0)
        Label1.Text = "The name of the child relation is " + childRelationName
    End Sub

    Private Sub MenuItem6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem6.Click
        Dim dbPath As String = GetDBPath()

        Dim spreadDspConnect As String = "Provider=Microsoft.JET.OLEDB.4.0;data source= " + dbPath
        'create a new string to create a new data set and table
        Dim dsSpreadSelect As String = "SELECT * FROM Patients"

        'used to access a Jet data source
        Dim spreadDspConn As OleDbConnection = New OleDbConnection(spreadDspConnect)

        'create a data set that will hold the data source - do not specify the data base 
        Dim spreadDspDataSet As DataSet = New DataSet

        'create a new data Adapter to hold our data and data table using the connection to the Patients database and the string "dsSpreadSelect"
        'to fill the table with values
        Dim spreadDspDataAdapter As OleDbDataAdapter = New OleDbDataAdapter(dsSpreadSelect, spreadDspConn)

        'fill the data set with the contents of our adapter through the Fill Method 
        spreadDspDataAdapter.Fill(spreadDspDataSet, "Patients")

        'create a new data Adapter to hold our data and data table using the connection to the Patients database and the string "dsSpreadSelect"
        'to fill the table with values

        Dim spreadDspDataAdapter2 As OleDbDataAdapter = New OleDbDataAdapter(dsSpreadSelect, spreadDspConn)

        spreadDspDataAdapter2.Fill(spreadDspDataSet, "Appointment")

        Dim rel As System.Data.DataRelation = New System.Data.DataRelation("PatientRel", spreadDspDataSet.Tables("Patients").Columns("LName"), spreadDspDataSet.Tables("Appointment").Columns("LName"))

        spreadDspDataSet.Relations.Add(rel)


        FpSpread1.DataSource = spreadDspDataSet

        Dim childModel As IChildModelSupport = FpSpread1.ActiveSheet.Models.Data

        ' Only "PatientRel" is added here, so this count reflects a single relation with Patients
        ' as parent.
        Dim count As Integer = childModel.ChildRelationCount
        Label1.Text = "The number of child relations is " + count.ToString

    End Sub

    Private Sub MenuItem7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem7.Click
        Dim dbPath As String = GetDBPath()

        Dim spreadDspConnect As String = "Provider=Microsoft.JET.OLEDB.4.0;data source= " + dbPath
        'create a new string to create a new data set and table
        Dim dsSpreadSelect As String = "SELECT * FROM Patients"

        'used to access a Jet data source
        Dim spreadDspConn As OleDbConnection = New OleDbConnection(spreadDspConnect)

        'create a data set that will hold the data source - do not specify the data base 
        Dim spreadDspDataSet As DataSet = New DataSet

        'create a new data Adapter to hold our data and data table using the connection to the Patients database and the string "dsSpreadSelect"
        'to fill the table with values
        Dim spreadDspDataAdapter As OleDbDataAdapter = New OleDbDataAdapter(dsSpreadSelect, spreadDspConn)

        'fill the data set with the contents of our adapter through the Fill Method 
        spreadDspDataAdapter.Fill(spreadDspDataSet, "Patients")

        'create a new data Adapter to hold our data and data table using the connection to the Patients database and the string "dsSpreadSelect"
        'to fill the table with values

        Dim spreadDspDataAdapter2 As OleDbDataAdapter = New OleDbDataAdapter(dsSpreadSelect, spreadDspConn)

        spreadDspDataAdapter2.Fill(spreadDspDataSet, "Appointment")

        Dim rel As System.Data.DataRelation = New System.Data.DataRelation("PatientRel", spreadDspDataSet.Tables("Patients").Columns("LName"), spreadDspDataSet.Tables("Appointment").Columns("LName"))
        ' HospRel runs the other way, with Appointment as parent. Adding it requires HospNo to be
        ' unique in Appointment.
        Dim rel1 As System.Data.DataRelation = New System.Data.DataRelation("HospRel", spreadDspDataSet.Tables("Appointment").Columns("HospNo"), spreadDspDataSet.Tables("Patients").Columns("HospNo"))

        spreadDspDataSet.Relations.Add(rel)
        ' "PatientRel" is added first, so it keeps index 0 among the relations.
        spreadDspDataSet.Relations.Add(rel1)


        FpSpread1.DataSource = spreadDspDataSet

        ' Each expansion creates a child view and raises ChildViewCreated. The label and list box
        ' are filled there, not in this handler.
        FpSpread1.ActiveSheet.ExpandRow(0, True)
        FpSpread1.ActiveSheet.ExpandRow(1, True)

        Dim childModel As IChildModelSupport = FpSpread1.ActiveSheet.Models.Data

    End Sub
    ''' <summary>
    ''' Runs once per child view created, so expanding rows 0 and 1 adds two pairs to the list box.
    ''' The label keeps only the last view's parent. The list box keeps growing until MenuItem10
    ''' clears it.
    ''' </summary>
    Private Sub FpSpread1_ChildViewCreated(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.ChildViewCreatedEventArgs) Handles FpSpread1.ChildViewCreated
        Dim model As IChildModelSupport = e.SheetView.Models.Data
        ' Convert.ToString turns a Nothing parent into an empty string instead of throwing.
        Label1.Text = "The parent model is " + Convert.ToString(model.Parent)
        ' Adds the relation name and the parent's row index, for example "PatientRel" and "1" for
        ' the view opened under row 1.
        ListBox1.Items.AddRange(New Object() {model.ParentRelationName, model.ParentRowIndex.ToString})
    End Sub
    Private Sub MenuItem8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem8.Click
        Dim dbPath As String = GetDBPath()

        Dim spreadDspConnect As String = "Provider=Microsoft.JET.OLEDB.4.0;data source= " + dbPath
        'create a new string to create a new data set and table
        Dim dsSpreadSelect As String = "SELECT * FROM Patients"

        'used to access a Jet data source
        Dim spreadDspConn As OleDbConnection = New OleDbConnection(spreadDspConnect)

        'create a data set that will hold the data source - do not specify the data base 
        Dim spreadDspDataSet As DataSet = New DataSet

        'create a new data Adapter to hold our data and data table using the connection to the Patients database and the string "dsSpreadSelect"
        'to fill the table with values
        Dim spreadDspDataAdapter As OleDbDataAdapter = New OleDbDataAdapter(dsSpreadSelect, spreadDspConn)

        'fill the data set with the contents of our adapter through the Fill Method 
        spreadDspDataAdapter.Fill(spreadDspDataSet, "Patients")

        'create a new data Adapter to hold our data and data table using the connection to the Patients database and the string "dsSpreadSelect"
        'to fill the table with values

        Dim spreadDspDataAdapter2 As OleDbDataAdapter = New OleDbDataAdapter(dsSpreadSelect, spreadDspConn)

        spreadDspDataAdapter2.Fill(spreadDspDataSet, "Appointment")

        Dim rel As System.Data.DataRelation = New System.Data.DataRelation("PatientRel", spreadDspDataSet.Tables("Patients").Columns("LName"), spreadDspDataSet.Tables("Appointment").Columns("LName"))
        Dim rel1 As System.Data.DataRelation = New System.Data.DataRelation("HospRel", spreadDspDataSet.Tables("Appointment").Columns("HospNo"), spreadDspDataSet.Tables("Patients").Columns("HospNo"))

        spreadDspDataSet.Relations.Add(rel)
        spreadDspDataSet.Relations.Add(rel1)


        FpSpread1.DataSource = spreadDspDataSet

        ' This repeats the load in MenuItem7. The relation name and parent row index appear
        ' through ChildViewCreated.
        FpSpread1.ActiveSheet.ExpandRow(0, True)
        FpSpread1.ActiveSheet.ExpandRow(1, True)
    End Sub

    Private Sub MenuItem9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem9.Click
        Dim dbPath As String = GetDBPath()

        Dim spreadDspConnect As String = "Provider=Microsoft.JET.OLEDB.4.0;data source= " + dbPath
        'create a new string to create a new data set and table
        Dim dsSpreadSelect As String = "SELECT * FROM Patients"

        'used to access a Jet data source
        Dim spreadDspConn As OleDbConnection = New OleDbConnection(spreadDspConnect)

        'create a data set that will hold the data source - do not specify the data base 
        Dim spreadDspDataSet As DataSet = New DataSet

        'create a new data Adapter to hold our data and data table using the connection to the Patients database and the string "dsSpreadSelect"
        'to fill the table with values
        Dim spreadDspDataAdapter As OleDbDataAdapter = New OleDbDataAdapter(dsSpreadSelect, spreadDspConn)

        'fill the data set with the contents of our adapter through the Fill Method 
        spreadDspDataAdapter.Fill(spreadDspDataSet, "Patients")

        'create a new data Adapter to hold our data and data table using the connection to the Patients database and the string "dsSpreadSelect"
        'to fill the table with values

        Dim spreadDspDataAdapter2 As OleDbDataAdapter = New OleDbDataAdapter(dsSpreadSelect, spreadDspConn)

        spreadDspDataAdapter2.Fill(spreadDspDataSet, "Appointment")

        Dim rel As System.Data.DataRelation = New System.Data.DataRelation("PatientRel", spreadDspDataSet.Tables("Patients").Columns("LName"), spreadDspDataSet.Tables("Appointment").Columns("LName"))
        Dim rel1 As System.Data.DataRelation = New System.Data.DataRelation("HospRel", spreadDspDataSet.Tables("Appointment").Columns("HospNo"), spreadDspDataSet.Tables("Patients").Columns("HospNo"))

        spreadDspDataSet.Relations.Add(rel)
        spreadDspDataSet.Relations.Add(rel1)


        FpSpread1.DataSource = spreadDspDataSet

        ' This repeats the load in MenuItem7. The parent row index appears in the list box through
        ' ChildViewCreated.
        FpSpread1.ActiveSheet.ExpandRow(0, True)
        FpSpread1.ActiveSheet.ExpandRow(1, True)
    End Sub

    Private Sub MenuItem10_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem10.Click
        ' Returns the grid to its default state. The next menu click rebinds a fresh DataSet from
        ' scratch. The label and list box are cleared separately because Reset does not touch
        ' them.
        FpSpread1.Reset()
        Label1.Text = ""
        ListBox1.Items.Clear()
    End Sub

End Class
