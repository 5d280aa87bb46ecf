' Sets text, fonts, colors and sizes on a few cells of the form's first sheet and on one
' column-header cell. The constructor builds fpSpread1 through InitializeComponent, and the Load
' handler then calls SetColors, so the sheet exists before it is styled.
Imports FarPoint.Win.Rendering
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.CellType
Imports FarPoint.Win

Namespace SpreadWinDemoVB
    Partial Public Class fontsandcolors
        Inherits System.Windows.Forms.Form

        Public Sub New()
            MyBase.New()

            'This call is required by the Windows Form Designer.
            InitializeComponent()

        End Sub

        Private Sub New_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
            Me.SetColors()

        End Sub
        Public Sub SetColors()
            fpSpread1.Sheets(0).VisualStyles = FarPoint.Win.VisualStyles.On

            ' Header cell (0,1) gets its own ColumnHeaderRenderer, then its text and a yellow back
            ' color.
            fpSpread1.Sheets(0).ColumnHeader.Cells(0, 1).Renderer = New ColumnHeaderRenderer()

            fpSpread1.Sheets(0).ColumnHeader.Cells(0, 1).Text = "Windows Forms"

            fpSpread1.Sheets(0).ColumnHeader.Cells(0, 1).BackColor = Color.Yellow

            fpSpread1.Sheets(0).Cells(0, 0).Text = "欢迎"
            fpSpread1.Sheets(0).Cells(0, 0).BackColor = Color.RosyBrown
            fpSpread1.Sheets(0).Cells(0, 0).ForeColor = Color.Yellow
            fpSpread1.Sheets(0).Cells(0, 0).Font = New Font("宋体", 16)
            ' Column 0 is widened to 120 and row 0 raised to 30, giving room for the 16-point
            ' text.
            fpSpread1.Sheets(0).Columns(0).Width = 120
            fpSpread1.Sheets(0).Rows(0).Height = 30

            fpSpread1.Sheets(0).Cells(1, 2).Text = "到"
            ' FontStyle values are bit flags, so Bold Or Italic applies both styles at once.
            fpSpread1.Sheets(0).Cells(1, 2).Font = New Font("宋体", 10, FontStyle.Bold Or FontStyle.Italic)
            fpSpread1.Sheets(0).Columns(2).Width = 60

            fpSpread1.Sheets(0).Cells(2, 1).Text = "FarPoint's"
            fpSpread1.Sheets(0).Cells(2, 1).BackColor = Color.LightSteelBlue
            fpSpread1.Sheets(0).Cells(2, 1).ForeColor = Color.Red
            fpSpread1.Sheets(0).Cells(2, 1).Font = New Font("宋体", 16)
            fpSpread1.Sheets(0).Rows(2).Height = 30
            ' Column 1 also holds the "Windows Forms" header cell, so this width sizes that header
            ' too.
            fpSpread1.Sheets(0).Columns(1).Width = 120

            fpSpread1.Sheets(0).Cells(3, 3).Text = "Spread"
            fpSpread1.Sheets(0).Cells(3, 3).BackColor = Color.Purple
            fpSpread1.Sheets(0).Cells(3, 3).ForeColor = Color.Yellow
            fpSpread1.Sheets(0).Cells(3, 3).Font = New Font("宋体", 18, FontStyle.Bold)
            fpSpread1.Sheets(0).Columns(3).Width = 120
            fpSpread1.Sheets(0).Rows(3).Height = 30
        End Sub
    End Class
End Namespace
