' Builds a small pop-up form that shows a fixed five-row order-history grid with a close button
' under it. The constructor passes the caller's point to InitSpread, which picks the window
' position, builds the grid and button, and saves the position in mypt so the Load handler can
' apply it again. ExcelGradientTextCellType paints the grid's headers and corner cell with a
' vertical two-color gradient; one shared instance of it is used for all of them.
Option Strict On
Option Explicit On

Imports System.Drawing.Drawing2D
Imports FarPoint.Win
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.CellType
Imports System.Data.OleDb
Imports System.Data.SqlClient

Public Class popupspread
    Inherits System.Windows.Forms.Form
    Private spread As FpSpread
    Private ds As New DataSet
    ''' <summary>
    ''' A single instance is assigned to the column header, row header and sheet corner, so a change
    ''' to its TopColor or BottomColor affects all three.
    ''' </summary>
    Private ExcelGradientCellType As New ExcelGradientTextCellType

    ''' <summary>
    ''' InitSpread runs only after InitializeComponent, so the grid and button it adds come after
    ''' any designer-created controls.
    ''' </summary>
    Public Sub New(ByVal id As Integer, ByVal propertyName As String, ByVal pt As Point)
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
        InitSpread(id, propertyName, pt)
    End Sub

    ''' <summary>
    ''' Holds the location InitSpread computed, so the Load handler can reapply it after the form is
    ''' created.
    ''' </summary>
    Private mypt As Point

    Private Sub popupspread_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Assigns the stored point again at load time, so the form appears at the position
        ' InitSpread chose.
        Me.Location = mypt
    End Sub

    'init spread object, field
    Public Sub InitSpread(ByVal id As Integer, ByVal propertyName As String, ByVal pt As Point)
        ' Checks whether a point 330 right and 285 below the requested corner still lies in the
        ' screen's working area, which tests whether the pop-up would fit below and to the right
        ' of the point.
        Dim newLocationPoint As Point = New Point(pt.X + 330, pt.Y + 285)
        Dim ScreenRect As Rectangle = Screen.GetWorkingArea(pt)
        If ScreenRect.Contains(newLocationPoint) Then
            Me.Location = pt
        Else
            ' If it does not fit, the form is moved 335 pixels up. For example, with pt at (100,
            ' 900) on a 1040-pixel-high working area, the test point (430, 1185) falls outside, so
            ' the form is placed at (100, 565).
            Me.Location = New Point(pt.X, pt.Y - 335)
        End If

        Me.mypt = Me.Location
        Dim popupspread As FpSpread = New FpSpread
        Dim popupbutt As Button = New Button
        Dim popupmap As InputMap = New FarPoint.Win.Spread.InputMap
        popupmap = popupspread.GetInputMap(InputMapMode.WhenAncestorOfFocused)
        ' Maps Escape to no action for any focused control inside the grid, so pressing Escape
        ' triggers no grid action.
        popupmap.Put(New Keystroke(Keys.Escape, Keys.None), FarPoint.Win.Spread.SpreadActions.None)
        popupspread.HorizontalScrollBarPolicy = ScrollBarPolicy.Always
        popupspread.RowSplitBoxPolicy = SplitBoxPolicy.Never
        popupspread.ColumnSplitBoxPolicy = SplitBoxPolicy.Never
        Dim sheetView1 As FarPoint.Win.Spread.SheetView = New FarPoint.Win.Spread.SheetView
        With sheetView1
            .ColumnCount = 5
            .RowCount = 20
            ' Gives every header cell the gradient cell type by covering each header range from
            ' its first to its last index.
            .ColumnHeader.Cells(0, 0, 0, .Columns.Count - 1).CellType = ExcelGradientCellType
            .RowHeader.Cells(0, 0, .Rows.Count - 1, 0).CellType = ExcelGradientCellType
            .SheetCornerStyle.CellType = ExcelGradientCellType
            .Columns(0).BackColor = Color.LightGray
            .SetColumnWidth(0, 65)
            .SetColumnWidth(1, 70)
            .SetColumnWidth(2, 70)
            .SetColumnWidth(3, 70)
            .SetColumnWidth(4, 125)
            .ColumnHeader.Columns(0).Label = "Last Order"
            .ColumnHeader.Columns(1).Label = "Ordered Qty"
            .ColumnHeader.Columns(2).Label = "Unit Price"
            .ColumnHeader.Columns(3).Label = "Discount"
            .ColumnHeader.Columns(4).Label = "Authorized By"
            ' The cell types set here decide how the text and values below are parsed and shown:
            ' dates in column 0, plain numbers in column 1, currency in column 2 and percentages
            ' in column 3.
            .Columns(0).CellType = New DateTimeCellType
            .Columns(1).CellType = New NumberCellType
            .Columns(2).CellType = New CurrencyCellType
            .Columns(3).CellType = New PercentCellType
            .Cells(0, 0).Text = "8/18/2004"
            .Cells(0, 1).Value = "92"
            .Cells(0, 2).Value = "16.75"
            .Cells(0, 3).Text = "25"
            .Cells(0, 4).Value = "Paul Reed"

            .Cells(1, 0).Text = "8/3/2004"
            .Cells(1, 1).Value = "127"
            .Cells(1, 2).Value = "16.25"
            .Cells(1, 3).Text = "25"
            .Cells(1, 4).Value = "Nora Blake"

            .Cells(2, 0).Text = "7/29/2004"
            .Cells(2, 1).Value = "46"
            .Cells(2, 2).Value = "18.00"
            .Cells(2, 3).Text = "25"
            .Cells(2, 4).Value = "Paul Reed"

            .Cells(3, 0).Text = "7/14/2004"
            .Cells(3, 1).Value = "415"
            .Cells(3, 2).Value = "14.75"
            .Cells(3, 3).Text = "25"
            .Cells(3, 4).Value = "Paul Reed"

            .Cells(4, 0).Text = "6/30/2004"
            .Cells(4, 1).Value = "110"
            .Cells(4, 2).Value = "16.75"
            .Cells(4, 3).Text = "25"
            .Cells(4, 4).Value = "Helen Ward"
            ' Attaches a note to a single cell; TextTipPolicy below controls how tips are shown.
            .Cells(1, 0).Note = "This order was placed on PO# WH028465 and was delivered on 8/9/2004"
        End With
        popupspread.Sheets.Add(sheetView1)

        popupspread.Width = 450
        popupspread.Height = 125
        popupspread.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        popupspread.TextTipPolicy = TextTipPolicy.Fixed
        ' The button starts at 125, the same as the grid height, and is 20 high, so it sits right
        ' under the grid; the form height of 145 equals the sum of the two.
        popupbutt.Top = 125
        popupbutt.Width = popupspread.Width
        popupbutt.Height = 20
        popupbutt.BackColor = Color.Blue
        popupbutt.ForeColor = Color.White
        popupbutt.Text = "关闭"
        Me.Height = 145
        Me.Width = 450
        AddHandler popupbutt.Click, AddressOf Me.buttonClick
        Me.Controls.Add(popupspread)
        Me.Controls.Add(popupbutt)
    End Sub

    Public Sub buttonClick(ByVal sender As Object, ByVal e As System.EventArgs)
        Me.Close()
    End Sub
End Class

''' <summary>
''' Text cell type that paints its cell with a vertical gradient instead of a plain background.
''' </summary>
Friend Class ExcelGradientTextCellType
    Inherits TextCellType

    Dim TopColorValue As Color ' field
    Dim BottomColorValue As Color ' field

    Public Sub New()
        ' The default colors are a light top shade and a darker bottom shade; both can be changed
        ' through the properties.
        TopColorValue = Color.FromArgb(CType(221, Integer), CType(236, Integer), CType(254, Integer))
        BottomColorValue = Color.FromArgb(CType(129, Integer), CType(169, Integer), CType(226, Integer))
    End Sub

    Public Property TopColor() As Color ' property
        Get
            Return TopColorValue
        End Get
        Set(ByVal Value As Color)
            TopColorValue = Value
        End Set
    End Property

    Public Property BottomColor() As Color ' property
        Get
            Return BottomColorValue
        End Get
        Set(ByVal Value As Color)
            BottomColorValue = Value
        End Set
    End Property

    Public Overrides Sub PaintCell(ByVal g As System.Drawing.Graphics, ByVal r As System.Drawing.Rectangle, ByVal appearance As FarPoint.Win.Spread.Appearance, ByVal value As Object, ByVal isSelected As Boolean, ByVal isLocked As Boolean, ByVal zoomFactor As Single)
        Dim b As Brush
        Dim foreBrush As Brush
        ' The gradient spans the whole cell rectangle from top to bottom, so each cell shows the
        ' full color range whatever its height.
        b = New LinearGradientBrush(r, TopColorValue, BottomColorValue, LinearGradientMode.Vertical)
        foreBrush = New SolidBrush(appearance.ForeColor)
        g.FillRectangle(b, r)
        ' Text is drawn only when the value is a String; any other value leaves just the gradient
        ' background.
        If TypeOf (value) Is String Then
            g.DrawString(CType(value, String), appearance.Font, foreBrush, New RectangleF(r.X, r.Y, r.Width, r.Height))
        End If
        ' Both brushes are created on every paint and disposed at the end of each call.
        b.Dispose()
        foreBrush.Dispose()
    End Sub

End Class
