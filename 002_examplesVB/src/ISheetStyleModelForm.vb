' A form whose menu items exercise a sheet's style model in the spread control. Most handlers
' build a named style, register it in the control's NamedStyles, and apply it through the active
' sheet's style model to a cell or an alternating row. They then read something back and write it
' to Label1. The General item resets the control and clears the label. The event section keeps the
' style model in a WithEvents field, so its Changed event updates the label once a cell style is
' set.
Imports System.Drawing.Printing
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.Model
Imports System.Drawing


Public Class ISheetStyleModelForm

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

#Region "General"
    Private Sub MenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem2.Click
        ' Reset returns the spread to its default state and removes the styles the other menu
        ' items applied.
        FpSpread1.Reset()
        Label1.Text = ""
    End Sub
#End Region
#Region "Method"
    Private Sub MenuItem4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem4.Click

        Dim ns As New NamedStyle("StyleData")
        Dim sm As ISheetStyleModel
        Dim si As StyleInfo

        sm = FpSpread1.ActiveSheet.Models.Style
        ns.BackColor = Color.LightBlue
        FpSpread1.NamedStyles.Add(ns)
        ' Alternating row index 0 is the first entry in the alternating-row cycle, and the named
        ' style was added to the control just before it is assigned here.
        sm.SetDirectAltRowInfo(0, ns)
        ' The composite lookup gives the style as resolved for cell (0, 0), so the alternating-row
        ' color shows through even though nothing was set on the cell directly.
        si = sm.GetCompositeInfo(0, 0, 0, Nothing)
        Label1.Text = si.BackColor.ToString
    End Sub


    Private Sub MenuItem5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem5.Click

        Dim ns As New NamedStyle("StyleData")
        Dim sm As ISheetStyleModel
        Dim si As StyleInfo

        sm = FpSpread1.ActiveSheet.Models.Style
        ns.BackColor = Color.LightBlue
        FpSpread1.NamedStyles.Add(ns)
        sm.SetDirectAltRowInfo(0, ns)
        ' Reads back only the style set directly on alternating row 0, which is the LightBlue
        ' style assigned on the line above.
        si = sm.GetDirectAltRowInfo(0, Nothing)
        Label1.Text = "The backcolor of the first alternating row is " + si.BackColor.ToString
    End Sub

    Private Sub MenuItem6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem6.Click

        Dim ns As New NamedStyle("StyleData")
        Dim sm As ISheetStyleModel
        Dim si As StyleInfo

        sm = FpSpread1.ActiveSheet.Models.Style
        ns.BackColor = Color.Yellow
        FpSpread1.NamedStyles.Add(ns)
        sm.SetDirectInfo(0, 0, ns)
        ' Reads back only what was set directly on cell (0, 0), which here is the Yellow style.
        si = sm.GetDirectInfo(0, 0, Nothing)
        Label1.Text = "The backcolor of the first cell is " + si.BackColor.ToString
    End Sub

    Private Sub MenuItem7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem7.Click

        Dim ns As New NamedStyle("StyleData")
        Dim sm As ISheetStyleModel
        Dim b As Boolean

        sm = FpSpread1.ActiveSheet.Models.Style
        ns.BackColor = Color.Yellow
        FpSpread1.NamedStyles.Add(ns)
        sm.SetDirectInfo(0, 0, ns)
        ' IsEmpty is checked right after a direct cell style is set, so the label reports the
        ' model while it holds at least that style.
        b = sm.IsEmpty()
        Label1.Text = "Is the model empty of styles =  " + b.ToString
    End Sub

    Private Sub MenuItem8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem8.Click

        Dim ns As New NamedStyle("StyleData")
        Dim sm As ISheetStyleModel
        Dim b As Boolean

        sm = FpSpread1.ActiveSheet.Models.Style
        ns.BackColor = Color.Yellow
        FpSpread1.NamedStyles.Add(ns)
        sm.SetDirectInfo(0, 0, ns)
        ' Row 0 is tested because the direct style was just placed on cell (0, 0), which is in
        ' that row.
        b = sm.IsRowUsed(0)
        Label1.Text = "Does row 0 have a style set =  " + b.ToString
    End Sub
#End Region
#Region "Property"
    Private Sub MenuItem10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem10.Click

        Dim ns1 As New NamedStyle("StyleData")
        Dim ns2 As New NamedStyle("StyleHeaders")
        Dim sm As ISheetStyleModel
        Dim sm2 As ISheetStyleModel

        sm = FpSpread1.ActiveSheet.Models.Style
        ' The column header area has its own style model, so alternating-row styles set on sm2
        ' color header rows and not data rows.
        sm2 = FpSpread1.ActiveSheet.Models.ColumnHeaderStyle
        ns1.BackColor = Color.LightBlue
        ns2.BackColor = Color.Yellow
        FpSpread1.NamedStyles.AddRange(New Object() {ns1, ns2})
        ' With two alternating rows the pattern repeats every second row, and only index 0
        ' receives a style here.
        sm.AltRowCount = 2
        sm.SetDirectAltRowInfo(0, ns1)
        sm2.SetDirectAltRowInfo(0, ns2)
    End Sub
#End Region
#Region "Event"
    ''' <summary>
    ''' Assigned only in MenuItem12_Click, so issm_Changed cannot run before that item has been
    ''' clicked.
    ''' </summary>
    Friend WithEvents issm As FarPoint.Win.Spread.Model.ISheetStyleModel
    Private Sub MenuItem12_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem12.Click

        Dim ns As New NamedStyle("StyleData")

        issm = FpSpread1.ActiveSheet.Models.Style
        ns.BackColor = Color.Yellow
        FpSpread1.NamedStyles.Add(ns)
        ' This change to the model raises Changed, which issm_Changed handles.
        issm.SetDirectInfo(0, 0, ns)
    End Sub

    Private Sub issm_Changed(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.Model.SheetStyleModelEventArgs) Handles issm.Changed
        ' Shows the same fixed message on every change and does not inspect e.
        Me.Label1.Text = "模式已经更改！!"
    End Sub

#End Region

End Class
