' Fills two spreadsheets from the Patients and Doctors tables of a JET database and then prints or
' previews both together. On form load, GetDBPath finds the database file, and each table is read
' into its own DataSet and bound to its own spreadsheet. The print and preview menu items each
' build a new OwnerPrintDocument from both spreadsheets, so they show whatever the load step
' bound.
Imports FarPoint.Win.Spread

Public Class OPForm

    Public Sub New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Returns a directory prefix followed by the database file name; the name is appended
    ''' directly, with no separator added.
    ''' </summary>
    Private Function GetDBPath() As String
        Dim key As Microsoft.Win32.RegistryKey
        Dim Path As String

        ' OpenSubKey returns Nothing when the key is absent, which selects the fixed fallback
        ' directory below.
        key = Microsoft.Win32.Registry.ClassesRoot.OpenSubKey("FarPoint.Win.Spread\Common")
        If Not IsNothing(key) Then
            Path = CStr(key.GetValue("v52005"))
            ' Closes the registry handle once the value has been read.
            key.Close()
        Else
            Path = "\Program Files\GrapeCity\Spread.WinForms.5.dotNet20\Common\"
        End If

        Path += "Patients2000.mdb"
        Return Path
    End Function

    Private Sub MenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem2.Click
        ' A fresh document is created on each print, so it always reflects both spreadsheets'
        ' current contents.
        Dim doc As OwnerPrintDocument = New OwnerPrintDocument(Me.FpSpread1, Me.FpSpread2)

        doc.PatientTitle = "Patients Report"
        doc.DoctorTitle = "Doctors Report"

        PrintDialog1.Document = doc

        ' The document is printed only when the user confirms with OK. Any printing error is shown
        ' in a message box rather than ending the application.
        If PrintDialog1.ShowDialog() = DialogResult.OK Then
            Try
                doc.Print()
            Catch ex As Exception
                MessageBox.Show(ex.ToString())
            End Try
        End If

    End Sub

    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            Dim Path As String = GetDBPath()

            Dim conStr1 As String = "Provider=Microsoft.JET.OLEDB.4.0;data source= " + Path
            Dim strSQL1 As String = "SELECT * FROM Patients"
            Dim conn1 As New OleDb.OleDbConnection(conStr1)
            Dim ds1 As New DataSet()
            Dim oleData1 As New OleDb.OleDbDataAdapter(strSQL1, conn1)
            ' Turned off before binding so the sheet does not resize columns to fit the loaded
            ' data.
            FpSpread1.ActiveSheet.DataAutoSizeColumns = False
            ' Fill opens and closes the connection itself, so no explicit Open or Close is needed.
            oleData1.Fill(ds1, "Patients")
            FpSpread1.ActiveSheet.DataSource = ds1

            Dim conStr2 As String = "Provider=Microsoft.JET.OLEDB.4.0;data source= " + Path
            Dim strSQL2 As String = "SELECT * FROM Doctors"
            Dim conn2 As New OleDb.OleDbConnection(conStr2)
            Dim ds2 As New DataSet()
            Dim oleData2 As New OleDb.OleDbDataAdapter(strSQL2, conn2)
            FpSpread2.ActiveSheet.DataAutoSizeColumns = False
            oleData2.Fill(ds2, "Doctors")
            FpSpread2.ActiveSheet.DataSource = ds2

        Catch err As Exception
            ' A failure on the first table skips loading the second, but the form still opens,
            ' with the spreadsheets left unbound.
            MessageBox.Show(err.ToString(), "Error")
        End Try
    End Sub

    Private Sub MenuItem3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem3.Click
        Dim doc As OwnerPrintDocument = New OwnerPrintDocument(Me.FpSpread1, Me.FpSpread2)

        doc.PatientTitle = "Patients Report"
        doc.DoctorTitle = "Doctors Report"

        PrintPreviewDialog1.Document = doc
        PrintPreviewDialog1.Width = 500
        PrintPreviewDialog1.Height = 500
        PrintPreviewDialog1.ShowDialog()
    End Sub

    Private Sub MenuItem5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem5.Click
        Application.Exit()
    End Sub

End Class
