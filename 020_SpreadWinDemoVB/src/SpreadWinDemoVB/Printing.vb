' Loads a sample workbook into the spreadsheet control when the form loads, and lets buttons reset
' it, reload it, or pass the current selection bounds to a print-options form. The folder comes
' from a registry value, falling back to a fixed folder, and is kept in a field for reloading.
Imports FarPoint.Win.Spread.Model
Imports FarPoint.Win.Spread
Namespace SpreadWinDemoVB
Public Class Printing

    Public Sub New()

        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    Private Sub New_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim reg As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.ClassesRoot.OpenSubKey("FarPoint.Win.Spread\\Common")
        Dim v52005 As Object = Nothing

        ' If the key is absent, the value stays Nothing and the fixed folder below is used.
        If Not reg Is Nothing Then
            v52005 = reg.GetValue("v52005")
            reg.Close()
        End If

        If Not v52005 Is Nothing Then
            pathname = v52005.ToString()
        Else
            pathname = "C:\\Program Files\\GrapeCity\\Spread.WinForms.5.dotNet20\\Common\\"
        End If

        fpSpread1.Open(pathname & "print.xml")
    End Sub

    ''' <summary>
    ''' Set by the load handler; button2 relies on it having run first.
    ''' </summary>
    Dim pathname As String
    Private Sub button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles button3.Click
        pi.ColStart = fpSpread1.ActiveSheet.Models.Selection.AnchorColumn
        pi.ColEnd = fpSpread1.ActiveSheet.Models.Selection.LeadColumn
        pi.RowStart = fpSpread1.ActiveSheet.Models.Selection.AnchorRow
        pi.RowEnd = fpSpread1.ActiveSheet.Models.Selection.LeadRow
        ' A closed form is disposed, so a new one is created before it is shown again.
        If printopts.IsDisposed Then printopts = New PrintOpts
        printopts.StartPage(Me)
    End Sub
    Dim printopts As New PrintOpts
    Private Sub button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles button1.Click
        fpSpread1.Reset()
    End Sub

    Private Sub button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles button2.Click
        fpSpread1.Open(pathname & "print.xml")
    End Sub
End Class
End Namespace
