Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.CellType

''' <summary>
''' Adds or edits one customer. A custid of -1 means add; any other value is the ID to load and then
''' update on save.
''' </summary>
Public Class custaddedit
    Inherits System.Windows.Forms.Form
    Dim custid As Integer ' 编辑时客户的 ID，新建时为 -1
    Dim GreenGradientHeader As New GreenGradientHeader

    ''' <summary>
    ''' Takes the customer ID and the back color from the calling form. The caller sets CustomerID
    ''' to -1 for an add.
    ''' </summary>
    Sub New(ByVal objfrm As fpOrderEntry)
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

        custid = objfrm.CustomerID
        Me.BackColor = objfrm.fmrBackColor

    End Sub

    ''' <summary>
    ''' custid keeps the Integer default 0 here, which is not -1, so Load and Save take the edit
    ''' path for ID 0.
    ''' </summary>
    Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
    End Sub

    ''' <summary>
    ''' InitSpread must run before GetCustomer, because GetCustomer writes into the rows and columns
    ''' InitSpread creates.
    ''' </summary>
    Private Sub custaddedit_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load


        'If this form is called from the Customer List form, Me.custid will have the
        'ID of the customer selected (for an Edit), or the Me.custid will be -1 if
        'called as "Add".

        'Set up the customer spread
        InitSpread()

        'If invoked from Edit Customer
        If Not (custid = -1) Then
            Me.Text = "编辑客户"
            'Get the Customer Data
            GetCustomer()

        Else
            Me.Text = "添加 客户"

        End If


    End Sub

    'Set up the customer spread
    Public Sub InitSpread()

        ssCust.Width = 465
        ssCust.Height = 165
        ssCust.HorizontalScrollBarPolicy = ScrollBarPolicy.Always
        ssCust.VerticalScrollBarPolicy = ScrollBarPolicy.AsNeeded
        ssCust.EditModePermanent = True

        With ssCust.Sheets(0)

            Dim colstyle As NamedStyle
            Dim rowstyle As NamedStyle
            Dim percentCt As PercentCellType

            'Set the defaults
            .ColumnCount = 4
            ' The layout is two label/value pairs: labels in columns 0 and 2, values in 1 and 3.
            ' Row 0 holds the ID and row 7 the discount. Every GetValue/SetValue index below
            ' depends on this.
            .RowCount = 8
            .ColumnHeader.Visible = True
            .RowHeader.Visible = False
            .DefaultStyle.CellType = New TextCellType

            'Set the Column width
            .Columns(0).Width = 80
            ' Columns 2 and 3 copy the widths of 0 and 1, so both pairs match: 80+150+80+150 =
            ' 460, inside the 465 control width.
            .Columns(2).Width = .Columns(0).Width
            .Columns(1).Width = 150
            .Columns(3).Width = .Columns(1).Width

            'Column[s] are labels and columnheader will show details about the Customer

            'Default style for the labels
            colstyle = New NamedStyle("colLabel")
            colstyle.BackColor = Color.FromArgb(241, 245, 214)
            colstyle.HorizontalAlignment = CellHorizontalAlignment.Right
            colstyle.Locked = True
            .NamedStyles.Add(colstyle)

            'Set up a sheetspan
            .Models.ColumnHeaderSpan.Add(0, 0, 1, 4)

            'Set the default label
            .ColumnHeader.Cells(0, 0).CellType = GreenGradientHeader
            ' The header span above covers all 4 columns, so this one label, drawn by
            ' GreenGradientHeader, fills the whole header row.
            .Columns(0).Label = "Enter the Cutomer Details"

            'Set up the row label
            rowstyle = New NamedStyle("rowLabel")
            rowstyle.BackColor = Color.Wheat
            rowstyle.Locked = True
            .NamedStyles.Add(rowstyle)

            'Set the style to the labelcolumns
            .Columns(0).StyleName = "colLabel"
            .Columns(2).StyleName = "colLabel"
            .Rows(0).StyleName = "rowLabel"

            'Don't allow changes in the unused cell of the discount row
            .Cells(7, 3).Locked = True

            'Set the labels
            .SetValue(0, 0, "ID")
            .SetValue(1, 0, "Company")
            .SetValue(2, 0, "Contact")
            .SetValue(3, 0, "Contact Title")

            .SetValue(1, 2, "Address")
            .SetValue(2, 2, "Address 2")
            .SetValue(3, 2, "City")
            .SetValue(4, 2, "Region")
            .SetValue(5, 2, "Postal Code")
            .SetValue(6, 2, "Country")
            .SetValue(4, 0, "Phone")
            .SetValue(5, 0, "Fax")
            .SetValue(6, 0, "Email")
            .SetValue(7, 0, "Discount")

            'Hide the first row
            .Rows(0).Visible = False


            'Set the discount field as %
            percentCt = New PercentCellType
            percentCt.DecimalPlaces = 1
            percentCt.SpinButton = True
            ' Only the discount value cell gets the percent type, with one decimal place and a
            ' spinner. Cell (7,3) beside it is locked.
            .Cells(7, 1).CellType = percentCt

        End With

    End Sub

    ' Get customer by customer ID, filtering by database
    Public Sub GetCustomer()

        ' Fills the value cells from the first returned row. The column names must match the table
        ' valmeNia returns. On no rows the cells stay empty, and a later save still updates this
        ' custid.
        Dim customer As valmeNia.Customers
        Dim Custtbl As DataTable

        customer = New valmeNia.Customers(ConnectionString)

        Custtbl = customer.GetCustomer(CustID)

        ' Check to see if found
        If Custtbl.Rows.Count = 0 Then
            MessageBox.Show("客户未找到。 ", "错误", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return
        End If

        'Set customer details
        With ssCust.Sheets(0)
            ' Row 0 is hidden, so the ID is loaded but cannot be seen or edited. The save uses
            ' custid, not this cell.
            .SetValue(0, 1, Custtbl.Rows(0)("ID"))
            .SetValue(1, 1, Custtbl.Rows(0)("CompanyName"))
            .SetValue(2, 1, Custtbl.Rows(0)("ContactName"))
            .SetValue(3, 1, Custtbl.Rows(0)("ContactTitle"))
            .SetValue(1, 3, Custtbl.Rows(0)("Address"))
            .SetValue(2, 3, Custtbl.Rows(0)("Address2"))
            .SetValue(3, 3, Custtbl.Rows(0)("City"))
            .SetValue(4, 3, Custtbl.Rows(0)("Region"))
            .SetValue(5, 3, Custtbl.Rows(0)("PostalCode"))
            .SetValue(6, 3, Custtbl.Rows(0)("Country"))
            .SetValue(4, 1, Custtbl.Rows(0)("Phone"))
            .SetValue(5, 1, Custtbl.Rows(0)("Fax"))
            .SetValue(6, 1, Custtbl.Rows(0)("email"))
            .SetValue(7, 1, Custtbl.Rows(0)("discount"))
        End With

    End Sub
    ''' <summary>
    ''' correctstring turns an empty, Nothing or DBNull cell into " ", so only a missing contact
    ''' name blocks the save. The other fields may be blank. The argument order must match
    ''' UpdateCustomer's parameter list.
    ''' </summary>
    Public Sub SaveEditCustomer()

        Dim customer As valmeNia.Customers

        'Validate the data before save (required elements like contact name)
        If correctstring(ssCust.Sheets(0).GetValue(2, 1)) = " " Then
            MessageBox.Show("必须输入联系人姓名才能保存。 请输入之后再重新保存。", _
                "保存", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        customer = New valmeNia.Customers(ConnectionString)

        Dim rowcount As Integer

        'Get the Customer Details
        With ssCust.Sheets(0)
            ' String casts pass an empty cell as Nothing. The Decimal cast turns an empty discount
            ' cell into 0.
            rowcount = customer.UpdateCustomer(CType(.GetValue(1, 1), String), _
                                      CType(.GetValue(2, 1), String), _
                                      CType(.GetValue(3, 1), String), _
                                      CType(.GetValue(1, 3), String), _
                                      CType(.GetValue(2, 3), String), _
                                      CType(.GetValue(3, 3), String), _
                                      CType(.GetValue(4, 3), String), _
                                      CType(.GetValue(5, 3), String), _
                                      CType(.GetValue(6, 3), String), _
                                      CType(.GetValue(4, 1), String), _
                                      CType(.GetValue(5, 1), String), _
                                      CType(.GetValue(6, 1), String), _
                                      CType(.GetValue(7, 1), Decimal), _
                                      CustID)

        End With

        ' Check to see if found
        If rowcount = 0 Then
            MessageBox.Show("客户未找到。 ", "错误", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        'Show User customer updated
        MessageBox.Show("客户已更新。", "保存", MessageBoxButtons.OK, MessageBoxIcon.Information)

    End Sub

    ''' <summary>
    ''' Same checks and field order as SaveEditCustomer, without the ID, so the library assigns it.
    ''' The message text is the same as for an update.
    ''' </summary>
    Public Sub SaveNewCustomer()

        Dim customer As valmeNia.Customers

        'Validate the data before save (required elements like contact name)
        If correctstring(ssCust.Sheets(0).GetValue(2, 1)) = " " Then
            MessageBox.Show("必须输入联系人姓名才能保存。 请输入之后再重新保存。", _
                "保存", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        customer = New valmeNia.Customers(ConnectionString)

        Dim rowcount As Integer

        'Get the Customer Details
        With ssCust.Sheets(0)
            rowcount = customer.AddCustomer(CType(.GetValue(1, 1), String), _
                                       CType(.GetValue(2, 1), String), _
                                       CType(.GetValue(3, 1), String), _
                                       CType(.GetValue(1, 3), String), _
                                       CType(.GetValue(2, 3), String), _
                                       CType(.GetValue(3, 3), String), _
                                       CType(.GetValue(4, 3), String), _
                                       CType(.GetValue(5, 3), String), _
                                       CType(.GetValue(6, 3), String), _
                                       CType(.GetValue(4, 1), String), _
                                       CType(.GetValue(5, 1), String), _
                                       CType(.GetValue(6, 1), String), _
                                       CType(.GetValue(7, 1), Decimal))

        End With


        'Show User customer updated
        MessageBox.Show("客户已更新。", "保存", MessageBoxButtons.OK, MessageBoxIcon.Information)



    End Sub
    ''' <summary>
    ''' DBNull, "" and Nothing all come back as a single space. Single quotes are doubled for an SQL
    ''' literal, so it's becomes it''s.
    ''' </summary>
    Function correctstring(ByVal str As Object) As String
        Dim modstr As String

        'Change any Nulls to blank
        If str Is DBNull.Value Then
            str = " "
        End If
        If str = "" Then
            str = " "
        End If
        If str = Nothing Then
            str = " "
        End If

        'Replace the quote field with a "'" for the database to work
        modstr = Replace(CType(str, String), "'", "''")

        modstr = Replace(modstr, "", " ")

        Return modstr
    End Function
    ''' <summary>
    ''' DBNull and Nothing give 0. Any other value is converted to Double, and text that is not
    ''' numeric throws.
    ''' </summary>
    Function correctvalue(ByVal str As Object) As Double
        Dim retval As Double = 0

        'Change any Nulls to blank
        If str Is DBNull.Value Then
            str = 0
        End If

        If str = Nothing Then
            retval = 0
        Else
            retval = CType(str, Double)
        End If

        Return retval
    End Function


    ''' <summary>
    ''' custid never changes after construction. On an add form, each click inserts another
    ''' customer.
    ''' </summary>
    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click

        'Insert or update the customer in the database.

        If Not (custid = -1) Then
            SaveEditCustomer()
        Else
            SaveNewCustomer()
        End If


    End Sub


End Class
