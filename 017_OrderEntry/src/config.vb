' Builds the Jet OLE DB connection string once, when the module initialises. It points at a
' database file in a folder read from the registry, or in a fixed fallback folder.
Imports Microsoft.Win32

Friend Module Config
    Public ConnectionString As String = "Provider=Microsoft.Jet.OLEDB.4.0;" & _
                                         "Data Source=" + GetConnectionString()

    Private Function GetConnectionString() As String
        Dim tempPath As String
        Dim key As RegistryKey = Registry.ClassesRoot.OpenSubKey("FarPoint.Win.Spread\Common")
        If Not IsNothing(key) Then
            ' If the value is missing, this yields Nothing, leaving only the file name.
            tempPath = CType(key.GetValue("v52005"), String)
            key.Close()
        Else
            tempPath = "\Program Files\GrapeCity\Spread.WinForms.5.dotNet20\Common\"
        End If
        tempPath += "fpWine.mdb"
        Return tempPath
    End Function
End Module
