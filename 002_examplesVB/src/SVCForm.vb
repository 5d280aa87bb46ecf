' Menu-driven demo form that exercises the sheet collection of a FarPoint Spread control. Each
' menu handler adds, inserts, removes, clears, searches or copies SheetView objects in
' FpSpread1.Sheets, and the results of queries are written as text into ListBox1. Nearly every
' handler also sets the tab strip policy so that the sheets it creates appear as tabs. The svc
' field is pointed at the same collection by two of the handlers, which routes that collection's
' Changing and Changed events into the ListBox1 log, so nothing is logged until one of those
' handlers has run. The last handler resets the spread and empties the log.
Imports System.ComponentModel
Imports System.Collections
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.Model
Imports FarPoint.Win.Spread.CellType
Partial Public Class SVCForm

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    Private Sub MenuItem3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem3.Click
        ' Builds a 4 by 4 sheet and appends it after any existing sheets.
        Dim myS As New SheetView
        myS.ColumnCount = 4
        myS.RowCount = 4
        Me.FpSpread1.Sheets.Add(myS)
        ' AsNeeded shows the tab strip whenever there is more than one sheet.
        Me.FpSpread1.TabStripPolicy = TabStripPolicy.AsNeeded
    End Sub

    Private Sub MenuItem4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem4.Click
        Dim myAL As New ArrayList(3)
        Dim mySheet As New SheetView
        Dim mySheet2 As New SheetView
        Dim mySheet3 As New SheetView
        ' AddRange takes the ArrayList, so the three new sheets are appended in the order they
        ' were listed.
        myAL.AddRange(New Object() {mySheet, mySheet2, mySheet3})
        Me.FpSpread1.Sheets.AddRange(myAL)
        Me.FpSpread1.TabStripPolicy = TabStripPolicy.AsNeeded
    End Sub

    Private Sub MenuItem5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem5.Click
        ' Removes every sheet, leaving the spread with none.
        Me.FpSpread1.Sheets.Clear()
    End Sub

    Private Sub MenuItem6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem6.Click
        Dim myAL As New ArrayList(3)
        Dim mySheet As New SheetView
        Dim mySheet2 As New SheetView
        Dim mySheet3 As New SheetView
        myAL.AddRange(New Object() {mySheet, mySheet2, mySheet3})
        Me.FpSpread1.Sheets.AddRange(myAL)
        Me.FpSpread1.TabStripPolicy = TabStripPolicy.AsNeeded
        ' Contains compares by sheet instance, so it reports True here because mySheet was just
        ' added.
        Dim returnValue As Boolean = Me.FpSpread1.Sheets.Contains(mySheet)
        Me.ListBox1.Items.Add(returnValue.ToString)
    End Sub

    Private Sub MenuItem7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem7.Click
        Dim myAL As New ArrayList(3)
        Dim mySheet As New SheetView
        Dim mySheet2 As New SheetView
        Dim mySheet3 As New SheetView
        Dim myArray(3) As SheetView
        myAL.AddRange(New Object() {mySheet, mySheet2, mySheet3})
        Me.FpSpread1.Sheets.AddRange(myAL)
        Me.FpSpread1.TabStripPolicy = TabStripPolicy.AsNeeded

        ' Sizes the array to exactly Count elements; for example, if Count is 4, ReDim gives
        ' indices 0 to 3, which fits CopyTo starting at 0. The earlier four-element array would be
        ' too small once more sheets have accumulated.
        ReDim myArray(Me.FpSpread1.Sheets.Count - 1)
        Me.FpSpread1.Sheets.CopyTo(myArray, 0)
        Me.ListBox1.Items.Add(myArray.GetValue(0).ToString)
    End Sub

    Private Sub MenuItem8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem8.Click
        Dim myAL As New ArrayList(3)
        Dim mySheet As New SheetView
        Dim mySheet2 As New SheetView
        Dim mySheet3 As New SheetView
        myAL.AddRange(New Object() {mySheet, mySheet2, mySheet3})
        Me.FpSpread1.Sheets.AddRange(myAL)
        Me.FpSpread1.TabStripPolicy = TabStripPolicy.AsNeeded

        ' Looks the sheet up by its name rather than by its index or instance, and lists the
        ' sheet's string form.
        Me.ListBox1.Items.Add(CType(Me.FpSpread1.Sheets.Find("Sheet1"), SheetView).ToString)
    End Sub

    Private Sub MenuItem9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem9.Click
        Dim myAL As New ArrayList(3)
        Dim mySheet As New SheetView
        Dim mySheet2 As New SheetView
        Dim mySheet3 As New SheetView
        myAL.AddRange(New Object() {mySheet, mySheet2, mySheet3})
        Me.FpSpread1.Sheets.AddRange(myAL)
        Me.FpSpread1.TabStripPolicy = TabStripPolicy.AsNeeded

        ' The result depends on the sheets already present; for example, with one sheet there
        ' beforehand, mySheet2 sits at index 2.
        Dim returnValue As Integer = Me.FpSpread1.Sheets.IndexOf(mySheet2)
        Me.ListBox1.Items.Add(returnValue.ToString)
    End Sub

    Private Sub MenuItem10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem10.Click
        Dim myS As New SheetView
        ' Setting Count first guarantees that index 1 exists, so the Insert puts the 4 by 4 sheet
        ' second and moves the former second sheet to index 2.
        Me.FpSpread1.Sheets.Count = 2
        myS.ColumnCount = 4
        myS.RowCount = 4
        Me.FpSpread1.Sheets.Insert(1, myS)
        Me.FpSpread1.TabStripPolicy = TabStripPolicy.AsNeeded
    End Sub

    Private Sub MenuItem11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem11.Click
        Dim myAL As New ArrayList(3)
        Dim mySheet As New SheetView
        Dim mySheet2 As New SheetView
        Dim mySheet3 As New SheetView
        ' Names are set before adding so the tabs show One, Two and Three; removing by instance
        ' then leaves only Two and Three from this batch.
        mySheet.SheetName = "One"
        mySheet2.SheetName = "Two"
        mySheet3.SheetName = "Three"
        myAL.AddRange(New Object() {mySheet, mySheet2, mySheet3})
        Me.FpSpread1.Sheets.AddRange(myAL)
        Me.FpSpread1.TabStripPolicy = TabStripPolicy.AsNeeded
        Me.FpSpread1.Sheets.Remove(mySheet)
    End Sub

    Private Sub MenuItem12_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem12.Click
        Me.FpSpread1.Sheets.Count = 3
        Me.FpSpread1.TabStripPolicy = TabStripPolicy.AsNeeded
        ' With exactly three sheets, this removes the middle one and leaves two.
        Me.FpSpread1.Sheets.RemoveAt(1)
    End Sub

    Private Sub MenuItem14_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem14.Click
        Me.FpSpread1.Sheets.Count = 3
        Me.FpSpread1.TabStripPolicy = TabStripPolicy.AsNeeded
    End Sub

    Private Sub MenuItem15_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem15.Click
        Me.FpSpread1.Sheets.Count = 3
        Me.FpSpread1.TabStripPolicy = TabStripPolicy.AsNeeded
        ' Only the first sheet is narrowed to two columns; the other sheets keep their column
        ' counts.
        Me.FpSpread1.Sheets(0).ColumnCount = 2
    End Sub

    Private Sub MenuItem17_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem17.Click
        Me.FpSpread1.Sheets.Count = 3
        Me.FpSpread1.TabStripPolicy = TabStripPolicy.AsNeeded
        Dim mysheet As New SheetView
        mysheet.SheetName = "Added"
        ' Assigning svc binds the Handles clauses below, and it happens before the Add so that the
        ' Add is logged. The Count change above is logged only if svc was already set by an
        ' earlier click.
        Me.svc = Me.FpSpread1.Sheets
        Me.FpSpread1.Sheets.Add(mysheet)
    End Sub

    ''' <summary>
    ''' Runs for any change to the collection that svc refers to, from any handler on the form, once
    ''' svc has been assigned.
    ''' </summary>
    Sub svc_changed(ByVal sender As Object, ByVal e As System.ComponentModel.CollectionChangeEventArgs) Handles svc.Changed
        Me.ListBox1.Items.Add("Collection Changed")
    End Sub
    Private Sub MenuItem18_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem18.Click
        Me.FpSpread1.Sheets.Count = 3
        Me.FpSpread1.TabStripPolicy = TabStripPolicy.AsNeeded
        Dim mysheet As New SheetView
        mysheet.SheetName = "Added"
        ' Same as the previous handler; because both event handlers are bound to svc, either menu
        ' item logs both Changing and Changed entries.
        Me.svc = Me.FpSpread1.Sheets
        Me.FpSpread1.Sheets.Add(mysheet)
    End Sub

    Sub svc_changing(ByVal sender As Object, ByVal e As System.ComponentModel.CollectionChangeEventArgs) Handles svc.Changing
        Me.ListBox1.Items.Add("Collection Changing")
    End Sub

    Private Sub MenuItem19_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem19.Click
        ' Resets the spread control and clears the log, so later clicks start from the control's
        ' reset state.
        Me.FpSpread1.Reset()
        Me.ListBox1.Items.Clear()

    End Sub
End Class
