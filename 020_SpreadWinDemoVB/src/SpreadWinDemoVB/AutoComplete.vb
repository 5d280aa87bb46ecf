' Binds a grid to customer rows from a query and lets three combo boxes choose how typing into one
' grid column is auto-completed. Every combo change runs CustomAutoComplete with the three current
' selected indexes. That method builds a fresh GeneralCellType from a fixed word list and assigns
' it to the chosen column. The combo box item orders are what give those indexes their meaning.
Imports System.ComponentModel
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.CellType

Namespace SpreadWinDemoVB
Public Class AutoComplete
    Sub New()
        ' This call is required by the Windows Form Designer.
        InitializeComponent()
    End Sub
    ''' <summary>
    ''' Data is bound before the combos are filled, so any column that a selection handler targets
    ''' already exists.
    ''' </summary>
    Private Sub New_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        GetSampleData()
        InitData()
    End Sub

    Sub GetSampleData()
        fpSpread1.DataSource = databinding.GetNWINDDataComplete("Select CompanyName, ContactName, ContactTitle, Country from Customers")
        For idx As Integer = 0 To fpSpread1.ActiveSheet.Columns.Count - 1
            fpSpread1.ActiveSheet.Columns(idx).Width = fpSpread1.ActiveSheet.Columns(idx).GetPreferredWidth()
        Next
        ' Cells stay in edit mode while they are current, so the auto-complete editor is always
        ' visible.
        fpSpread1.EditModePermanent = True
        fpSpread1.EditModeReplace = True

    End Sub

    Sub InitData()
        ' The item order matters: CustomAutoComplete treats index 1 as custom list only and index
        ' 2 as column values only.
        cbAutofillSource.DataSource = New String() {"CustomSource and All Column Items Below Cell", "CustomSource Only", "Column Items Below Cell Only"}
        cbAutofillSource.SelectedIndex = 0
        ' The item order follows the AutoCompleteMode values, so the index is passed straight
        ' through as the mode.
        cbAutoCompleteMode.DataSource = New String() {"None", "Suggest", "Append", "SuggestAppend"}
        cbAutoCompleteMode.SelectedIndex = 3
        ' The indexes 0–3 match the order of the four columns in the query.
        cbColumn.DataSource = New String() {"Company (0)", "Contact (1)", "Title (2)", "Country (3)"}
        cbColumn.SelectedIndex = 0
    End Sub

    Sub CustomAutoComplete(ByVal column As Integer, ByVal acm As Integer, ByVal AutoFillAutoCompleteCustomSource As Integer)
        Dim data As Object = (New String() {"Benjamin", "Bruce", "Cheryl", "Daniel", "Dave", "Eric", "Hana", "Harol", _
                        "Henry", "Jane", "Jessica", "John", "Julia", "Kathy", "Lance", "Laura", _
                        "Mark", "Marry", "Meggie", "Mike", "Naomi", "Paul", "Peter", "Roger", _
                        "Rose", "Ruth", "Ryan", "Shirley", "Tan", "Thomas", "Tony", "Varun", _
                        "$1234", "VND1234", "12345 %", "13 %", "02/19/1991", "Sunday, August 08, 2007", "Saturday, March 09, 1997", _
                        "February", "0901234567", "0955550100"})
        lbCustom.DataSource = data
        Dim acsc As New AutoCompleteStringCollection
        acsc.AddRange(data)
        Dim gct As New GeneralCellType
        gct.AutoCompleteSource = AutoCompleteSource.CustomSource
        ' For example, index 2 with column 3 gives Country no custom list, while AutoFill still
        ' draws on that column's values.
        If AutoFillAutoCompleteCustomSource = 2 Then
            gct.AutoCompleteCustomSource = Nothing
        Else
            gct.AutoCompleteCustomSource = acsc
        End If

        If AutoFillAutoCompleteCustomSource = 1 Then
            gct.AutoFillAutoCompleteCustomSource = False
        Else
            gct.AutoFillAutoCompleteCustomSource = True
        End If
        gct.AutoCompleteMode = acm
        ' Only the chosen column changes; columns chosen earlier keep the cell type they were
        ' given.
        fpSpread1.ActiveSheet.Columns(column).CellType = gct
    End Sub

    Private Sub cbAutofillSource_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbAutofillSource.SelectedIndexChanged
        CustomAutoComplete(cbColumn.SelectedIndex, cbAutoCompleteMode.SelectedIndex, cbAutofillSource.SelectedIndex)
    End Sub

    Private Sub cbAutoCompleteMode_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbAutoCompleteMode.SelectedIndexChanged
        CustomAutoComplete(cbColumn.SelectedIndex, cbAutoCompleteMode.SelectedIndex, cbAutofillSource.SelectedIndex)
    End Sub

    Private Sub cbColumn_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbColumn.SelectedIndexChanged
        CustomAutoComplete(cbColumn.SelectedIndex, cbAutoCompleteMode.SelectedIndex, cbAutofillSource.SelectedIndex)
    End Sub
End Class
End Namespace
