Imports System.Reflection
Imports FarPoint.Win.Spread

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' The three jobs of frmHierarchy, driven as a user would drive them.
''' </summary>
Public Class FrmHierarchyTests

    ''' <summary>
    ''' Looks the name up as a non-public instance property first and falls back to a field only
    ''' when no such property exists. If neither exists, GetField returns Nothing and the chained
    ''' GetValue throws, so a misspelt name fails the test at once.
    ''' </summary>
    Private Shared Function Member(Of T)(ByVal form As Object, ByVal name As String) As T
        Dim flags As BindingFlags = BindingFlags.NonPublic Or BindingFlags.Instance
        Dim prop As PropertyInfo = form.GetType().GetProperty(name, flags)
        If prop IsNot Nothing Then Return CType(prop.GetValue(form), T)
        Return CType(form.GetType().GetField(name, flags).GetValue(form), T)
    End Function

    ''' <summary>
    ''' Pumping messages once after Show lets Load and the first layout run before any test reads
    ''' the grid or its cell rectangles.
    ''' </summary>
    Private Shared Function Open() As frmHierarchy
        Dim form As New frmHierarchy()
        form.Show()
        Application.DoEvents()
        Return form
    End Function

    ''' <summary>
    ''' A left click on the expand mark in the row header of a row of the master sheet.
    ''' </summary>
    Private Shared Sub ClickExpandMark(ByVal spread As FpSpread, ByVal row As Integer)
        ' The rectangle of the row's first cell in viewport (0, 0) is in the grid's own pixels;
        ' the press goes 33 pixels left of it, into the row header, at half the row's height.
        Dim cell As Rectangle = spread.GetCellRectangle(0, 0, row, 0)
        Dim click As New MouseEventArgs(MouseButtons.Left, 1, cell.X - 33, cell.Y + cell.Height \ 2, 0)
        ' OnMouseDown is protected on Control, so it is reached through reflection; this runs the
        ' grid's own mouse handling without moving the real pointer.
        GetType(Control).GetMethod("OnMouseDown", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(spread, New Object() {click})
    End Sub

    <Fact>
    Public Sub ExpandingAnArtistShowsItsStyledCdsAndACdItsSongs()
        Using form As frmHierarchy = Open()
            Dim spread As FpSpread = Member(Of FpSpread)(form, "FpSpread1")
            Dim master As SheetView = spread.ActiveSheet
            Assert.Equal(5, master.RowCount)
            ' Row 2's top is recorded before row 1 is expanded, so the test can show that the
            ' child rows push it down and that collapsing restores it exactly.
            Dim nextArtistY As Integer = spread.GetCellRectangle(0, 0, 2, 0).Y

            ClickExpandMark(spread, 1)

            Assert.True(master.IsRowExpanded(1))
            Dim cds As SheetView = master.GetChildView(1, 0)
            Assert.Equal(3, cds.RowCount)
            Assert.Equal("Double Vision", cds.Cells(1, 0).Value)
            ' Row 2 must drop by at least four rows of 20 pixels, that is 80, below where it
            ' started.
            Assert.True(spread.GetCellRectangle(0, 0, 2, 0).Y >= nextArtistY + 4 * 20, "the next artist moves below the CDs")
            ' The child sheet's look follows the master: a blank row header, gray text in column
            ' 2, the master's first alternating back colour, and the master's column header colour
            ' even in column 3.
            Assert.Equal(HeaderAutoText.Blank, cds.RowHeader.AutoText)
            Assert.Equal(Color.Gray.ToArgb(), cds.Cells(0, 2).ForeColor.ToArgb())
            Assert.Equal(master.AlternatingRows(0).BackColor, cds.AlternatingRows(0).BackColor)
            Assert.Equal(master.ColumnHeader.Cells(0, 0).BackColor, cds.ColumnHeader.Cells(0, 3).BackColor)

            ' Expanding row 2 of the CD sheet opens a third level, whose rows are songs.
            cds.ExpandRow(2, True)
            Dim songs As SheetView = cds.GetChildView(2, 0)
            Assert.Equal(10, songs.RowCount)
            Assert.Equal("Dirty White Boy", songs.Cells(0, 0).Value)
            ' Row 9, the tenth and last song row, still has the master's row header colour, so the
            ' styling reaches the deepest level.
            Assert.Equal(master.RowHeader.Cells(0, 0).BackColor, songs.RowHeader.Cells(9, 0).BackColor)

            ' A second press on the same mark collapses the row.
            ClickExpandMark(spread, 1)
            Assert.False(master.IsRowExpanded(1))
            Assert.Equal(nextArtistY, spread.GetCellRectangle(0, 0, 2, 0).Y)
        End Using
    End Sub

    <Fact>
    Public Sub TheTrackBarSetsItsAlphaOnTheMasterAndEveryOpenedChild()
        Using form As frmHierarchy = Open()
            Dim master As SheetView = Member(Of FpSpread)(form, "FpSpread1").ActiveSheet
            ' Row 4 is expanded before the track bar moves, which checks that a child opened
            ' earlier is restyled as well as the master.
            master.ExpandRow(4, True)
            Dim cds As SheetView = master.GetChildView(4, 0)

            ' Setting Value from code raises the track bar's ValueChanged, just as a drag would.
            Member(Of TrackBar)(form, "tbrOpacity").Value = 200

            For Each sheet As SheetView In New SheetView() {master, cds}
                ' Each colour keeps its hue and only takes alpha 200; the header checks use the
                ' last column and last row so that every header cell is covered.
                Assert.Equal(Color.FromArgb(200, Color.GhostWhite), sheet.AlternatingRows(0).BackColor)
                Assert.Equal(Color.FromArgb(200, Color.Gainsboro), sheet.AlternatingRows(1).BackColor)
                Assert.Equal(Color.FromArgb(200, Color.DarkGray), sheet.ColumnHeader.Cells(0, sheet.ColumnCount - 1).BackColor)
                Assert.Equal(Color.FromArgb(200, Color.DarkGray), sheet.RowHeader.Cells(sheet.RowCount - 1, 0).BackColor)
                Assert.Equal(Color.FromArgb(200, Color.DarkGray), sheet.SheetCornerStyle.BackColor)
                ' Only the alpha of the default back colour is checked, not its hue.
                Assert.Equal(200, CInt(sheet.DefaultStyle.BackColor.A))
            Next
        End Using
    End Sub

    <Fact>
    Public Sub TheImageCheckBoxShowsAndHidesTheBackgroundPicture()
        Using form As frmHierarchy = Open()
            Dim spread As FpSpread = Member(Of FpSpread)(form, "FpSpread1")
            Dim check As CheckBox = Member(Of CheckBox)(form, "chkImage")
            ' Assert.Same requires the very image object held by pictureBox1, not an equal copy.
            Assert.Same(Member(Of PictureBox)(form, "pictureBox1").Image, spread.BackgroundImage)

            ' Unticking clears the background and ticking sets an image again.
            check.Checked = False
            Assert.Null(spread.BackgroundImage)

            check.Checked = True
            Assert.NotNull(spread.BackgroundImage)
        End Using
    End Sub
End Class
