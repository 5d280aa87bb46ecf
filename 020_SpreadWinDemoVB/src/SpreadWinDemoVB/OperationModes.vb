Imports FarPoint.Win.Spread
Namespace SpreadWinDemoVB
    ''' <summary>
    ''' The operation modes demo: Nwind's customers in a grid whose operation mode (how a click
    ''' selects, and whether cells may be edited) is the one picked in the combo.
    ''' </summary>
    Public Class OperationModes
        Public Sub New()
            MyBase.New()
            InitializeComponent()
        End Sub

        Private Sub OperationModes_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
            fpSpread1.DataSource = databinding.GetNWINDDataComplete("Select CompanyName, ContactName, ContactTitle, Country from Customers")
            cbMode.DataSource = [Enum].GetNames(GetType(OperationMode))
            cbMode.SelectedIndex = 0
        End Sub

        Private Sub cbMode_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbMode.SelectedIndexChanged
            fpSpread1.ActiveSheet.OperationMode = [Enum].Parse(GetType(OperationMode), cbMode.SelectedItem.ToString())
            fpSpread1.ActiveSheet.Models.Selection.ClearSelection()
        End Sub
    End Class
End Namespace
