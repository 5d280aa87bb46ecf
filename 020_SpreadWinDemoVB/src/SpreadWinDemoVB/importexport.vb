' The form loads and saves its spreadsheet control's contents as Excel or XML files in a single
' directory. On load it reads that directory from a registry key, or uses a fixed fallback path,
' and stores it in pathname. It then opens the default workbook. Each of the four file methods
' joins pathname to a bare file name and shows the full path in label6. label5 reports the result:
' black on success, red with a message when the control's call returns False or throws. The button
' handlers take names from the text boxes and add the extension.
Imports FarPoint.Win.Spread


Namespace SpreadWinDemoVB
Public Class importexport
    ''' <summary>
    ''' Directory prefix set in New_Load and joined by plain string concatenation, which adds no
    ''' separator, so it must end with a backslash; the file methods rely on it being assigned
    ''' first.
    ''' </summary>
    Private pathname As String

    Public Sub New()
        InitializeComponent()
    End Sub

    Private Sub New_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        'NOTE: THIS METHOD SETS THE PATH TO THE FILE YOU WILL 
        'OPEN/SAVE IN THIS DEMO TO THE PATH WHERE THE FRAMEWORK 
        'WAS INSTALLED. SHOULD YOU HAVE ANY IMPORT/EXPORT ISSUES,
        ' TRY SETTING THE FILENAME TO THE COMPLETE PATH: ie D:\MyFarPointCSharpDirectory\MyFileName.xml

        ' The path should be valid, even if you don't install in
        ' the default location
        Dim subkey As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.ClassesRoot.OpenSubKey("FarPoint.Win.Spread\Common")
        ' OpenSubKey returns Nothing when the key is absent, so the fallback path is used, and
        ' Close runs only on a key that was actually opened.
        If (Not (subkey) Is Nothing) Then
            ' GetValue returns the supplied default when the named value is missing, so this
            ' branch can also end up with the fallback path.
            pathname = subkey.GetValue("v52005", "\Program Files\GrapeCity\Spread.WinForms.5.dotNet20\Common\").ToString
            subkey.Close()
        Else
            pathname = "\Program Files\GrapeCity\Spread.WinForms.5.dotNet20\Common\"
        End If
        ' Runs only after pathname is assigned, so the default workbook is looked up in that
        ' directory.
        OpenExcelFile("spreadwin.xls")
    End Sub


    ' This will open an Excel file
    Public Sub OpenExcelFile(ByVal filename As String)
        Me.label5.Text = "Excel 文件导入:"
        Dim fileName1 As String = (Me.pathname + filename)
        Me.label6.Text = ("FILE: " + fileName1)
        Try
            ' Failure can come back as a False result or as an exception; both are caught here,
            ' and for an exception label5 shows its message instead of the path.
            Dim result As Boolean = Me.fpSpread1.OpenExcel(fileName1)
            ' Reset to black first, because an earlier failed call may have left label5 red; on
            ' success the heading text set above stays.
            Me.label5.ForeColor = System.Drawing.Color.Black
            If (result = False) Then
                Me.label5.ForeColor = System.Drawing.Color.Red
                Me.label5.Text = ("PROBLEM: Could not open file - " + fileName1)
            End If
        Catch ex As Exception
            Me.label5.ForeColor = System.Drawing.Color.Red
            Me.label5.Text = ex.Message.ToString
        End Try
    End Sub

    ' Saves a spreadsheet as an Excel file.
    Public Sub SaveExcelFile(ByVal filename As String)
        Me.label5.Text = "Excel 文件导出:"
        Dim fileName1 As String = (Me.pathname + filename)
        Me.label6.Text = ("FILE: " + fileName1)
        Try
            Dim result As Boolean = Me.fpSpread1.SaveExcel(fileName1)
            Me.label5.ForeColor = System.Drawing.Color.Black
            If (result = False) Then
                Me.label5.ForeColor = System.Drawing.Color.Red
                Me.label5.Text = ("PROBLEM: Could not save file - " + fileName1)
            End If
        Catch ex As Exception
            Me.label5.ForeColor = System.Drawing.Color.Red
            Me.label5.Text = ex.Message.ToString
        End Try
    End Sub

    ' Opens a spreadsheet saved as an XML file.
    Public Sub OpenSpreadFile(ByVal filename As String)
        Me.label5.Text = "Spread 文件导入:"
        Dim fileName1 As String = (Me.pathname + filename)
        Me.label6.Text = ("FILE: " + fileName1)
        Try
            Dim result As Boolean = Me.fpSpread1.Open(fileName1)
            Me.label5.ForeColor = System.Drawing.Color.Black
            If (result = False) Then
                Me.label5.ForeColor = System.Drawing.Color.Red
                Me.label5.Text = ("PROBLEM: Could not open file - " + fileName1)
            End If
        Catch ex As Exception
            Me.label5.ForeColor = System.Drawing.Color.Red
            Me.label5.Text = ex.Message.ToString
        End Try
    End Sub

    ' Saves a spreadsheet as an XML file.
    Public Sub SaveSpreadFile(ByVal filename As String)
        Me.label5.Text = "Spread 文件导出:"
        Dim fileName1 As String = (Me.pathname + filename)
        Me.label6.Text = ("FILE: " + fileName1)
        Try
            Dim result As Boolean = Me.fpSpread1.Save(fileName1, False)
            Me.label5.ForeColor = System.Drawing.Color.Black
            If (result = False) Then
                Me.label5.ForeColor = System.Drawing.Color.Red
                Me.label5.Text = ("PROBLEM: Could not save file - " + fileName1)
            End If
        Catch ex As Exception
            Me.label5.ForeColor = System.Drawing.Color.Red
            Me.label5.Text = ex.Message.ToString
        End Try
    End Sub


    ' INPUT EVENT PROCS
    Private Sub button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles button1.Click
        OpenExcelFile("spreadwin.xls")
    End Sub

    ''' <summary>
    ''' Worked example: an empty textBox1 becomes "temp.xls" and "report" becomes "report.xls", both
    ''' saved under pathname.
    ''' </summary>
    Private Sub button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles button3.Click
        Dim filePath As String = textBox1.Text
        If filePath = "" Then
            filePath = "temp"
        End If
        filePath = filePath & ".xls"
        SaveExcelFile(filePath)
    End Sub

    ' SAVE AND OPEN SpreadSheet(XML) FILENAMES
    Private Sub button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles button2.Click
        ' The text is used as typed, so an empty box produces ".xml" alone. It shares textBox2
        ' with button4, so the same text reopens the file saved there.
        Dim filePath As String = textBox2.Text
        filePath = filePath & ".xml"
        OpenSpreadFile(filePath)
    End Sub

    ''' <summary>
    ''' Same defaulting as button3: an empty box saves "temp.xml", which button2 opens only if
    ''' textBox2 holds "temp".
    ''' </summary>
    Private Sub button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles button4.Click
        Dim filePath As String = textBox2.Text
        If filePath = "" Then
            filePath = "temp"
        End If
        filePath = filePath & ".xml"
        SaveSpreadFile(filePath)
    End Sub

End Class
End Namespace
