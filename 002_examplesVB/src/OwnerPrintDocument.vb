Imports FarPoint.Win.Spread

''' <summary>
''' Prints two grids, one above the other, with a title line above each grid and a closing line
''' below both. A grid that needs more than one page goes on over the next printed pages.
''' </summary>
Public Class OwnerPrintDocument : Inherits Printing.PrintDocument
    Private op_Spread, op1_Spread As FarPoint.Win.Spread.FpSpread
    ' The grid page that the printed page being drawn shows, from 0.
    Private pageIndex As Integer

    Public PrinterFont As Font
    Public PatientTitle As String
    Public DoctorTitle As String

    Public Sub New(ByVal aSpread As FarPoint.Win.Spread.FpSpread, ByVal bSpread As FarPoint.Win.Spread.FpSpread)
        op_Spread = aSpread
        op1_Spread = bSpread
    End Sub

    Protected Overrides Sub OnBeginPrint(ByVal ev As System.Drawing.Printing.PrintEventArgs)
        MyBase.OnBeginPrint(ev)
        pageIndex = 0
        ' The Arial 9 default applies only when the caller has not set a font, so a caller's
        ' font is kept.
        If PrinterFont Is Nothing Then
            PrinterFont = New System.Drawing.Font("Arial", 9)
        End If
    End Sub

    Protected Overrides Sub OnPrintPage(ByVal e As System.Drawing.Printing.PrintPageEventArgs)
        MyBase.OnPrintPage(e)
        ' Page units are hundredths of an inch, so the grid starts 0.17 in below the patient
        ' title. Halving converts to Integer: a width of 825 gives 412.
        Dim rec1 As Rectangle = New Rectangle(e.PageBounds.X, e.PageBounds.Y + 17, (e.PageBounds.Width / 2), 235 - 17)
        ' Starts 15 units below the doctor title at 235, and above "End of Reports" at 400.
        Dim rec2 As Rectangle = New Rectangle(e.PageBounds.X, e.PageBounds.Y + 250, (e.PageBounds.Width / 2), 400 - 250)

        Dim nrOfPages, nrOfPages2 As Integer


        ' <snippet idNum="2" Description="Determine how many but use a name that's not already used a lot">
        nrOfPages = op_Spread.GetOwnerPrintPageCount(e.Graphics, rec1, 0)


        ' </snippet>
        ' <snippet idNum="3" Description="Draw the pages">
        If nrOfPages > pageIndex Then
            op_Spread.OwnerPrintDraw(e.Graphics, rec1, 0, pageIndex)
        End If
        ' </snippet>

        nrOfPages2 = op1_Spread.GetOwnerPrintPageCount(e.Graphics, rec2, 0)

        ' <snippet idNum="3" Description="Draw the pages">
        If nrOfPages2 > pageIndex Then
            op1_Spread.OwnerPrintDraw(e.Graphics, rec2, 0, pageIndex)
        End If
        ' Another page follows while either grid has pages left.
        pageIndex += 1
        e.HasMorePages = pageIndex < Math.Max(nrOfPages, nrOfPages2)
        ' </snippet>

        ' Rectangles for drawing strings
        Dim rect1 As RectangleF = New RectangleF
        rect1.X = e.PageBounds.X
        rect1.Y = e.PageBounds.Y
        rect1.Width = (e.PageBounds.Width / 2)
        rect1.Height = (e.PageBounds.Height / 2)
        Dim rect2 As RectangleF = New RectangleF
        rect2.X = e.PageBounds.X
        rect2.Y = e.PageBounds.Y + 235
        rect2.Width = (e.PageBounds.Width / 2)
        rect2.Height = (e.PageBounds.Height / 2)
        Dim rect3 As RectangleF = New RectangleF
        rect3.X = e.PageBounds.X
        rect3.Y = e.PageBounds.Y + 400
        rect3.Width = (e.PageBounds.Width / 2)
        rect3.Height = (e.PageBounds.Height / 2)

        ' Draw the strings
        Dim brush As SolidBrush = New SolidBrush(Color.Black)
        e.Graphics.DrawString(PatientTitle, PrinterFont, brush, rect1)
        e.Graphics.DrawString(DoctorTitle, PrinterFont, brush, rect2)
        e.Graphics.DrawString("End of Reports", PrinterFont, brush, rect3)
        brush.Dispose()

    End Sub
End Class
