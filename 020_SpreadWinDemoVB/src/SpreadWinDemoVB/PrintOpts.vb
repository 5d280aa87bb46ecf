Imports FarPoint.Win.Spread
Namespace SpreadWinDemoVB
    ''' <summary>
    ''' The print options of the printing demo, over the shared PrintInfo pi: what to print (the
    ''' whole sheet or the range Printing chose), grid lines, headers and orientation; the header
    ''' and footer are edited in headerfooter. Preview and Print send the active sheet of the
    ''' Printing window's grid through the print path with these settings.
    ''' </summary>
    Public Class PrintOpts
        Private page As Printing

        Public Sub New()
            InitializeComponent()
        End Sub

        ''' <summary>
        ''' Shows the options for a printing page, set from pi; the range is the one the page has
        ''' just put into pi.
        ''' </summary>
        Public Sub StartPage(ByVal page As Printing)
            Me.page = page
            rbSelection.Checked = pi.PrintType = PrintType.CellRange
            rbAll.Checked = Not rbSelection.Checked
            ckGrid.Checked = pi.ShowGrid
            ckColumnHeader.Checked = pi.ShowColumnHeader <> PrintHeader.Hide
            ckRowHeader.Checked = pi.ShowRowHeader <> PrintHeader.Hide
            ckLandscape.Checked = pi.Orientation = PrintOrientation.Landscape
            lbRange.Text = "R" & (pi.RowStart + 1) & "C" & (pi.ColStart + 1) & ":R" & (pi.RowEnd + 1) & "C" & (pi.ColEnd + 1)
            Me.Show(page)
        End Sub

        ''' <summary>Puts the choices into pi.</summary>
        Private Sub ApplyOptions()
            If rbSelection.Checked Then
                pi.PrintType = PrintType.CellRange
            Else
                pi.PrintType = PrintType.All
            End If
            pi.ShowGrid = ckGrid.Checked
            pi.ShowColumnHeader = IIf(ckColumnHeader.Checked, PrintHeader.Show, PrintHeader.Hide)
            pi.ShowRowHeader = IIf(ckRowHeader.Checked, PrintHeader.Show, PrintHeader.Hide)
            pi.Orientation = IIf(ckLandscape.Checked, PrintOrientation.Landscape, PrintOrientation.Portrait)
        End Sub

        ''' <summary>Prints the active sheet of the page's grid with pi, or shows it in a preview.</summary>
        Private Sub PrintPage(ByVal preview As Boolean)
            ApplyOptions()
            pi.Preview = preview
            Dim grid As FpSpread = page.fpSpread1
            grid.ActiveSheet.PrintInfo = pi
            grid.PrintSheet(grid.ActiveSheetIndex)
            pi.Preview = False
        End Sub

        Private Sub btnHeaderFooter_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnHeaderFooter.Click
            Dim editor As New headerfooter()
            editor.ShowDialog(Me)
        End Sub

        Private Sub btnPreview_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPreview.Click
            PrintPage(True)
        End Sub

        Private Sub btnPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrint.Click
            PrintPage(False)
        End Sub

        Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
            Me.Close()
        End Sub
    End Class
End Namespace
