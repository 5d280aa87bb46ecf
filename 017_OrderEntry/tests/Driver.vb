Imports System.Collections.Generic
Imports System.Reflection
Imports FarPoint.Win.Spread
Imports Microsoft.Win32
Imports Mono.Data.Sqlite

''' <summary>
''' Uses the program as a user does: the shell fpOrderEntry as the program creates it, its side-bar
''' buttons, typing into grid cells, clicks and double clicks on cells, and the answers to the
''' message boxes and dialogs it opens. Expected values are read straight from fpWine's tables.
''' </summary>
Public Class Driver
    Implements IDisposable

    Public ReadOnly Shell As New fpOrderEntry()

    Public Sub New()
        Shell.Show()
        Application.DoEvents()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Shell.Dispose()
    End Sub

    Public Shared Function Member(Of T)(ByVal owner As Object, ByVal name As String) As T
        Dim flags As BindingFlags = BindingFlags.NonPublic Or BindingFlags.Public Or BindingFlags.Instance
        Dim prop As PropertyInfo = owner.GetType().GetProperty(name, flags)
        If prop IsNot Nothing Then Return CType(prop.GetValue(owner), T)
        Return CType(owner.GetType().GetField(name, flags).GetValue(owner), T)
    End Function

    ''' <summary>The open window of a kind: an MDI child of the shell, or one shown by itself.</summary>
    Public Function Child(Of T As Form)() As T
        Application.DoEvents()
        Dim found As T = Shell.MdiChildren.OfType(Of T)().LastOrDefault()
        Return If(found, Application.OpenForms.OfType(Of T)().LastOrDefault())
    End Function

    Public Sub Click(ByVal button As String)
        Member(Of Button)(Shell, button).PerformClick()
        Application.DoEvents()
    End Sub

    Public Shared Sub Raise(ByVal target As Object, ByVal method As String, ByVal e As EventArgs)
        target.GetType().GetMethod(method, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(target, New Object() {e})
    End Sub

    Public Shared Sub ClickCell(ByVal spread As FpSpread, ByVal row As Integer, ByVal column As Integer, Optional ByVal clicks As Integer = 1)
        Dim cell As Rectangle = spread.GetCellRectangle(0, 0, row, column)
        Dim e As New MouseEventArgs(MouseButtons.Left, 1, cell.X + cell.Width \ 2, cell.Y + cell.Height \ 2, 0)
        Raise(spread, "OnMouseDown", e)
        Raise(spread, "OnMouseUp", e)
        If clicks = 2 Then Raise(spread, "OnMouseDoubleClick", New MouseEventArgs(MouseButtons.Left, 2, e.X, e.Y, 0))
    End Sub

    ''' <summary>Types into a cell: a click on it, the keys, then Enter.</summary>
    Public Shared Sub Type(ByVal spread As FpSpread, ByVal row As Integer, ByVal column As Integer, ByVal text As String)
        ClickCell(spread, row, column)
        Raise(spread, "OnKeyPress", New KeyPressEventArgs(text(0)))
        spread.EditingControl.Text = text
        GetType(FpSpread).GetMethod("ProcessCmdKey", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(spread, New Object() {New Message(), Keys.Enter})
    End Sub

    ''' <summary>Picks an item of a combo cell's list.</summary>
    Public Shared Sub Pick(ByVal spread As FpSpread, ByVal row As Integer, ByVal column As Integer, ByVal index As Integer)
        ClickCell(spread, row, column)
        Dim combo As FarPoint.Win.FpCombo = spread.Controls.OfType(Of FarPoint.Win.FpCombo)().Single()
        combo.SelectedIndex = index
        Raise(combo, "OnSelectionChangeCommitted", EventArgs.Empty)
        Raise(combo, "OnDropDownClosed", EventArgs.Empty)
    End Sub

    ''' <summary>Runs an action, answering each modal window it opens (a message box, the print dialog) by closing it; returns their captions.</summary>
    Public Shared Function Answering(ByVal action As Action) As List(Of String)
        Dim captions As New List(Of String)
        Using timer As New Timer() With {.Interval = 50}
            AddHandler timer.Tick,
                Sub(sender, e)
                    For Each open As Form In Application.OpenForms.Cast(Of Form)().ToList()
                        If open.Modal Then
                            captions.Add(open.Text)
                            open.Close()
                        End If
                    Next
                End Sub
            timer.Start()
            action()
            Application.DoEvents()
        End Using
        Return captions
    End Function

    ''' <summary>Rows of an SQL query against fpWine's tables, as the program's database holds them.</summary>
    Public Shared Function Query(ByVal sql As String) As DataTable
        Dim folder As String = CStr(Registry.ClassesRoot.OpenSubKey("FarPoint.Win.Spread\Common").GetValue("v52005"))
        Using cn As New SqliteConnection("Data Source=" & folder & "fpWine.db")
            cn.Open()
            Dim table As New DataTable()
            Using cmd As New SqliteCommand(sql, cn), reader As SqliteDataReader = cmd.ExecuteReader()
                For i As Integer = 0 To reader.FieldCount - 1
                    table.Columns.Add(reader.GetName(i), GetType(Object))
                Next
                While reader.Read()
                    Dim values(reader.FieldCount - 1) As Object
                    reader.GetValues(values)
                    table.Rows.Add(values)
                End While
            End Using
            Return table
        End Using
    End Function

    ''' <summary>The text of a column of a grid's rows that hold one.</summary>
    Public Shared Function Texts(ByVal sheet As SheetView, ByVal column As Integer) As List(Of String)
        Dim found As New List(Of String)
        For r As Integer = 0 To sheet.RowCount - 1
            If sheet.Cells(r, column).Text <> "" Then found.Add(sheet.Cells(r, column).Text)
        Next
        Return found
    End Function
End Class
