Imports FarPoint.Win.Spread
Namespace SpreadWinDemoVB
    ''' <summary>
    ''' The grouping demo: Nwind's customers in a grid whose group bar groups the rows by a column
    ''' heading dragged onto it; a click on a grouping column's box in the bar takes it off.
    ''' </summary>
    Public Class Grouping
        Public Sub New()
            MyBase.New()
            InitializeComponent()
        End Sub

        Private Sub Grouping_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
            fpSpread1.DataSource = databinding.GetNWINDDataComplete("Select CompanyName, ContactName, ContactTitle, City, Country from Customers")
            fpSpread1.ActiveSheet.AllowGroup = True
            fpSpread1.ActiveSheet.GroupBarVisible = True
        End Sub
    End Class
End Namespace
