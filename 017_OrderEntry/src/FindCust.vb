' Lets the user type search criteria into a small grid, lists matching customers or orders, and
' opens the next form for the chosen row. The parent form's OrderAction drives each step: the
' captions in InitText, the search rows built by InitSpreads, the table and fields used by
' BuildQuery, the columns hidden by ListCustomers, and the form opened by ShowNextForm. A Find
' click commits the cell editor, BuildQuery reads each criterion through GetSearchField, and the
' result table is bound to ssCust. A double-click or the add button then goes through
' ShowNextForm, which disposes this form.
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.Model
Imports FarPoint.Win.Spread.CellType
Imports System.ComponentModel
Imports System.Drawing
Imports System.Windows.Forms
Imports FarPoint.Win.Spread.DefaultSkins
Imports FarPoint.Win.Spread.TreeNodes
Imports FarPoint.Win

Public Class FindCust
  ''' <summary>
  ''' Shared parent form whose OrderAction and CustomerID are read here and also written by
  ''' ShowNextForm and btnAddCust_Click.
  ''' </summary>
  Private objFrm As fpOrderEntry
  Private BurgandyGradientHeader As New BurgandyGradientHeader
  Private GreenGradientHeader As New GreenGradientHeader

  Public Sub New(ByVal objfrm As fpOrderEntry)
    MyBase.New()

    'This call is required by the Windows Form Designer.
    InitializeComponent()

    'Add any initialization after the InitializeComponent() call
    Me.objFrm = objfrm
    Me.BackColor = objfrm.fmrBackColor
  End Sub

  ''' <summary>
  ''' Leaves objFrm as Nothing, while Load and the search methods all read objFrm.OrderAction.
  ''' </summary>
  Public Sub New()
    MyBase.New()

    'This call is required by the Windows Form Designer.
    InitializeComponent()

  End Sub

  ''' <summary>
  ''' InitText and InitSpreads both depend on OrderAction. The results grid and its caption stay
  ''' hidden until a search returns rows.
  ''' </summary>
  Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
    InitText()
    InitSpreads()
    Label1.Text = "输入搜索条件，然后按下查找按钮开始搜索。"
    Label2.Text = "发现下面的匹配项,通过双击来选择期望值."
    Label2.Visible = False
    ssCust.Visible = False
  End Sub

  Public Sub ListCustomers()
    Dim dt As DataTable

    'turn off the data in the grid
    Label2.Visible = False
    ssCust.Visible = False

    ' Runs the text from BuildQuery. With zero rows, the grid stays hidden from the step above and
    ' the message suggests adding a customer.
    Dim objCust As New valmeNia.Customers(Config.ConnectionString)
    dt = objCust.fpRunQuery(BuildQuery)
    If dt.Rows.Count = 0 Then
      MessageBox.Show("未找到结果。 您可以点击‘添加客户’按钮来添加新客户。", "查找结果", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
      Exit Sub
    End If
    ssCust.DataSource = dt

    'apply skin
    FarPoint.Win.Spread.DefaultSkins.GetAt(13).Apply(ssCust.Sheets(0))

    With ssCust.Sheets(0)
      ' Columns are hidden by position in the "select *" Customers result, so these indexes follow
      ' that table's column order. The FindOrder branch leaves all six selected order columns
      ' visible.
      If objFrm.OrderAction = fpOrderEntry.enumSearchType.EnterOrder Then
        .Columns(0).Visible = False
        .Columns(3).Visible = False
        .Columns(4).Visible = False
        .Columns(6).Visible = False
        .Columns(7).Visible = False
        .Columns(10).Visible = False
        .Columns(1).Width = .GetPreferredColumnWidth(1)
      ElseIf objFrm.OrderAction = fpOrderEntry.enumSearchType.FindOrder Then

      End If
    End With
    'turn the data back on
    Label2.Visible = True
    ssCust.Visible = True
  End Sub

  Public Sub ShowNextForm()
    Dim intRow As Integer

    intRow = ssCust.Sheets(0).ActiveRow.Index

    ' AddCust needs no selected row, so only the other actions require a value in column 0 of the
    ' active row.
    If Not objFrm.OrderAction = fpOrderEntry.enumSearchType.AddCust And _
        IsNothing(ssCust.Sheets(0).GetValue(intRow, 0)) Then
      MessageBox.Show("没有选择项目。 请从网格中选择数据。", "选择项目", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
      Exit Sub
    End If


    If objFrm.OrderAction = fpOrderEntry.enumSearchType.EnterOrder Then
      Dim Customer As String

      'build customer information to pass to next form
      Customer = ssCust.Sheets(0).GetClip(intRow, 0, 1, -1)
      Customer = Replace(Customer, vbCrLf, "")

      Dim objCust As New enterorder(CType(Me.ParentForm, fpOrderEntry))
      'setup do of the form
      objCust.CustomerDetails = Customer
      objCust.MdiParent = Me.MdiParent
      objCust.Show()
    ElseIf objFrm.OrderAction = fpOrderEntry.enumSearchType.FindOrder Then
      Dim objCust As New enterorder(CType(Me.ParentForm, fpOrderEntry))
      ' Column 0 of the order query is OrderID, so FindOrder and EditOrder both open enterorder by
      ' order number.
      objCust.OrderNumber = CType(ssCust.Sheets(0).GetValue(intRow, 0), Integer)
      objCust.MdiParent = Me.MdiParent
      objCust.Show()

    ElseIf objFrm.OrderAction = fpOrderEntry.enumSearchType.EditOrder Then
      Dim objOrder As New enterorder(CType(Me.ParentForm, fpOrderEntry))
      objOrder.OrderNumber = CType(ssCust.Sheets(0).GetValue(intRow, 0), Integer)
      objOrder.MdiParent = Me.MdiParent
      objOrder.Show()

    ElseIf objFrm.OrderAction = fpOrderEntry.enumSearchType.EditCust Then
      Dim intCustID As Integer

      If Not IsNothing(ssCust.Sheets(0).GetValue(intRow, 0)) Then
        intCustID = CType(ssCust.Sheets(0).GetValue(intRow, 0), Integer)
      Else
        intCustID = -1
      End If
      'custedit using form property
      objFrm.CustomerID = intCustID
      Dim objcust As New custaddedit(CType(Me.ParentForm, fpOrderEntry))
      objcust.MdiParent = Me.MdiParent
      objcust.Show()
    ElseIf objFrm.OrderAction = fpOrderEntry.enumSearchType.AddCust Then
      objFrm.CustomerID = -1
      Dim objcust As New custaddedit(CType(Me.ParentForm, fpOrderEntry))
      objcust.MdiParent = Me.MdiParent
      objcust.Show()
    End If

    ' This search form is disposed after the next form opens, and also when OrderAction matches
    ' none of the branches.
    Me.Dispose()
  End Sub

  ''' <summary>
  ''' Each GetSearchField call appends "condition and " or nothing, and the trailing keyword is then
  ''' trimmed. For example, with only Company "Ac" the text ends "where CompanyName like 'Ac%' and
  ''' ", which is cut to "where CompanyName like 'Ac%'". With nothing entered, "where " is cut, so
  ''' up to 300 rows come back unfiltered. An action outside both branches returns an empty string.
  ''' </summary>
  Public Function BuildQuery() As String
    Dim qstr As String = ""

    If objFrm.OrderAction = fpOrderEntry.enumSearchType.EnterOrder Or _
      objFrm.OrderAction = fpOrderEntry.enumSearchType.EditCust Then

      qstr = "Select top 300 * from Customers where "
      qstr = qstr & GetSearchField(0, 1, "CompanyName")
      qstr = qstr & GetSearchField(1, 1, "ContactName")
      ' Arguments are ssSearch cell coordinates. Labels sit in columns 0 and 2, and each value
      ' cell is to the right of its label, so (1,3) pairs with "Country:" at (1,2).
      qstr = qstr & GetSearchField(1, 3, "Country")
      qstr = qstr & GetSearchField(0, 3, "Phone")
      qstr = qstr & GetSearchField(2, 1, "ID")

    ElseIf objFrm.OrderAction = fpOrderEntry.enumSearchType.FindOrder Or _
           objFrm.OrderAction = fpOrderEntry.enumSearchType.EditOrder Then
      qstr = "Select top 100 OrderID, CustomerID, BillCompany, ShipCompany, OrderDate, PaymentNumber from Orders where "
      qstr = qstr & GetSearchField(0, 1, "BillCompany")
      qstr = qstr & GetSearchField(1, 1, "BillName")
      qstr = qstr & GetSearchField(1, 3, "BillCountry")
      qstr = qstr & GetSearchField(0, 3, "BillPhone")
      qstr = qstr & GetSearchField(2, 1, "CustomerID")
      qstr = qstr & GetSearchField(3, 1, "OrderDate")
      ' Search type 1 asks for an exact match, so a numeric order number is compared unquoted.
      qstr = qstr & GetSearchField(2, 3, "OrderID", 1)
      qstr = qstr & GetSearchField(3, 3, "PaymentNumber")

    End If

    'remove the 'and' or 'where'
    If Strings.Right(qstr, 4) = "and " Then
      qstr = Strings.Left(qstr, Len(qstr) - 4)
    End If
    If Strings.Right(qstr, 6) = "where " Then
      qstr = Strings.Left(qstr, Len(qstr) - 6)
    End If

    BuildQuery = qstr
  End Function
  ''' <summary>
  ''' An empty cell gives Nothing, which VB compares equal to "", so unfilled criteria add nothing.
  ''' Single quotes are doubled. For example, "O'Neil" becomes "ContactName like 'O''Neil%' and ",
  ''' while type 1 with "42" gives "OrderID = 42 and ".
  ''' </summary>
  Public Function GetSearchField(ByVal row As Integer, ByVal col As Integer, ByVal FieldName As String, Optional ByVal searchtype As Integer = 0) As String
    Dim Value As String
    Dim retval As String
    retval = Nothing
    Value = CType(ssSearch.Sheets(0).GetValue(row, col), String)
    If Value <> Nothing Then
      If searchtype = 0 Then
        retval = FieldName & " like '" & Replace(Value, "'", "''") & "%' and "
      ElseIf IsNumeric(Value) Then
        retval = FieldName & " = " & Value & " and "
      Else
        retval = FieldName & " = '" & Replace(Value, "'", "''") & "' and "
      End If
    End If
    GetSearchField = retval
  End Function
  ''' <summary>
  ''' AddCust matches neither branch, so the designer text stays.
  ''' </summary>
  Public Sub InitText()
    If objFrm.OrderAction = fpOrderEntry.enumSearchType.EnterOrder Or _
        objFrm.OrderAction = fpOrderEntry.enumSearchType.EditCust Then
      btnFind.Text = "查找客户"
      Me.Text = "查找客户"
    ElseIf objFrm.OrderAction = fpOrderEntry.enumSearchType.FindOrder Or _
      objFrm.OrderAction = fpOrderEntry.enumSearchType.EditOrder Then
      btnFind.Text = "查找订单"
      Me.Text = "查找订单"
    End If
  End Sub
  Public Sub InitSpreads()
    ' Starts as a 4x4 model and replaces the sheet's model further down. RowCount is cut to 3 for
    ' customer searches and raised back to 4 for order searches.
    Dim data As ISheetDataModel = New DefaultSheetDataModel(4, 4)
    With ssCust.Sheets(0)
      .OperationMode = OperationMode.SingleSelect
    End With

    ssSearch.HorizontalScrollBarPolicy = ScrollBarPolicy.Never
    ssSearch.VerticalScrollBarPolicy = ScrollBarPolicy.Never
    With ssSearch.Sheets(0)
      .Columns(0).Width = 75
      .Columns(1).Width = 110
      .Columns(2).Width = 100
      .Columns(3).Width = .Columns(1).Width

      data.SetValue(0, 0, "Company:")
      data.SetValue(1, 0, "Name:")
      data.SetValue(2, 0, "Cust ID:")
      data.SetValue(0, 2, "Phone:")
      data.SetValue(1, 2, "Country:")
      data.RowCount = 3

      If objFrm.OrderAction = fpOrderEntry.enumSearchType.FindOrder Or _
          objFrm.OrderAction = fpOrderEntry.enumSearchType.EditOrder Then
        data.RowCount = 4
        data.SetValue(3, 0, "Order Date:")
        data.SetValue(2, 2, "Order Number:")
        data.SetValue(3, 2, "Payment Number:")

        ' Make the cell at row 3, column 1 a DateTimeCellType
        ssSearch.Sheets(0).Cells(3, 1).CellType = New FarPoint.Win.Spread.CellType.DateTimeCellType
      End If

      'Create a new style for read-only columns
      Dim colStyle As NamedStyle = New NamedStyle("colstyle")
      colStyle.BackColor = Color.FromArgb(241, 245, 214)
      ' Marks the label columns 0 and 2 as locked and right-aligned, to set them apart from entry
      ' columns 1 and 3.
      colStyle.Locked = True
      colStyle.HorizontalAlignment = CellHorizontalAlignment.Right
      colStyle.Font = New Font(ssSearch.Font.Name, ssSearch.Font.Size, FontStyle.Regular)

      'Add style to sheet or spreadsheet to that this style can be used on the columns
      .NamedStyles.Add(colStyle)
      .Columns(0).StyleName = "colstyle"
      .Columns(2).StyleName = "colstyle"

      ' Spans the single header cell across all four columns, so one caption covers the full
      ' width.
      .Models.ColumnHeaderSpan.Add(0, 0, 1, 4)
      .Columns(0).Label = "输入查询条件"
      .ColumnHeader.Cells(0, 0).CellType = GreenGradientHeader
      .RowHeader.Visible = False
    End With

    ssSearch.Sheets(0).Models.Data = data
    With ssSearch
      .Width = 399
      ' The height follows the row count: 84 for three criteria rows, 104 for four.
      If ssSearch.Sheets(0).RowCount = 3 Then
        .Height = 84
      Else
        .Height = 104
      End If
    End With
  End Sub

  ''' <summary>
  ''' StopCellEditing commits text still in the editor, so GetSearchField reads it.
  ''' </summary>
  Private Sub btnFind_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFind.Click
    'complete any edits
    ssSearch.StopCellEditing()

    'fill the cust fields
    ListCustomers()

  End Sub

  Private Sub ssCust_CellDoubleClick(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.CellClickEventArgs) Handles ssCust.CellDoubleClick
    ShowNextForm()
  End Sub

  ''' <summary>
  ''' Switching the shared OrderAction to AddCust makes ShowNextForm skip the selection check and
  ''' open custaddedit. The parent form keeps this action afterwards.
  ''' </summary>
  Private Sub btnAddCust_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAddCust.Click
    objFrm.CustomerID = -1
    objFrm.OrderAction = fpOrderEntry.enumSearchType.AddCust
    ShowNextForm()
  End Sub
End Class
