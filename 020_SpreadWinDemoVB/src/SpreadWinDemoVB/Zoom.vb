' Builds a demonstration sheet and lets the user zoom it. On load, the form fills the first sheet
' with sample cells, one per cell type, and sets some column widths and row heights. A numeric
' selector then drives the control's ZoomFactor, so the user can see how each cell type scales.
Imports FarPoint.Win.Spread
Imports FarPoint.Win
Imports FarPoint.Win.Spread.CellType
Imports System.IO

Namespace SpreadWinDemoVB
Partial Public Class Zoom

    Private Sub New_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Starts the selector at 1, meaning unscaled. If this changes the value, ValueChanged runs
        ' numericChanged and applies that zoom.
        numericUpDown1.Value = 1D
        fpSpread1.Sheets(0).Columns(1).Width = 100
        fpSpread1.Sheets(0).Columns(2).Width = 150
        fpSpread1.Sheets(0).Cells(0, 2).Font = New Font("宋体", 9, FontStyle.Italic)
        fpSpread1.Sheets(0).Cells(0, 2).Value = "Font automatically adjusts"
        Dim bt As New ButtonCellType()
        bt.Text = "确定"
        fpSpread1.Sheets(0).Cells(1, 1).CellType = bt
        fpSpread1.Sheets(0).SetRowHeight(0, 30)
        fpSpread1.Sheets(0).Cells(1, 2).CellType = New CheckBoxCellType()
        Dim cb As New ComboBoxCellType()
        cb.Items = New String() {"Red", "Green", "Blue"}
        fpSpread1.Sheets(0).Cells(1, 3).CellType = cb
        Dim dp As New CurrencyCellType()
        dp.DecimalPlaces = 2
        fpSpread1.Sheets(0).Cells(1, 4).CellType = dp
        fpSpread1.Sheets(0).Cells(1, 4).Value = 234.55
        Dim dt As New DateTimeCellType()
        dt.DateTimeFormat = CellType.DateTimeFormat.LongDate
        fpSpread1.Sheets(0).Cells(1, 5).CellType = dt
        fpSpread1.Sheets(0).Cells(1, 5).Value = New System.DateTime(1971, 10, 25)
        Dim hp As New HyperLinkCellType()
        hp.Link = "http://www.fpoint.com"
        hp.Text = "FarPoint 主页"
        ' LinkArea starts at 0 and runs for Text.Length characters, so every character of the
        ' caption is clickable.
        hp.LinkArea = New System.Windows.Forms.LinkArea(0, hp.Text.Length)
        fpSpread1.Sheets(0).Cells(2, 1).CellType = hp
        Dim gp As New GeneralCellType()

        ' The manifest name must match the embedded resource exactly. Otherwise
        ' GetManifestResourceStream returns Nothing and Image.FromStream throws, which aborts the
        ' rest of the load.
        Dim st As Stream = Me.GetType().Assembly.GetManifestResourceStream("SpreadWinDemoVB.english.gif")
        gp.BackgroundImage = New FarPoint.Win.Picture(Image.FromStream(st))
        fpSpread1.Sheets(0).Cells(2, 2).CellType = gp
        fpSpread1.Sheets(0).Cells(2, 2).Locked = True


        fpSpread1.Sheets(0).SetRowHeight(6, 30)
        Dim mp As New MaskCellType()
        ' Each # accepts one digit and the underscore marks unfilled positions. The preset value
        ' has the 3-2-4 digit shape the mask expects.
        mp.Mask = "###-##-####"
        mp.MaskChar = "_"c
        fpSpread1.Sheets(0).Cells(2, 3).CellType = mp
        fpSpread1.Sheets(0).Cells(2, 3).Value = "234-44-9876"
        Dim p As New MultiOptionCellType()
        p.Items = New String() {"Red", "Green", "Blue"}
        fpSpread1.Sheets(0).Cells(2, 4).CellType = p
        fpSpread1.Sheets(0).SetRowHeight(2, 60)
        Dim n As New NumberCellType()
        n.DecimalPlaces = 2
        fpSpread1.Sheets(0).Cells(2, 5).CellType = n
        fpSpread1.Sheets(0).Cells(2, 5).Value = 444.44
        Dim pr As New PercentCellType()
        pr.SpinButton = True
        ' The cell stores a fraction, so 0.44 displays as 44%. One spin step of 0.01 moves it to
        ' 0.45, which displays as 45%.
        pr.SpinDecimalIncrement = 0.01F
        fpSpread1.Sheets(0).Cells(3, 1).CellType = pr
        fpSpread1.Sheets(0).Cells(3, 1).Value = 0.44

        Dim pgr As New ProgressCellType()
        fpSpread1.Sheets(0).Cells(3, 2).CellType = pgr
        fpSpread1.Sheets(0).Cells(3, 2).Value = 40

        Dim s As New SliderCellType()
        s.TrackColor = Color.Red
        s.Minimum = 5
        s.Maximum = 95
        s.TickSpacing = 3
        ' An alpha of 57 out of 255 makes the blue knob largely transparent over the red track.
        s.KnobColor = Color.FromArgb(57, 0, 0, 255)
        fpSpread1.Sheets(0).Cells(3, 3).CellType = s
    End Sub

    ''' <summary>
    ''' Handles ValueChanged, so a typed zoom takes effect when it is entered (Enter or leaving the
    ''' box). The selector is bounded to 0.25–4 in steps of 0.25, which keeps ZoomFactor in that
    ''' range.
    ''' </summary>
    Private Sub numericChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles numericUpDown1.ValueChanged
        ' ZoomFactor is a Single while the selector holds a Decimal, so 1.25D becomes 1.25F here.
        fpSpread1.ZoomFactor = Convert.ToSingle(numericUpDown1.Value)
    End Sub
End Class
End Namespace
