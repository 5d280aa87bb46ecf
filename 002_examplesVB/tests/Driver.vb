Imports System.IO
Imports System.Reflection
Imports FarPoint.Win.Spread
Imports examplesVB

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Uses the launcher as a user does: frmMain as the program creates it, its "VB 示例" menu items,
''' the sample's own menu items, clicks and typing on the grid, and the answers to the windows a
''' sample opens. The samples read ..\bin\ from the folder the start runs them in, src.
''' </summary>
Public Class Driver
    Implements IDisposable

    Public ReadOnly Launcher As New frmMain()

    Shared Sub New()
        Directory.SetCurrentDirectory(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "../../../src"))
    End Sub

    Public Sub New()
        Launcher.Show()
        Application.DoEvents()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        For Each open As Form In Application.OpenForms.Cast(Of Form)().ToList()
            open.Dispose()
        Next
    End Sub

    Public Shared Function Member(Of T)(ByVal owner As Object, ByVal name As String) As T
        Dim flags As BindingFlags = BindingFlags.NonPublic Or BindingFlags.Public Or BindingFlags.Instance
        Dim prop As PropertyInfo = owner.GetType().GetProperty(name, flags)
        If prop IsNot Nothing Then Return CType(prop.GetValue(owner), T)
        Return CType(owner.GetType().GetField(name, flags).GetValue(owner), T)
    End Function

    ''' <summary>Picks a "VB 示例" menu item and returns the sample window it opened.</summary>
    Public Function Open(Of T As Form)(ByVal menuItem As String) As T
        Member(Of MenuItem)(Launcher, menuItem).PerformClick()
        Application.DoEvents()
        Return Application.OpenForms.OfType(Of T)().Last()
    End Function

    ''' <summary>Picks one of a sample's own menu items by its text.</summary>
    Public Shared Sub Pick(ByVal sample As Form, ByVal text As String)
        Leaves(sample.Menu).First(Function(item) item.Text = text).PerformClick()
        Application.DoEvents()
    End Sub

    Public Shared Function Leaves(ByVal sample As Form) As IEnumerable(Of MenuItem)
        Return Leaves(sample.Menu)
    End Function

    Private Shared Function Leaves(ByVal menu As Menu) As IEnumerable(Of MenuItem)
        Return menu.MenuItems.Cast(Of MenuItem)().SelectMany(Function(item) If(item.MenuItems.Count = 0, {item}, Leaves(item)))
    End Function

    Public Shared Function Spread(ByVal sample As Form) As FpSpread
        Return Member(Of FpSpread)(sample, "FpSpread1")
    End Function

    Public Shared Function List(ByVal sample As Form) As String()
        Return Member(Of ListBox)(sample, "ListBox1").Items.Cast(Of Object)().Select(Function(item) item.ToString()).ToArray()
    End Function

    Public Shared Sub Raise(ByVal target As Object, ByVal method As String, ByVal e As EventArgs)
        target.GetType().GetMethod(method, BindingFlags.NonPublic Or BindingFlags.Instance, Nothing, New Type() {e.GetType()}, Nothing).Invoke(target, New Object() {e})
    End Sub

    Public Shared Function At(ByVal spread As FpSpread, ByVal row As Integer, ByVal column As Integer) As MouseEventArgs
        Dim cell As Rectangle = spread.GetCellRectangle(0, 0, row, column)
        Return New MouseEventArgs(MouseButtons.Left, 1, cell.X + cell.Width \ 2, cell.Y + cell.Height \ 2, 0)
    End Function

    ''' <summary>Presses a key on the grid, as the form hands it on before the focused control.</summary>
    Public Shared Sub PressKey(ByVal grid As FpSpread, ByVal key As Keys)
        GetType(FpSpread).GetMethod("ProcessCmdKey", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(grid, New Object() {New Message(), key})
        Application.DoEvents()
    End Sub

    Public Shared Sub ClickCell(ByVal spread As FpSpread, ByVal row As Integer, ByVal column As Integer)
        Raise(spread, "OnMouseDown", At(spread, row, column))
        Raise(spread, "OnMouseUp", At(spread, row, column))
        Application.DoEvents()
    End Sub

    ''' <summary>Types into a cell: a click on it, its editor's text, then Enter.</summary>
    Public Shared Sub Type(ByVal grid As FpSpread, ByVal row As Integer, ByVal column As Integer, ByVal text As String)
        ClickCell(grid, row, column)
        grid.EditMode = True
        grid.EditingControl.Text = text
        PressKey(grid, Keys.Enter)
    End Sub

    ''' <summary>Runs an action, answering each modal window it opens (by its button of that text, else by closing it); returns their texts.</summary>
    Public Shared Function Answering(ByVal action As Action, Optional ByVal answer As String = Nothing) As List(Of String)
        Dim seen As New List(Of String)
        Using timer As New Timer() With {.Interval = 50}
            AddHandler timer.Tick,
                Sub(sender, e)
                    For Each open As Form In Application.OpenForms.Cast(Of Form)().ToList()
                        If open.Modal Then
                            seen.Add(open.Text & "|" & String.Join("|", Controls(open).OfType(Of Label)().Select(Function(l) l.Text)))
                            Dim button As Button = Controls(open).OfType(Of Button)().FirstOrDefault(Function(b) b.Text.Replace("&", "") = answer)
                            If button IsNot Nothing Then button.PerformClick() Else open.Close()
                        End If
                    Next
                End Sub
            timer.Start()
            action()
            Application.DoEvents()
        End Using
        Return seen
    End Function

    Private Shared Function Controls(ByVal parent As Control) As IEnumerable(Of Control)
        Return parent.Controls.Cast(Of Control)().SelectMany(Function(c) {c}.Concat(Controls(c)))
    End Function

    Public Shared Function Pixel(ByVal spread As FpSpread, ByVal x As Integer, ByVal y As Integer) As Color
        Using picture As New Bitmap(spread.Width, spread.Height)
            spread.DrawToBitmap(picture, New Rectangle(0, 0, spread.Width, spread.Height))
            Return picture.GetPixel(x, y)
        End Using
    End Function

    ''' <summary>The colour in the middle of a cell as the grid paints it.</summary>
    Public Shared Function CellColor(ByVal spread As FpSpread, ByVal row As Integer, ByVal column As Integer) As Color
        Dim cell As Rectangle = spread.GetCellRectangle(0, 0, row, column)
        Return Pixel(spread, cell.X + 3, cell.Y + cell.Height \ 2)
    End Function
End Class
