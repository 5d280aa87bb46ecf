' A spreadsheet cell type whose dropdown button opens a small embedded grid; choosing a row puts
' that row's id value into the cell. MultiColumnDropDownCellType paints the cell text in a
' narrowed area and a raised button in a strip one vertical-scroll-bar wide on the right, and
' reports points inside that strip as its reserved location. MultiColumnList is the sub-editor:
' SetValue makes the row given by the cell value active, and a double-click or Enter raises
' ValueChanged then CloseUp, while GetValue reads the id column of the active row. An
' application-wide message filter is added when the list is built and removed when it is disposed.
Imports System.Windows.Forms
Imports System.Drawing.Design
Imports FarPoint.Win.Spread.CellType
Imports System.Drawing
Imports FarPoint.Win.Spread.Model
Imports FarPoint.Win.Spread

Public Class MultiColumnDropDownCellType
    Inherits FarPoint.Win.Spread.CellType.EditBaseCellType
    Sub New()
        MyBase.New()
        ' Each cell type instance builds its own list, so each one also adds its own message
        ' filter.
        SubEditor = New MultiColumnList()

    End Sub

    ''' <summary>
    ''' Returns Me only for points in the right-hand button strip and Nothing elsewhere; e.g.
    ''' rc.X=100, Width=80, scroll bar width 17 gives a strip from x=163 up to but not including
    ''' 180, so x=170 returns Me and x=150 returns Nothing.
    ''' </summary>
    Public Overrides Function IsReservedLocation(ByVal g As System.Drawing.Graphics, ByVal x As Integer, ByVal y As Integer, ByVal rc As System.Drawing.Rectangle, ByVal appearance As _
      FarPoint.Win.Spread.Appearance, ByVal value As Object, ByVal zoomFactor As Single) As Object
        Dim bRect As Rectangle = New Rectangle(rc.X + rc.Width - SystemInformation.VerticalScrollBarWidth, rc.Y, SystemInformation.VerticalScrollBarWidth, _
           rc.Height)
        Dim Pt As Point = New Point(x, y)
        If bRect.Contains(Pt) Then
            Return Me
        End If
        Return Nothing
    End Function

    Public Overrides Sub PaintCell(ByVal g As System.Drawing.Graphics, ByVal r As System.Drawing.Rectangle, ByVal appearance As FarPoint.Win.Spread.Appearance, _
      ByVal value As Object, ByVal isSelected As Boolean, ByVal isLocked As Boolean, ByVal zoomFactor As Single)

        ' The text area is shrunk by the strip width so the base painting stops where the button
        ' begins; rb is the same strip IsReservedLocation tests.
        Dim _rc As Rectangle = New Rectangle(r.X, r.Y, r.Width - SystemInformation.VerticalScrollBarWidth, r.Height)
        Dim rb As Rectangle = New Rectangle(r.X + r.Width - SystemInformation.VerticalScrollBarWidth, r.Y, SystemInformation.VerticalScrollBarWidth, _
           r.Height)
        ' The button glyph comes from the spread library's own image resources, found through the
        ' assembly that defines IElement.
        Dim rm As System.Resources.ResourceManager = New System.Resources.ResourceManager("FarPoint.Win.Images", System.Reflection.Assembly.GetAssembly(GetType(FarPoint.Win.IElement)))
        Dim buttonElement As New FarPoint.Win.ButtonElement()
        buttonElement.Border = New FarPoint.Win.BevelBorder(FarPoint.Win.BevelBorderType.Raised, SystemColors.ControlLightLight, SystemColors.ControlDark, 1)
        If (rm IsNot Nothing) Then
            buttonElement.ForegroundImage = New FarPoint.Win.Picture(CType(rm.GetObject("popUp"), System.Drawing.Image), FarPoint.Win.RenderStyle.Tile, _
           Color.Magenta, FarPoint.Win.HorizontalAlignment.Center, FarPoint.Win.VerticalAlignment.Center)
        End If
        ' Cell content is painted first and the button afterwards, with its background drawn
        ' before its foreground.
        MyBase.PaintCell(g, _rc, appearance, value, isSelected, isLocked, zoomFactor)
        buttonElement.OnPaintBackground(g, rb)
        buttonElement.OnPaint(g, rb)

    End Sub

End Class


Friend Class MultiColumnList
    Inherits FarPoint.Win.Spread.FpSpread
    Implements FarPoint.Win.Spread.CellType.ISubEditor

    ''' <summary>
    ''' Kept so Dispose can remove the same filter instance it added; it is cleared afterwards so a
    ''' second dispose skips removal.
    ''' </summary>
    Friend filter As MouseMessageFilter
    Sub New()

        ' Application filters see every message of the thread, so this one stays active for as
        ' long as the list is not disposed.
        filter = New MouseMessageFilter(Me)
        System.Windows.Forms.Application.AddMessageFilter(filter)
        HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.AsNeeded
        RowSplitBoxPolicy = FarPoint.Win.Spread.SplitBoxPolicy.Never
        ColumnSplitBoxPolicy = FarPoint.Win.Spread.SplitBoxPolicy.Never

        Dim sheet As SheetView = New SheetView

        ' Column 2 holds ids that equal their row index. SetValue and GetValue rely on this:
        ' SetValue(3) activates row 3, whose id cell holds 3, so the value round-trips.
        sheet.ColumnCount = 3
        sheet.RowCount = 8
        sheet.OperationMode = OperationMode.RowMode
        sheet.ColumnHeader.Columns(0).Label = "Employee"
        sheet.ColumnHeader.Columns(1).Label = "Department"
        sheet.ColumnHeader.Columns(2).Label = "Id"
        sheet.Cells(0, 0).Value = "Malcolm Crowe"
        sheet.Cells(1, 0).Value = "James Cole"
        sheet.Cells(2, 0).Value = "Harry Stamper"
        sheet.Cells(3, 0).Value = "Jimmy Tudeski"
        sheet.Cells(4, 0).Value = "John McClane"
        sheet.Cells(5, 0).Value = "David Dunn"
        sheet.Cells(6, 0).Value = "Bo Weinberg"
        sheet.Cells(7, 0).Value = "Carl Roebuck"
        sheet.Cells(0, 1).Value = "Psychology"
        sheet.Cells(1, 1).Value = "Research"
        sheet.Cells(2, 1).Value = "Heavy Machinery"
        sheet.Cells(3, 1).Value = "Personnel"
        sheet.Cells(4, 1).Value = "Security"
        sheet.Cells(5, 1).Value = "Security"
        sheet.Cells(6, 1).Value = "Personnel"
        sheet.Cells(7, 1).Value = "Administration"
        sheet.Cells(0, 2).Value = 0
        sheet.Cells(1, 2).Value = 1
        sheet.Cells(2, 2).Value = 2
        sheet.Cells(3, 2).Value = 3
        sheet.Cells(4, 2).Value = 4
        sheet.Cells(5, 2).Value = 5
        sheet.Cells(6, 2).Value = 6
        sheet.Cells(7, 2).Value = 7

        ' Widths are taken after the values are filled, so each column fits its longest entry.
        sheet.SetColumnWidth(0, sheet.GetPreferredColumnWidth(0))
        sheet.SetColumnWidth(1, sheet.GetPreferredColumnWidth(1))
        sheet.SetColumnWidth(2, sheet.GetPreferredColumnWidth(2))


        Sheets.Add(sheet)

        AddHandler CellDoubleClick, AddressOf CellDoubleClicked
        AddHandler KeyDown, AddressOf SpreadKeyDown
    End Sub

    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso filter IsNot Nothing Then
            System.Windows.Forms.Application.RemoveMessageFilter(filter)
            filter = Nothing
        End If
        MyBase.Dispose(disposing)
    End Sub


    ''' <summary>
    ''' Double-click and Enter both finish a choice by raising ValueChanged and then CloseUp, in
    ''' that order.
    ''' </summary>
    Private Sub CellDoubleClicked(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.CellClickEventArgs)
        RaiseEvent ValueChanged(Me, EventArgs.Empty)
        RaiseEvent CloseUp(Me, EventArgs.Empty)
    End Sub

    Private Sub SpreadKeyDown(ByVal sender As Object, ByVal e As KeyEventArgs)
        If e.KeyCode = Keys.Enter Then
            RaiseEvent ValueChanged(Me, EventArgs.Empty)
            RaiseEvent CloseUp(Me, EventArgs.Empty)
        End If
    End Sub

    Public Event CloseUp(ByVal sender As Object, ByVal e As EventArgs) Implements FarPoint.Win.Spread.CellType.ISubEditor.CloseUp

    ''' <summary>
    ''' Returns Point.Empty whatever rectangle it is given.
    ''' </summary>
    Public Function GetLocation(ByVal rect As System.Drawing.Rectangle) As System.Drawing.Point Implements FarPoint.Win.Spread.CellType.ISubEditor.GetLocation
        Return Point.Empty
    End Function

    ''' <summary>
    ''' The dropdown always asks for a fixed 245 by 120 size.
    ''' </summary>
    Public Function GetPreferredSize() As System.Drawing.Size Implements FarPoint.Win.Spread.CellType.ISubEditor.GetPreferredSize
        Dim size As New Size(245, 120)
        Return size
    End Function

    Public Function GetSubEditorControl() As System.Windows.Forms.Control Implements FarPoint.Win.Spread.CellType.ISubEditor.GetSubEditorControl
        Return Me
    End Function

    Public Function GetValue() As Object Implements FarPoint.Win.Spread.CellType.ISubEditor.GetValue
        ' Reads the id column of the active row, not the text columns.
        Return ActiveSheet.GetValue(ActiveSheet.ActiveRowIndex, 2)
    End Function

    Public Sub SetValue(ByVal value As Object) Implements FarPoint.Win.Spread.CellType.ISubEditor.SetValue
        ' The value is taken as a row index. Nothing converts to 0 and selects the first row,
        ' while a non-numeric string makes Convert.ToInt32 throw.
        ActiveSheet.SetActiveCell(Convert.ToInt32(value), 0)
    End Sub

    Public Event ValueChanged(ByVal sender As Object, ByVal e As EventArgs) Implements FarPoint.Win.Spread.CellType.ISubEditor.ValueChanged

    Friend Class MouseMessageFilter
        Implements System.Windows.Forms.IMessageFilter
        Public list As MultiColumnList

        Sub New(ByVal list As MultiColumnList)
            Me.list = list
        End Sub
        ''' <summary>
        ''' Returning True swallows a message. Only WM_SETCURSOR messages whose WParam equals 531
        ''' are swallowed; all others return False and are processed normally.
        ''' </summary>
        Function PreFilterMessage(ByRef m As System.Windows.Forms.Message) As Boolean Implements System.Windows.Forms.IMessageFilter.PreFilterMessage
            Const WM_SETCURSOR As Integer = &H20
            If m.Msg = WM_SETCURSOR Then
                Dim pos As Integer = m.WParam.ToInt32()
                If (pos = 531) Then
                    Return True
                End If
                Return False
            Else
                Return False
            End If

        End Function
    End Class

End Class
