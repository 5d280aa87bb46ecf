' Loads the Products table into the grid on form load and exports sheet 0 to a PDF file chosen
' through a save dialog. The export handler stores the chosen path in saveFileDialog1, then prints
' the sheet through a PrintInfo set to write a PDF. When printing ends, the PrintMessageBox
' handler reads that same dialog path again to offer opening the file.
Imports System.Drawing.Printing
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.CellType
Imports FarPoint.Win.Spread.Keyboard


Namespace SpreadWinDemoVB
Public Partial Class PDFExport
    Public Sub New()
       
        '
        ' The InitializeComponent() call is required for Windows Forms designer support.
        '
        Me.InitializeComponent()
    End Sub
    Private Sub New_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        fpSpread1.DataSource = databinding.GetNWINDData("Products")
        fpSpread1.ScrollBarTrackPolicy = ScrollBarTrackPolicy.Both
        fpSpread1.Sheets(0).Columns(0).Visible = False
        fpSpread1.Sheets(0).Columns(1).AllowAutoSort = True
        fpSpread1.Sheets(0).Columns(8).AllowAutoFilter = True
        ' Runs after the data binding, so each width comes from the bound data.
        For i As Integer = 0 To fpSpread1.Sheets(0).ColumnCount - 1
            fpSpread1.Sheets(0).Columns(i).Width = fpSpread1.Sheets(0).GetPreferredColumnWidth(i)
        Next
        fpSpread1.Sheets(0).DefaultStyle.BackColor = Color.AliceBlue
    End Sub
    Private Sub fpSpread1_PrintMessageBox(sender As System.Object, e As FarPoint.Win.Spread.PrintMessageBoxEventArgs) Handles fpSpread1.PrintMessageBox
        ' The event is raised both before and after printing, and only the after-printing call
        ' shows the prompt.
        If Not e.BeginPrinting Then
            If MessageBox.Show("Would you like to view your PDF File now?", "PDF Export Complete", MessageBoxButtons.YesNo) = System.Windows.Forms.DialogResult.Yes Then
                ' Uses the path left in the dialog by the latest export.
                System.Diagnostics.Process.Start(saveFileDialog1.FileName)
            End If
        End If
    End Sub

    Private Sub button1_Click(sender As System.Object, e As System.EventArgs) Handles btnExport.Click
        saveFileDialog1.Title = "Save Spread to PDF Format"
        saveFileDialog1.Filter = "Pdf File|*.pdf"
        Dim saved As DialogResult = saveFileDialog1.ShowDialog()
        If saved = System.Windows.Forms.DialogResult.OK Then
            Dim pi As New PrintInfo()
            pi.PrintToPdf = True
            pi.PdfWriteMode = PdfWriteMode.[New]
            pi.PdfWriteTo = PdfWriteTo.File
            pi.PdfFileName = saveFileDialog1.FileName
            ' PrintInfo must be assigned before PrintSheet so the output goes to the PDF file.
            fpSpread1.Sheets(0).PrintInfo = pi
            fpSpread1.PrintSheet(0)
        End If
    End Sub

End Class
End Namespace
