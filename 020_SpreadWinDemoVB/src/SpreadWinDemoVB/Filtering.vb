' Binds customer data to a Spread control and turns on automatic filtering for its third and
' fourth columns. The load handler stores the sheet's starting row filter in rf. The check box
' switches the sheet between that filter and a StyleRowFilter built with two named styles. Each
' switch copies the current criteria for both columns onto the incoming filter. The button clears
' all criteria.
Imports FarPoint.Win.Spread
Namespace SpreadWinDemoVB
Public Class Filtering
    Private rf As FarPoint.Win.Spread.IRowFilter

    Public Sub New()
        InitializeComponent()
    End Sub
    Private Sub New_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The query's column order makes index 2 ContactTitle and index 3 Country, which the
        ' filter code below relies on.
        Me.fpSpread1.DataSource = databinding.GetNWINDDataComplete("Select CompanyName, ContactName, ContactTitle, Country from Customers")
        Me.fpSpread1.ScrollBarTrackPolicy = ScrollBarTrackPolicy.Both
        Me.fpSpread1.Sheets(0).Columns(2).AllowAutoFilter = True
        Me.fpSpread1.Sheets(0).Columns(3).AllowAutoFilter = True
        Dim i As Integer
        ' Widths are set after binding so the preferred widths reflect the loaded text.
        For i = 0 To Me.fpSpread1.Sheets(0).ColumnCount - 1
            Me.fpSpread1.Sheets(0).Columns(i).Width = Me.fpSpread1.Sheets(0).GetPreferredColumnWidth(i)
        Next
        Me.fpSpread1.Sheets(0).DefaultStyle.BackColor = Color.AliceBlue
        ' This must run before the check box is first cleared, because the Else branch restores
        ' this filter.
        rf = fpSpread1.ActiveSheet.RowFilter

    End Sub
    Private Sub button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles button2.Click
        fpSpread1.ActiveSheet.RowFilter.ResetFilter()
    End Sub
    'keep previous row filter when changed style row filter
    Private Sub checkBox1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles checkBox1.CheckedChanged
        If Me.checkBox1.Checked Then
            ' The criteria are read before the filter is replaced, since the new filter starts
            ' with none.
            Dim value As String = fpSpread1.ActiveSheet.RowFilter.GetColumnFilterBy(2)
            Dim value1 As String = fpSpread1.ActiveSheet.RowFilter.GetColumnFilterBy(3)
            Dim col1 As FarPoint.Win.Spread.FilterColumnDefinition = New FarPoint.Win.Spread.FilterColumnDefinition(2)
            Dim col2 As FarPoint.Win.Spread.FilterColumnDefinition = New FarPoint.Win.Spread.FilterColumnDefinition(3)
            Dim styleA As NamedStyle = New NamedStyle
            Dim styleB As NamedStyle = New NamedStyle
            styleA.BackColor = Color.PaleGoldenrod
            styleB.BackColor = Color.LightSteelBlue
            ' This local rf hides the field of the same name, so the saved original filter is left
            ' untouched.
            Dim rf As StyleRowFilter = New StyleRowFilter(fpSpread1.ActiveSheet, styleA, styleB)
            rf.AddColumn(col1)
            rf.AddColumn(col2)
            fpSpread1.ActiveSheet.RowFilter = rf
            ' A string compared with Nothing in VB treats Nothing as empty, so unset or empty
            ' criteria are skipped and only a real selection is applied again.
            If value <> Nothing AndAlso value.Length Then
                fpSpread1.ActiveSheet.AutoFilterColumn(2, value)
            End If
            If value1 <> Nothing Then
                If value1.Length Then
                    fpSpread1.ActiveSheet.AutoFilterColumn(3, value1)
                End If
            End If
        Else
            Dim value As String = fpSpread1.ActiveSheet.RowFilter.GetColumnFilterBy(2)
            Dim value1 As String = fpSpread1.ActiveSheet.RowFilter.GetColumnFilterBy(3)
            ' Uses the field rf, putting back the filter that was captured at load.
            fpSpread1.ActiveSheet.RowFilter = rf
            If value <> Nothing AndAlso value.Length Then
                fpSpread1.ActiveSheet.AutoFilterColumn(2, value)
            End If
            If value1 <> Nothing AndAlso value1.Length Then
                fpSpread1.ActiveSheet.AutoFilterColumn(3, value1)
            End If
        End If
    End Sub
End Class
End Namespace
