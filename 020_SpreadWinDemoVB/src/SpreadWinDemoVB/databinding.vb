Imports System.Data.OleDb
Imports Microsoft.Win32
Namespace SpreadWinDemoVB
    ''' <summary>
    ''' The data binding demo: a grid bound to the Customers table of Nwind. Its Shared functions
    ''' give the other demos their Nwind data: a whole table, or the rows of any SQL.
    ''' </summary>
    Public Class databinding
        Public Sub New()
            MyBase.New()
            InitializeComponent()
        End Sub

        Private Sub databinding_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
            fpSpread1.DataSource = GetNWINDData("Customers")
        End Sub

        ''' <summary>Every row of a Nwind table.</summary>
        Public Shared Function GetNWINDData(ByVal table As String) As DataSet
            Return GetNWINDDataComplete("SELECT * FROM [" & table.Replace("]", "]]") & "]")
        End Function

        ''' <summary>The rows an SQL statement gives from Nwind.</summary>
        Public Shared Function GetNWINDDataComplete(ByVal sql As String) As DataSet
            Dim connection As New OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & GetDBPath())
            Dim data As New DataSet
            Dim adapter As New OleDbDataAdapter(sql, connection)
            adapter.Fill(data)
            Return data
        End Function

        ''' <summary>Nwind.mdb in the Common folder the registry names, as Undo finds it.</summary>
        Private Shared Function GetDBPath() As String
            Dim key As RegistryKey = Registry.ClassesRoot.OpenSubKey("FarPoint.Win.Spread\\Common")
            Dim path As String
            If Not key Is Nothing Then
                path = key.GetValue("v52005")
                key.Close()
            Else
                path = "C:\\Program Files\\GrapeCity\\Spread.WinForms.5.dotNet20\\Common\\"
            End If
            Return path & "Nwind.mdb"
        End Function
    End Class
End Namespace
