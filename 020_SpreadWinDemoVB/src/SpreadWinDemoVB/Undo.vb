' Loads the Employees table from an Access database into the spreadsheet when the form loads, then
' enables column dragging, sorting, editable sheet tabs and grouping. The database folder comes
' from a registry value, with a fixed folder used when the key is absent, and a button reverses
' spreadsheet actions through the control's undo manager.
Imports System.Data.OleDb
Imports Microsoft.Win32

Namespace SpreadWinDemoVB
    Public Class Undo
        Public Sub New()
            MyBase.New()
            '该调用是 Windows 窗体设计器所必需的。
            InitializeComponent()
        End Sub
        Private Function GetDBPath() As String
            Dim key As RegistryKey = Registry.ClassesRoot.OpenSubKey("FarPoint.Win.Spread\\Common")
            Dim path As String
            If Not key Is Nothing Then
                ' The value must end with a path separator, because the file name is appended
                ' directly below.
                path = key.GetValue("v52005")
                key.Close()
            Else
                path = "C:\\Program Files\\GrapeCity\\Spread.WinForms.5.dotNet20\\Common\\"
            End If
            path = path & "Nwind.mdb"
            Return path
        End Function
        Private Sub New_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
            Dim dbPath As String, ConStr As String
            dbPath = Me.GetDBPath()
            ConStr = "Provider=Microsoft.Jet.OLEDB.4.0; Data Source=" & dbPath
            Dim SQLStr As String = "SELECT * FROM Employees"
            Dim dbCon As New OleDbConnection(ConStr)
            Dim detailDS As New DataSet
            Dim dbCmd As New OleDbDataAdapter(SQLStr, dbCon)
            ' Fill opens the closed connection itself and closes it again afterwards.
            dbCmd.Fill(detailDS)
            Me.FpSpread1.ActiveSheet.DataSource = detailDS

            Me.FpSpread1.AllowColumnMove = True '允许列拖拽

            Me.FpSpread1.ActiveSheet.Columns(1).AllowAutoSort = True '排序

            Me.FpSpread1.TabStripPolicy = FarPoint.Win.Spread.TabStripPolicy.Always
            Me.FpSpread1.TabStrip.Editable = True '允许表名称修改

            Me.FpSpread1.ActiveSheet.AllowGroup = True '允许分组
            Me.FpSpread1.AllowColumnMove = True '允许列拖拽
            Me.FpSpread1.ActiveSheet.GroupBarVisible = True '显示分组栏
        End Sub
        Private Sub button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles button6.Click
            ' Reverses the most recent action recorded by the spreadsheet's undo manager.
            Me.FpSpread1.UndoManager.Undo()
        End Sub
    End Class
End Namespace
