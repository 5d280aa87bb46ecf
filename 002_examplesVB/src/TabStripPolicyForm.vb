' Menu handlers let the user change how the spreadsheet control shows its sheet tab strip and how
' many sheets it holds. The tab-strip items set the policy directly and leave check marks alone.
' The sheet-count items clear all three checks, check the chosen item and then set the sheet
' count.
Imports FarPoint.Win
Imports FarPoint.Win.Spread
Partial Public Class TabStripPolicyForm

    Public Sub New()
        MyBase.New()

        'This call is required by the Component Designer.
        InitializeComponent()

    End Sub

    Private Sub MenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem2.Click
        FpSpread1.TabStripPolicy = FarPoint.Win.Spread.TabStripPolicy.Always
    End Sub

    Private Sub MenuItem3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem3.Click
        FpSpread1.TabStripPolicy = FarPoint.Win.Spread.TabStripPolicy.AsNeeded
    End Sub

    Private Sub MenuItem4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem4.Click
        FpSpread1.TabStripPolicy = FarPoint.Win.Spread.TabStripPolicy.Never
    End Sub

    ''' <summary>
    ''' Clears the three sheet-count items so that, after a click, only the chosen one stays
    ''' checked.
    ''' </summary>
    Private Sub RemoveChecks()
        MenuItem6.Checked = False
        MenuItem7.Checked = False
        MenuItem8.Checked = False
    End Sub

    Private Sub MenuItem6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem6.Click
        RemoveChecks()
        MenuItem6.Checked = True
        ' This leaves one sheet for the tab strip, against three or five from the other items.
        FpSpread1.Sheets.Count = 1
    End Sub

    Private Sub MenuItem7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem7.Click
        RemoveChecks()
        MenuItem7.Checked = True
        FpSpread1.Sheets.Count = 3
    End Sub

    Private Sub MenuItem8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem8.Click
        RemoveChecks()
        MenuItem8.Checked = True
        FpSpread1.Sheets.Count = 5
    End Sub

End Class
