' Demonstrates the spreadsheet control's Column object: most menu handlers fetch a Column from the
' active sheet of FpSpread1 (usually column 0), then set or read one member and write any result
' as text into ListBox1 or the sheet's cells. The handlers keep no state of their own. Their only
' shared state is the sheet itself, so each result depends on which items were clicked before,
' because earlier handlers change the column count, cell types, data source and cell text.
' MenuItem29 resets the control and clears the list to start over. The data-binding handler relies
' on GetDBPath to locate its database file.
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.Model
Imports FarPoint.Win.Spread.CellType

Partial Public Class ColumnForm

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    Private Sub MenuItem4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem4.Click
        ' Setting the count to one first means Add always works against a sheet with a single
        ' column, and the label written to cell (0, 0) marks whichever column ends up at index 0.
        FpSpread1.ActiveSheet.ColumnCount = 1
        Dim column As Column = FpSpread1.ActiveSheet.Columns(0)
        column.Add()
        FpSpread1.ActiveSheet.Cells(0, 0).Text = "<-Added"
    End Sub

    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub

    Private Sub MenuItem5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem5.Click
        Dim column As Column = FpSpread1.ActiveSheet.Columns(0)
        Dim bEquals As Boolean
        ' Two separate lookups of index 0 are compared, so the list shows whether distinct Column
        ' objects for the same index count as equal.
        bEquals = column.Equals(FpSpread1.ActiveSheet.Columns(0))
        ListBox1.Items.Add(bEquals.ToString())
    End Sub

    Private Sub MenuItem6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem6.Click
        Dim column As Column = FpSpread1.ActiveSheet.Columns(0)
        ' The hash code goes to the list so it can be compared with the Equals result shown by
        ' MenuItem5.
        ListBox1.Items.Add(column.GetHashCode.ToString)
    End Sub

    Private Sub MenuItem7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem7.Click
        ' Three columns are ensured before removing index 0, so the sheet is never left without
        ' columns after the removal.
        FpSpread1.ActiveSheet.ColumnCount = 3
        Dim column As Column = FpSpread1.ActiveSheet.Columns(0)
        column.Remove()
    End Sub

    Private Sub MenuItem8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem8.Click
        Dim column As Column = FpSpread1.ActiveSheet.Columns(0)
        column.BackColor = Color.Yellow
    End Sub


    Private Sub MenuItem9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem9.Click
        ' A blue rounded border of thickness 1 is set once at column level, so it applies to every
        ' cell in column 0.
        Dim border As New FarPoint.Win.RoundedLineBorder(Color.Blue, 1)
        Dim column As Column = FpSpread1.ActiveSheet.Columns(0)
        column.Border = border
    End Sub

    Private Sub MenuItem10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem10.Click
        Dim bt As New ButtonCellType
        Dim column As Column = FpSpread1.ActiveSheet.Columns(0)
        column.CellType = bt
    End Sub

    ''' <summary>
    ''' Builds the database path from a folder stored in the registry under HKEY_CLASSES_ROOT. If
    ''' the key is missing, it falls back to a fixed folder that starts at the drive root. The file
    ''' name is appended with no separator, so both the registry value and the fallback must end
    ''' with a backslash.
    ''' </summary>
    Private Function GetDBPath() As String
        Dim strDBPath As String
        Dim regKey As Microsoft.Win32.RegistryKey
        regKey = Microsoft.Win32.Registry.ClassesRoot.OpenSubKey("FarPoint.Win.Spread\Common")
        If (Not IsNothing(regKey)) Then
            strDBPath = CStr(regKey.GetValue("v52008"))
            ' The key is closed only in this branch, which is the only branch where it was opened.
            regKey.Close()
        Else
            strDBPath = "\Program Files\FarPoint Technologies\Spread.WinForms.5.dotNet35\Common\"
        End If
        strDBPath &= "nwind.mdb"
        Return strDBPath
    End Function

    ''' <summary>
    ''' The column is fetched before the data source changes. DataField is read only after binding,
    ''' so it can report the field that now feeds column 0.
    ''' </summary>
    Private Sub MenuItem11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem11.Click
        Dim column As Column = FpSpread1.ActiveSheet.Columns(0)
        Dim DBPath As String = "Provider=Microsoft.JET.OLEDB.4.0;data source=" & GetDBPath()
        Dim SqlStatement As String = "SELECT * FROM Orders"
        Dim sqlConnection1 As New System.Data.OleDb.OleDbConnection(DBPath)
        Dim myDataSet As New DataSet
        Dim dataAdapter As New  _
            System.Data.OleDb.OleDbDataAdapter(SqlStatement, sqlConnection1)

        ' Fill opens and closes the connection itself, which is why the code never calls Open or
        ' Close. A missing file or provider makes Fill throw, and the handler does not catch it.
        dataAdapter.Fill(myDataSet, "Orders")
        FpSpread1.DataSource = myDataSet

        ListBox1.Items.Add(column.DataField)
    End Sub

    Private Sub MenuItem12_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem12.Click
        ' One CheckBoxCellType fills all three roles separately, giving the same editing,
        ' formatting and drawing as assigning it through CellType.
        Dim cbt As New CheckBoxCellType
        Dim column As Column = FpSpread1.ActiveSheet.Columns(0)
        column.Editor = cbt
        column.Formatter = cbt
        column.Renderer = cbt
    End Sub

    Private Sub MenuItem13_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem13.Click
        Dim fontdlg As New FontDialog
        Dim column As Column = FpSpread1.ActiveSheet.Columns(0)
        ' The sheet is changed only when the user confirms, so cancelling leaves the font and cell
        ' text untouched.
        If fontdlg.ShowDialog() = DialogResult.OK Then
            column.Font = fontdlg.Font
            FpSpread1.ActiveSheet.Cells(0, 0).Text = "Font"
        End If
    End Sub

    Private Sub MenuItem14_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem14.Click
        Dim colordlg As New ColorDialog
        Dim column As Column = FpSpread1.ActiveSheet.Columns(0)
        ' Same pattern as the font handler: cancelling the dialog changes nothing.
        If colordlg.ShowDialog() = DialogResult.OK Then
            column.ForeColor = colordlg.Color
            FpSpread1.ActiveSheet.Cells(0, 0).Text = "ForeColor"
        End If
    End Sub

    Private Sub MenuItem15_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem15.Click
        Dim column As Column = FpSpread1.ActiveSheet.Columns(0)
        column.CellType = New NumberCellType
        ' Cell indexes are zero-based while formula letters are not: column index 2 is C and index
        ' 3 is D. The formula is set on the column, so it applies to the cells of column 0.
        FpSpread1.ActiveSheet.Cells(2, 3).Value = 10
        FpSpread1.ActiveSheet.Cells(2, 2).Value = 10
        column.Formula = "Sum(C2, D2)"
    End Sub

    Private Sub MenuItem16_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem16.Click
        FpSpread1.ActiveSheet.Cells(0, 0).Text = "Alignment"
        Dim column As Column = FpSpread1.ActiveSheet.Columns(0)
        column.HorizontalAlignment = CellHorizontalAlignment.Right
        column.VerticalAlignment = CellVerticalAlignment.Center
        ' The wider column and taller first row leave spare space, so the right and centre
        ' alignment is visible.
        column.Width = 120
        FpSpread1.ActiveSheet.Rows(0).Height = 60
    End Sub

    Private Sub MenuItem17_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem17.Click
        ' Columns(0, 2) returns one Column spanning indexes 0 through 2. Index gives the first and
        ' Index2 the last, so the list shows "0" then "2".
        Dim column As Column = FpSpread1.ActiveSheet.Columns(0, 2)

        Dim iColumnIndex As Integer = column.Index
        Dim iColumnIndex2 As Integer = column.Index2
        ListBox1.Items.AddRange(New Object() {iColumnIndex.ToString, iColumnIndex2.ToString})
    End Sub

    Private Sub MenuItem18_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem18.Click
        Dim column As Column = FpSpread1.ActiveSheet.Columns(0)
        column.Label = "Column 1"
    End Sub

    Private Sub MenuItem19_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem19.Click
        Dim iColumnIndex, iRowIndex As Integer
        Dim column As Column = FpSpread1.ActiveSheet.Columns(0, 2)
        column.Locked = True
        ' The loop starts at a fixed 0 and uses Index2 as an inclusive bound, so it covers columns
        ' 0, 1 and 2. That matches the locked range only because the range also starts at 0.
        For iColumnIndex = 0 To column.Index2
            For iRowIndex = 0 To FpSpread1.ActiveSheet.RowCount - 1
                FpSpread1.ActiveSheet.Cells(iRowIndex, iColumnIndex).Text = "Locked"
            Next
        Next
    End Sub

    Private Sub MenuItem20_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem20.Click
        ' Index 10 needs the sheet to have at least eleven columns. The page break affects only
        ' printing, not the on-screen view.
        Dim column As Column = FpSpread1.ActiveSheet.Columns(10)
        column.PageBreak = True
    End Sub

    Private Sub MenuItem21_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem21.Click
        Dim column As Column = FpSpread1.ActiveSheet.Columns(0)
        ListBox1.Items.Add(column.Parent.ToString)
    End Sub

    Private Sub MenuItem22_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem22.Click
        Dim column As Column = FpSpread1.ActiveSheet.Columns(0)
        column.ParentStyleName = "DataAreaDefault"
    End Sub

    Private Sub MenuItem23_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem23.Click
        Dim column As Column = FpSpread1.ActiveSheet.Columns(0)
        column.Resizable = False
    End Sub

    Private Sub MenuItem24_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem24.Click
        Dim column As Column = FpSpread1.ActiveSheet.Columns(0)
        FpSpread1.ActiveSheet.Cells(0, 0).Text = "Alignment"
        FpSpread1.ActiveSheet.Cells(1, 0).Text = "CarbAdjust"
        FpSpread1.ActiveSheet.Cells(2, 0).Text = "Brakes"
        ' The indicator is set first. AutoSortColumn then sorts column 0, and the False argument
        ' asks for descending order, so the rows read CarbAdjust, Brakes, Alignment.
        column.SortIndicator = SortIndicator.Descending
        FpSpread1.ActiveSheet.AutoSortColumn(0, False, True)
    End Sub

    Private Sub MenuItem25_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem25.Click
        Dim column As Column = FpSpread1.ActiveSheet.Columns(0)
        Dim NStyle As New FarPoint.Win.Spread.NamedStyle("ColumnStyle")
        NStyle.Border = New FarPoint.Win.LineBorder(Color.Blue)
        ' The style must be registered in NamedStyles before StyleName refers to it by name, or
        ' the column would name a style the control does not hold.
        FpSpread1.NamedStyles.Add(NStyle)
        column.StyleName = "ColumnStyle"
    End Sub

    Private Sub MenuItem26_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem26.Click
        Dim column As Column = FpSpread1.ActiveSheet.Columns(0)
        column.Tag = "Column1Tag"
    End Sub

    Private Sub MenuItem27_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem27.Click
        Dim column As Column = FpSpread1.ActiveSheet.Columns(0)
        column.Visible = True
    End Sub

    Private Sub MenuItem28_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem28.Click
        Dim column As Column = FpSpread1.ActiveSheet.Columns(0)
        ' The text must be in place before GetPreferredWidth runs, because the width is measured
        ' from the column's contents.
        FpSpread1.ActiveSheet.Cells(0, 0).Text = "这个文字将用来决定列的宽度"
        Dim fPreferred As Single
        fPreferred = column.GetPreferredWidth()
        column.Width = fPreferred
    End Sub

    Private Sub MenuItem29_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem29.Click
        ' Reset undoes what earlier handlers did to the control, and the list is cleared to match.
        FpSpread1.Reset()
        ListBox1.Items.Clear()
    End Sub

    Private Sub MenuItem30_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem30.Click
        Dim column1 As Column = FpSpread1.ActiveSheet.Columns(0)

        column1.CellType = New NumberCellType
        Dim column3 As Column = FpSpread1.ActiveSheet.Columns(2)
        Dim column4 As Column = FpSpread1.ActiveSheet.Columns(3)
        FpSpread1.ActiveSheet.Cells(2, 3).Value = 10
        FpSpread1.ActiveSheet.Cells(2, 2).Value = 10
        ' Column.ToString supplies the reference text, so the formula is built from the columns
        ' themselves rather than typed letters as in MenuItem15.
        column1.Formula = "Sum(" & column3.ToString _
            & "," & column4.ToString & ")"
    End Sub

    Private Sub MenuItem31_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem31.Click
        Dim column1 As Column = FpSpread1.ActiveSheet.Columns(0)
        column1.CellType = New NumberCellType
        Dim column3 As Column = FpSpread1.ActiveSheet.Columns(2)
        Dim column4 As Column = FpSpread1.ActiveSheet.Columns(3)
        FpSpread1.ActiveSheet.Cells(2, 3).Value = 10
        FpSpread1.ActiveSheet.Cells(2, 2).Value = 10
        ' This overload passes another Column to ToString, which changes how each reference is
        ' written. The string is stored as the formula exactly as built.
        column1.Formula = "Sum(" & column3.ToString(column4) _
            & "," & column4.ToString(column3) & ")"
    End Sub

    Private Sub MenuItem32_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem32.Click
        Dim column1 As Column = FpSpread1.ActiveSheet.Columns(0)
        column1.CellType = New NumberCellType
        Dim column3 As Column = FpSpread1.ActiveSheet.Columns(2)
        Dim column4 As Column = FpSpread1.ActiveSheet.Columns(3)
        FpSpread1.ActiveSheet.Cells(2, 3).Value = 10
        FpSpread1.ActiveSheet.Cells(2, 2).Value = 10
        ' Same as MenuItem31, except the first reference also names ReferenceStyle.A1 explicitly.
        column1.Formula = "Sum(" & column3.ToString(column4, _
             ReferenceStyle.A1) & "," & column4.ToString(column3) & ")"
    End Sub

    Private Sub MenuItem33_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem33.Click
        Dim column1 As Column = FpSpread1.ActiveSheet.Columns(0)
        column1.CellType = New NumberCellType
        Dim column3 As Column = FpSpread1.ActiveSheet.Columns(2)
        Dim column4 As Column = FpSpread1.ActiveSheet.Columns(3)
        FpSpread1.ActiveSheet.Cells(2, 3).Value = 10
        FpSpread1.ActiveSheet.Cells(2, 2).Value = 10
        ' Only the reference style is passed for the first reference; the second still uses the
        ' overload that takes a Column.
        column1.Formula = "Sum(" & column3.ToString(ReferenceStyle.A1) _
            & "," & column4.ToString(column3) & ")"
    End Sub

    Private Sub MenuItem34_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem34.Click
        '设定是否可以排序
        Dim column As Column = FpSpread1.ActiveSheet.Columns(0)
        FpSpread1.ActiveSheet.Cells(0, 0).Text = "Alignment"
        FpSpread1.ActiveSheet.Cells(1, 0).Text = "CarbAdjust"
        FpSpread1.ActiveSheet.Cells(2, 0).Text = "Brakes"
        ' Unlike MenuItem24, no sort runs here: the handler only shows the indicator and allows
        ' sorting from the header.
        column.SortIndicator = SortIndicator.Descending
        column.ShowSortIndicator = True
        column.AllowAutoSort = True
    End Sub

    Private Sub MenuItem35_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem35.Click
        Dim column As Column = FpSpread1.ActiveSheet.Columns(0)
        FpSpread1.ActiveSheet.Cells(0, 0).Text = "Alignment"
        FpSpread1.ActiveSheet.Cells(1, 0).Text = "CarbAdjust"
        FpSpread1.ActiveSheet.Cells(2, 0).Text = "Brakes"
        ' Has the same effect as MenuItem34.
        column.SortIndicator = SortIndicator.Descending
        column.ShowSortIndicator = True
        column.AllowAutoSort = True
    End Sub

    Private Sub MenuItem36_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem36.Click
        Dim column As Column = FpSpread1.ActiveSheet.Columns(0)
        ' Repeats MenuItem28: the text must be set before measuring so the width fits it.
        FpSpread1.ActiveSheet.Cells(0, 0).Text = "这个文字将用来决定列的宽度"
        Dim fPreferred As Single
        fPreferred = column.GetPreferredWidth()
        column.Width = fPreferred
    End Sub
End Class
