' Builds an order-entry grid in fpSpread1 and a two-column confirmation grid in fpSpread2 when the
' form loads, then copies the entered values across when button1 is clicked. PopulateSpread lays
' out a 16-by-4 sheet with spans, header styles, image cells and editor cell types.
' SetHeaderStyle, LockRow and AddBorder all work through the shared style field, which is reset
' before each cell is styled. button1_Click reads entry cells by fixed row and column coordinates,
' so those coordinates must stay in step with the layout built in PopulateSpread.
Imports System.ComponentModel

Imports FarPoint.Win.Spread.CellType
Imports FarPoint.Win.Spread
Imports FarPoint.Win


Namespace SpreadWinDemoVB
Partial Public Class getvalues
	Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Kept as fields rather than locals because button1_Click needs their Items arrays to turn a
    ''' stored option index back into its text.
    ''' </summary>
    Dim creditcard As New MultiOptionCellType()
    Dim service As New MultiOptionCellType()
    ''' <summary>
    ''' One scratch StyleInfo serves every cell; each block calls Reset first so properties from the
    ''' previous cell do not carry over.
    ''' </summary>
    Dim style As New StyleInfo()
    Dim border As New FarPoint.Win.LineBorder(Color.Silver, 1)

    Public Sub New()
        MyBase.New()

        '
        'Required for Windows Form Designer support
        '
        InitializeComponent()

    End Sub

    ''' <summary>
    ''' Both grids are built here, before the user can press button1.
    ''' </summary>
    Private Sub New_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        PopulateSpread()

        InitConfirmSpread()

    End Sub

    Public Sub PopulateSpread()

        '++ Creating the data model for Sheet 1
        Dim model As New FarPoint.Win.Spread.Model.DefaultSheetDataModel(16, 4)

        ' The model is attached first so the spans and styles below apply to this 16-row, 4-column
        ' sheet.
        fpSpread1.Sheets(0).Models.Data = model

        '++ Setting up columns
        fpSpread1.Sheets(0).SetColumnWidth(0, 125)
        fpSpread1.Sheets(0).SetColumnWidth(1, 80)
        fpSpread1.Sheets(0).SetColumnWidth(2, 80)
        fpSpread1.Sheets(0).SetColumnWidth(3, 80)

        ' Row 15 holds the payment option cell and is made taller than the default.
        fpSpread1.Sheets(0).SetRowHeight(15, 70)

        '++ Hide the row/column headers.
        fpSpread1.Sheets(0).Models.ColumnHeaderRowAxis.SetVisible(0, False)
        ' With both headers hidden, the sheet reads as a form rather than a grid.
        fpSpread1.Sheets(0).Models.RowHeaderColumnAxis.SetVisible(0, False)

        '++ Setting data.
        fpSpread1.Sheets(0).DefaultStyle.Border = New FarPoint.Win.EmptyBorder
        fpSpread1.VerticalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.AsNeeded
        fpSpread1.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.AsNeeded

        style.Reset()
        style.Font = New Font("宋体", 10)
        ' Passing -1 for both row and column sets the font for the whole sheet.
        fpSpread1.Sheets(0).Models.Style.SetDirectInfo(-1, -1, style)

        'Contact Information:
        model.SetValue(0, 1, "Contact Information")
        ' Span.Add takes row, column, row count and column count, so this title covers columns 1
        ' to 3 of row 0.
        fpSpread1.Sheets(0).Models.Span.Add(0, 1, 1, 3)
        ' Column -1 styles the entire row, which gives section titles the bold Wheat look from
        ' SetHeaderStyle.
        SetHeaderStyle(0, -1)

        'First/Last Name:
        model.SetValue(1, 0, "First/Last Name:")
        ' The span starts at column 2, so the first name stays alone in column 1 and the last name
        ' fills columns 2 and 3; button1_Click reads (1,1) and (1,2) for this reason.
        fpSpread1.Sheets(0).Models.Span.Add(1, 2, 1, 2)
        SetHeaderStyle(1, 0)

        'Company:
        model.SetValue(2, 0, "Company:")
        fpSpread1.Sheets(0).Models.Span.Add(2, 1, 1, 3)
        SetHeaderStyle(2, 0)

        'Address:
        model.SetValue(3, 0, "Address:")
        fpSpread1.Sheets(0).Models.Span.Add(3, 1, 1, 3)
        SetHeaderStyle(3, 0)

        'City State Zip:
        model.SetValue(4, 0, "City,St,Zip:")
        ' No span here: city, state and zip go in columns 1, 2 and 3, which the click handler
        ' reads separately.
        SetHeaderStyle(4, 0)

        'Phone:
        model.SetValue(5, 0, "Phone:")
        fpSpread1.Sheets(0).Models.Span.Add(5, 1, 1, 3)
        SetHeaderStyle(5, 0)

        ' Blank separator rows are merged across all four columns and locked so they cannot be
        ' edited.
        LockRow(6)

        'Gift Purchase
        model.SetValue(7, 1, "Gift Purchase")
        fpSpread1.Sheets(0).Models.Span.Add(7, 1, 1, 3)
        SetHeaderStyle(7, -1)

        'This is a gift:
        model.SetValue(8, 0, "This is a gift")
        fpSpread1.Sheets(0).Models.Span.Add(8, 1, 1, 3)
        SetHeaderStyle(8, 0)

        LockRow(9)

        'Shipping
        model.SetValue(10, 1, "Shipping")
        SetHeaderStyle(10, -1)

        'Ship Via:
        model.SetValue(11, 0, "Ship Via")
        fpSpread1.Sheets(0).Models.Span.Add(11, 1, 1, 3)
        SetHeaderStyle(11, 0)

        'Service:
        model.SetValue(12, 0, "Service")
        fpSpread1.Sheets(0).Models.Span.Add(12, 1, 1, 3)
        SetHeaderStyle(12, 0)

        LockRow(13)

        'Payment:
        model.SetValue(14, 1, "Payment")
        SetHeaderStyle(14, -1)

        'Choose Payment Method:
        model.SetValue(15, 0, "Choose Payment Method")
        fpSpread1.Sheets(0).Models.Span.Add(15, 1, 1, 3)
        SetHeaderStyle(15, 0)

        ' Gives a silver border to each text entry cell; for spanned entries the style goes on the
        ' span's first cell.
        style.Reset()
        AddBorder()
        fpSpread1.Sheets(0).Models.Style.SetDirectInfo(1, 1, style)
        fpSpread1.Sheets(0).Models.Style.SetDirectInfo(1, 2, style)
        fpSpread1.Sheets(0).Models.Style.SetDirectInfo(2, 1, style)
        fpSpread1.Sheets(0).Models.Style.SetDirectInfo(3, 1, style)
        fpSpread1.Sheets(0).Models.Style.SetDirectInfo(4, 1, style)
        fpSpread1.Sheets(0).Models.Style.SetDirectInfo(4, 2, style)
        fpSpread1.Sheets(0).Models.Style.SetDirectInfo(4, 3, style)
        fpSpread1.Sheets(0).Models.Style.SetDirectInfo(5, 1, style)

        '++ Setting Contact Icon
        style.Reset()
        Dim gt As New FarPoint.Win.Spread.CellType.GeneralCellType
        ' The resource name must match the embedded file's name; if no such resource exists, the
        ' stream is Nothing and building the image fails.
        Dim stCt As System.IO.Stream = Me.GetType().Assembly.GetManifestResourceStream("SpreadWinDemoVB.contactinfo.gif")

        gt.BackgroundImage = New FarPoint.Win.Picture(Image.FromStream(stCt))

        style.CellType = gt
        style.Locked = True
        style.HorizontalAlignment = CellHorizontalAlignment.Right
        fpSpread1.Sheets.Item(0).Models.Style.SetDirectInfo(0, 0, style)

        '++ Gift Purchase
        style.Reset()
        Dim lbl As New FarPoint.Win.Spread.CellType.GeneralCellType
        Dim stLb As System.IO.Stream = Me.GetType().Assembly.GetManifestResourceStream("SpreadWinDemoVB.giftsm.gif")

        lbl.BackgroundImage = New FarPoint.Win.Picture(Image.FromStream(stLb))
        style.CellType = lbl
        style.Locked = True
        style.HorizontalAlignment = CellHorizontalAlignment.Right
        fpSpread1.Sheets.Item(0).Models.Style.SetDirectInfo(7, 0, style)


        '++ Setting Shipping picture
        style.Reset()
        Dim glb As New FarPoint.Win.Spread.CellType.GeneralCellType
        Dim stGl As System.IO.Stream = Me.GetType().Assembly.GetManifestResourceStream("SpreadWinDemoVB.globe.gif")

        glb.BackgroundImage = New FarPoint.Win.Picture(Image.FromStream(stGl))
        style.CellType = glb
        style.Locked = True
        style.HorizontalAlignment = CellHorizontalAlignment.Right
        fpSpread1.Sheets.Item(0).Models.Style.SetDirectInfo(10, 0, style)

        '++ Setting Payment picture.
        style.Reset()
        Dim ccd As New FarPoint.Win.Spread.CellType.GeneralCellType

        Dim stCc As System.IO.Stream = Me.GetType().Assembly.GetManifestResourceStream("SpreadWinDemoVB.creditcard.jpg")
        ccd.BackgroundImage = New FarPoint.Win.Picture(Image.FromStream(stCc))
        style.CellType = ccd
        style.Locked = True
        style.HorizontalAlignment = CellHorizontalAlignment.Right
        fpSpread1.Sheets.Item(0).Models.Style.SetDirectInfo(14, 0, style)

        style.Reset()
        ' A checkbox cell; the click handler copies its Text rather than its Value.
        style.CellType = New FarPoint.Win.Spread.CellType.CheckBoxCellType()
        AddBorder()
        fpSpread1.Sheets(0).Models.Style.SetDirectInfo(8, 1, style)

        Dim ct As New ComboBoxCellType()
        ' The combo's display text is what the click handler copies for Ship Via.
        ct.Items = New String() {"FedEx", "UPS", "Other"}
        style.Reset()
        style.CellType = ct
        AddBorder()
        fpSpread1.Sheets(0).Models.Style.SetDirectInfo(11, 1, style)

        '++ Setting service.
        service.Items = New String() {"Ground", "2-Day", "Overnight"}
        ' Options are laid out side by side, so row 12 is set to 35 below.
        service.Orientation = FarPoint.Win.RadioOrientation.Horizontal
        style.Reset()
        style.CellType = service
        AddBorder()
        fpSpread1.Sheets(0).Models.Style.SetDirectInfo(12, 1, style)

        fpSpread1.Sheets(0).SetRowHeight(12, 35)
        ' -1 means no option is chosen; button1_Click skips the cell while the value stays
        ' negative.
        fpSpread1.Sheets(0).Cells(12, 1).Value = -1

        '++ Setting credit card.
        creditcard.Items = New String() {"Visa", "MC", "AMEX"}
        style.Reset()
        style.CellType = creditcard
        AddBorder()
        fpSpread1.Sheets(0).Models.Style.SetDirectInfo(15, 1, style)
        fpSpread1.Sheets(0).Cells(15, 1).Value = -1

    End Sub


    'Setup the Confirmation Spread.
    Public Sub InitConfirmSpread()

        ' Row order matches the destrow indices used in button1_Click, for example row 9 for Ship
        ' Via and row 11 for Payment.
        Dim model As FarPoint.Win.Spread.Model.ISheetDataModel = New FarPoint.Win.Spread.Model.DefaultSheetDataModel(12, 2)

        '++ Setting into data model.
        model.SetValue(0, 0, "First Name:")
        model.SetValue(1, 0, "Last Name:")
        model.SetValue(2, 0, "Company:")
        model.SetValue(3, 0, "Address:")
        model.SetValue(4, 0, "City:")
        model.SetValue(5, 0, "State:")
        model.SetValue(6, 0, "Zip:")
        model.SetValue(7, 0, "Phone:")
        model.SetValue(8, 0, "Gift?:")
        model.SetValue(9, 0, "Ship Via:")
        model.SetValue(10, 0, "Service:")
        model.SetValue(11, 0, "Payment:")

        '++ Setting data model.
        fpSpread2.Sheets(0).Models.Data = model
        fpSpread2.Sheets(0).Models.ColumnHeaderData.SetValue(0, 0, "Field")
        fpSpread2.Sheets(0).Models.ColumnHeaderData.SetValue(0, 1, "Value")

        '++ Hide the row header.
        fpSpread2.Sheets(0).Models.RowHeaderColumnAxis.SetVisible(0, False)
        ' Both columns are locked, so the confirmation grid only displays values.
        fpSpread2.Sheets(0).Columns(0).Font = New Font("宋体", 10, FontStyle.Italic)
        fpSpread2.Sheets(0).Columns(0).HorizontalAlignment = CellHorizontalAlignment.Right
        fpSpread2.Sheets(0).Columns(0).BackColor = Color.Linen
        fpSpread2.Sheets(0).Columns(0).Locked = True
        fpSpread2.Sheets(0).Columns(0).Width = 100F
        fpSpread2.Sheets(0).Columns(1).Font = New Font("宋体", 10)
        fpSpread2.Sheets(0).Columns(1).Locked = True
        fpSpread2.Sheets(0).Columns(1).Width = 100F
        fpSpread2.Sheets(0).ColumnHeader.DefaultStyle.Border = New FarPoint.Win.EmptyBorder

    End Sub

    ''' <summary>
    ''' Column 0 gives a right-aligned white label; any other column, including -1 for a whole row,
    ''' gives a bold 10-point Wheat title in the sheet's font. For example, (0,-1) styles the whole
    ''' title row, while (1,0) styles only the label cell.
    ''' </summary>
    Public Sub SetHeaderStyle(ByVal row As Integer, ByVal col As Integer)
        style.Reset()
        style.CellType = New FarPoint.Win.Spread.CellType.TextCellType()
        style.Locked = True
        style.BackColor = Color.LightSlateGray
        style.ForeColor = Color.White
        If col = 0 Then
            style.HorizontalAlignment = CellHorizontalAlignment.Right
        Else
            style.Font = New Font(fpSpread1.Font.Name, 10, FontStyle.Bold)
            style.ForeColor = Color.Wheat
        End If
        fpSpread1.Sheets(0).Models.Style.SetDirectInfo(row, col, style)
    End Sub

    ''' <summary>
    ''' Merges the row across all four columns and locks it, using the shared style field.
    ''' </summary>
    Public Sub LockRow(ByVal row As Integer)
        fpSpread1.Sheets(0).Models.Span.Add(row, 0, 1, 4)

        '++ Setting Locking.
        style.Reset()
        style.Locked = True

        fpSpread1.Sheets(0).Models.Style.SetDirectInfo(row, -1, style)
    End Sub

    ''' <summary>
    ''' Must run after style.Reset, since Reset clears the border along with every other property.
    ''' </summary>
    Public Sub AddBorder()
        border = New FarPoint.Win.LineBorder(Color.Silver, 1)
        style.Border = border
    End Sub

    ''' <summary>
    ''' Values always go to column 1; column 0 keeps the labels set in InitConfirmSpread.
    ''' </summary>
    Public Sub AddToConfirmation(ByVal destrow As Integer, ByVal val As String, ByVal model As FarPoint.Win.Spread.Model.ISheetDataModel)
        model.SetValue(destrow, 1, val)
    End Sub

    Private Sub button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles button1.Click

        ' Writes go straight into this model object.
        Dim model As FarPoint.Win.Spread.Model.ISheetDataModel = fpSpread2.Sheets(0).Models.Data

        '++ Using function to append the values from Setting Contact Information.
        AddToConfirmation(0, fpSpread1.Sheets(0).Cells(1, 1).Text, model)
        AddToConfirmation(1, fpSpread1.Sheets(0).Cells(1, 2).Text, model)
        AddToConfirmation(2, fpSpread1.Sheets(0).Cells(2, 1).Text, model)
        AddToConfirmation(3, fpSpread1.Sheets(0).Cells(3, 1).Text, model)
        AddToConfirmation(4, fpSpread1.Sheets(0).Cells(4, 1).Text, model)
        AddToConfirmation(5, fpSpread1.Sheets(0).Cells(4, 2).Text, model)
        AddToConfirmation(6, fpSpread1.Sheets(0).Cells(4, 3).Text, model)
        AddToConfirmation(7, fpSpread1.Sheets(0).Cells(5, 1).Text, model)
        AddToConfirmation(8, fpSpread1.Sheets(0).Cells(8, 1).Text, model)
        ' Text of the combo cell; it is copied even when empty, which overwrites an earlier
        ' confirmation value.
        AddToConfirmation(9, fpSpread1.Sheets(0).Cells(11, 1).Text, model)

        'Service
        If (fpSpread1.Sheets(0).Cells(12, 1).Value >= 0) Then
            Dim index As Integer = CInt(fpSpread1.Sheets(0).Cells(12, 1).Value)
            AddToConfirmation(10, service.Items(index), model)
        End If

        'Credit Card
        If (fpSpread1.Sheets(0).Cells(15, 1).Value >= 0) Then
            Dim index As Integer = CInt(fpSpread1.Sheets(0).Cells(15, 1).Value)
            AddToConfirmation(11, creditcard.Items(index), model)
        End If

        ' Assigns back the same model object that was read at the start of the handler.
        fpSpread2.Sheets(0).Models.Data = model

    End Sub
End Class
End Namespace
