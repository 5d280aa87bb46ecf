' Demonstrates each negative-number layout of the Spread currency cell type on one cell. Each
' layout handler builds a new CurrencyCellType with a single NegativeFormat value, the same symbol
' and red negatives. It assigns that type to cell (0,0) of the active sheet, writes the same
' negative value there, and copies the clicked menu item's caption into Label1 so the screen names
' the layout being shown. The handlers share only the spreadsheet control and the label. Each
' click overwrites what the previous one set, and the last menu item resets the control to its
' defaults.
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.CellType
Public Class CurrencyNegForm

    ''' <summary>
    ''' The menu items, FpSpread1 and Label1 that every handler below uses are created by
    ''' InitializeComponent, so it must run before any menu click can be handled.
    ''' </summary>
    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    ''' <summary>
    ''' The handlers from here through MenuItem18 follow one pattern and differ only in the
    ''' NegativeFormat value. Adding a layout means copying a handler and changing that value and
    ''' the menu item it handles.
    ''' </summary>
    Private Sub MenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem2.Click
        ' A new cell type is built on every click instead of changing the one already on the cell,
        ' so no setting from an earlier choice carries over.
        Dim ct2 As New FarPoint.Win.Spread.CellType.CurrencyCellType
        ct2.NegativeFormat = CurrencyNegativeFormat.ParenthesesSpaceSymbolAfter
        ' Chr maps a code above 127 through the system's ANSI code page, so the symbol drawn for
        ' &HA3 can differ between machines with different regional settings.
        ct2.CurrencySymbol = Chr(&HA3)
        ' Negatives are drawn in red in every layout, so only the placement of sign, parentheses,
        ' symbol and spaces changes between choices.
        ct2.NegativeRed = True
        ' Assigning the cell type replaces the type left on cell (0,0) by any earlier click; no
        ' other cell is touched.
        Me.FpSpread1.ActiveSheet.Cells(0, 0).CellType = ct2
        ' The value is negative, so NegativeFormat decides how it is drawn. A positive value such
        ' as 435.0 would look the same under every handler here.
        Me.FpSpread1.ActiveSheet.Cells(0, 0).Value = -435.0
        ' The label copies the menu caption rather than the enum name, so the caption must
        ' describe the layout for the label to be accurate.
        Label1.Text = MenuItem2.Text
    End Sub

    Private Sub MenuItem3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem3.Click
        Dim ct3 As New FarPoint.Win.Spread.CellType.CurrencyCellType
        ct3.NegativeFormat = CurrencyNegativeFormat.ParenthesesSymbolAfter
        ct3.CurrencySymbol = Chr(&HA3)
        ct3.NegativeRed = True
        Me.FpSpread1.ActiveSheet.Cells(0, 0).CellType = ct3
        Me.FpSpread1.ActiveSheet.Cells(0, 0).Value = -435.0
        Label1.Text = MenuItem3.Text
    End Sub

    ''' <summary>
    ''' This handler and MenuItem5 put the symbol before the number inside parentheses, while
    ''' MenuItem2 through MenuItem4 use other parenthesis layouts.
    ''' </summary>
    Private Sub MenuItem4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem4.Click
        Dim ct4 As New FarPoint.Win.Spread.CellType.CurrencyCellType
        ct4.NegativeFormat = CurrencyNegativeFormat.ParenthesesSymbolBefore
        ct4.CurrencySymbol = Chr(&HA3)
        ct4.NegativeRed = True
        Me.FpSpread1.ActiveSheet.Cells(0, 0).CellType = ct4
        Me.FpSpread1.ActiveSheet.Cells(0, 0).Value = -435.0
        Label1.Text = MenuItem4.Text
    End Sub

    Private Sub MenuItem5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem5.Click
        Dim ct5 As New FarPoint.Win.Spread.CellType.CurrencyCellType
        ct5.NegativeFormat = CurrencyNegativeFormat.ParenthesesSymbolSpaceBefore
        ct5.CurrencySymbol = Chr(&HA3)
        ct5.NegativeRed = True
        Me.FpSpread1.ActiveSheet.Cells(0, 0).CellType = ct5
        Me.FpSpread1.ActiveSheet.Cells(0, 0).Value = -435.0
        Label1.Text = MenuItem5.Text
    End Sub

    ''' <summary>
    ''' From here through MenuItem11 the layouts mark the negative with a sign instead of
    ''' parentheses and vary where the symbol and spaces go.
    ''' </summary>
    Private Sub MenuItem6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem6.Click
        Dim ct6 As New FarPoint.Win.Spread.CellType.CurrencyCellType
        ct6.NegativeFormat = CurrencyNegativeFormat.SignBeforeSpaceSymbolAfter
        ct6.CurrencySymbol = Chr(&HA3)
        ct6.NegativeRed = True
        Me.FpSpread1.ActiveSheet.Cells(0, 0).CellType = ct6
        Me.FpSpread1.ActiveSheet.Cells(0, 0).Value = -435.0
        Label1.Text = MenuItem6.Text
    End Sub

    Private Sub MenuItem7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem7.Click
        Dim ct7 As New FarPoint.Win.Spread.CellType.CurrencyCellType
        ct7.NegativeFormat = CurrencyNegativeFormat.SignBeforeSymbolAfter
        ct7.CurrencySymbol = Chr(&HA3)
        ct7.NegativeRed = True
        Me.FpSpread1.ActiveSheet.Cells(0, 0).CellType = ct7
        Me.FpSpread1.ActiveSheet.Cells(0, 0).Value = -435.0
        Label1.Text = MenuItem7.Text
    End Sub

    Private Sub MenuItem8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem8.Click
        Dim ct8 As New FarPoint.Win.Spread.CellType.CurrencyCellType
        ct8.NegativeFormat = CurrencyNegativeFormat.SignSpaceSymbolAfter
        ct8.CurrencySymbol = Chr(&HA3)
        ct8.NegativeRed = True
        Me.FpSpread1.ActiveSheet.Cells(0, 0).CellType = ct8
        Me.FpSpread1.ActiveSheet.Cells(0, 0).Value = -435.0
        Label1.Text = MenuItem8.Text
    End Sub

    Private Sub MenuItem9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem9.Click
        Dim ct9 As New FarPoint.Win.Spread.CellType.CurrencyCellType
        ct9.NegativeFormat = CurrencyNegativeFormat.SignSymbolAfter
        ct9.CurrencySymbol = Chr(&HA3)
        ct9.NegativeRed = True
        Me.FpSpread1.ActiveSheet.Cells(0, 0).CellType = ct9
        Me.FpSpread1.ActiveSheet.Cells(0, 0).Value = -435.0
        Label1.Text = MenuItem9.Text
    End Sub

    Private Sub MenuItem10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem10.Click
        Dim ct10 As New FarPoint.Win.Spread.CellType.CurrencyCellType
        ct10.NegativeFormat = CurrencyNegativeFormat.SignSymbolBefore
        ct10.CurrencySymbol = Chr(&HA3)
        ct10.NegativeRed = True
        Me.FpSpread1.ActiveSheet.Cells(0, 0).CellType = ct10
        Me.FpSpread1.ActiveSheet.Cells(0, 0).Value = -435.0
        Label1.Text = MenuItem10.Text
    End Sub

    Private Sub MenuItem11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem11.Click
        Dim ct11 As New FarPoint.Win.Spread.CellType.CurrencyCellType
        ct11.NegativeFormat = CurrencyNegativeFormat.SignSymbolSpaceBefore
        ct11.CurrencySymbol = Chr(&HA3)
        ct11.NegativeRed = True
        Me.FpSpread1.ActiveSheet.Cells(0, 0).CellType = ct11
        Me.FpSpread1.ActiveSheet.Cells(0, 0).Value = -435.0
        Label1.Text = MenuItem11.Text
    End Sub

    ''' <summary>
    ''' This handler and the ones after it, up to MenuItem17, place the sign after the number or
    ''' combine a leading symbol with a trailing sign.
    ''' </summary>
    Private Sub MenuItem12_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem12.Click
        Dim ct12 As New FarPoint.Win.Spread.CellType.CurrencyCellType
        ct12.NegativeFormat = CurrencyNegativeFormat.SpaceSymbolSignAfter
        ct12.CurrencySymbol = Chr(&HA3)
        ct12.NegativeRed = True
        Me.FpSpread1.ActiveSheet.Cells(0, 0).CellType = ct12
        Me.FpSpread1.ActiveSheet.Cells(0, 0).Value = -435.0
        Label1.Text = MenuItem12.Text
    End Sub

    Private Sub MenuItem13_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem13.Click
        Dim ct13 As New FarPoint.Win.Spread.CellType.CurrencyCellType
        ct13.NegativeFormat = CurrencyNegativeFormat.SymbolBeforeSignAfter
        ct13.CurrencySymbol = Chr(&HA3)
        ct13.NegativeRed = True
        Me.FpSpread1.ActiveSheet.Cells(0, 0).CellType = ct13
        Me.FpSpread1.ActiveSheet.Cells(0, 0).Value = -435.0
        Label1.Text = MenuItem13.Text
    End Sub

    Private Sub MenuItem14_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem14.Click
        Dim ct14 As New FarPoint.Win.Spread.CellType.CurrencyCellType
        ct14.NegativeFormat = CurrencyNegativeFormat.SymbolSignAfter
        ct14.CurrencySymbol = Chr(&HA3)
        ct14.NegativeRed = True
        Me.FpSpread1.ActiveSheet.Cells(0, 0).CellType = ct14
        Me.FpSpread1.ActiveSheet.Cells(0, 0).Value = -435.0
        Label1.Text = MenuItem14.Text
    End Sub

    Private Sub MenuItem15_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem15.Click
        Dim ct15 As New FarPoint.Win.Spread.CellType.CurrencyCellType
        ct15.NegativeFormat = CurrencyNegativeFormat.SymbolSignBefore
        ct15.CurrencySymbol = Chr(&HA3)
        ct15.NegativeRed = True
        Me.FpSpread1.ActiveSheet.Cells(0, 0).CellType = ct15
        Me.FpSpread1.ActiveSheet.Cells(0, 0).Value = -435.0
        Label1.Text = MenuItem15.Text
    End Sub

    Private Sub MenuItem16_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem16.Click
        Dim ct16 As New FarPoint.Win.Spread.CellType.CurrencyCellType
        ct16.NegativeFormat = CurrencyNegativeFormat.SymbolSpaceBeforeSignAfter
        ct16.CurrencySymbol = Chr(&HA3)
        ct16.NegativeRed = True
        Me.FpSpread1.ActiveSheet.Cells(0, 0).CellType = ct16
        Me.FpSpread1.ActiveSheet.Cells(0, 0).Value = -435.0
        Label1.Text = MenuItem16.Text
    End Sub

    Private Sub MenuItem17_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem17.Click
        Dim ct17 As New FarPoint.Win.Spread.CellType.CurrencyCellType
        ct17.NegativeFormat = CurrencyNegativeFormat.SymbolSpaceSignBefore
        ct17.CurrencySymbol = Chr(&HA3)
        ct17.NegativeRed = True
        Me.FpSpread1.ActiveSheet.Cells(0, 0).CellType = ct17
        Me.FpSpread1.ActiveSheet.Cells(0, 0).Value = -435.0
        Label1.Text = MenuItem17.Text
    End Sub

    ''' <summary>
    ''' UseRegional takes the negative layout from the system's regional settings, so what appears
    ''' depends on the machine. The symbol and red colour set below still apply.
    ''' </summary>
    Private Sub MenuItem18_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem18.Click
        Dim ct18 As New FarPoint.Win.Spread.CellType.CurrencyCellType
        ct18.NegativeFormat = CurrencyNegativeFormat.UseRegional
        ct18.CurrencySymbol = Chr(&HA3)
        ct18.NegativeRed = True
        Me.FpSpread1.ActiveSheet.Cells(0, 0).CellType = ct18
        Me.FpSpread1.ActiveSheet.Cells(0, 0).Value = -435.0
        Label1.Text = MenuItem18.Text
    End Sub

    ''' <summary>
    ''' Reset returns the spreadsheet to its default state, clearing the custom cell type and value
    ''' from cell (0,0). Label1 is not changed, so it keeps naming the last layout chosen until
    ''' another layout item is clicked.
    ''' </summary>
    Private Sub MenuItem19_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem19.Click
        Me.FpSpread1.Reset()
    End Sub
End Class
