Imports System.Reflection
Imports FarPoint.Win.Spread
Imports SpreadWinDemoVB.SpreadWinDemoVB

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Uses the launcher as a user does: Form1 as the program creates it, its 示例 menu items, clicks
''' on grid cells and headers, typing into cells, and the answers to the windows a demo opens.
''' </summary>
Public Class Driver
    Implements IDisposable

    Public ReadOnly Launcher As New Form1()

    Public Sub New()
        Launcher.Show()
        Application.DoEvents()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Launcher.Dispose()
    End Sub

    Public Shared Function Member(Of T)(ByVal owner As Object, ByVal name As String) As T
        Dim flags As BindingFlags = BindingFlags.NonPublic Or BindingFlags.Public Or BindingFlags.Instance
        Dim prop As PropertyInfo = owner.GetType().GetProperty(name, flags)
        If prop IsNot Nothing Then Return CType(prop.GetValue(owner), T)
        Return CType(owner.GetType().GetField(name, flags).GetValue(owner), T)
    End Function

    ''' <summary>Picks a 示例 menu item and returns the demo window it opened.</summary>
    Public Function Open(Of T As Form)(ByVal menuItem As String) As T
        Member(Of MenuItem)(Launcher, menuItem).PerformClick()
        Application.DoEvents()
        Return CType(Launcher.ActiveMdiChild, T)
    End Function

    Public Shared Sub Raise(ByVal target As Object, ByVal method As String, ByVal e As EventArgs)
        target.GetType().GetMethod(method, BindingFlags.NonPublic Or BindingFlags.Instance, Nothing, New Type() {e.GetType()}, Nothing).Invoke(target, New Object() {e})
    End Sub

    Public Shared Function At(ByVal spread As FpSpread, ByVal row As Integer, ByVal column As Integer, Optional ByVal button As MouseButtons = MouseButtons.Left) As MouseEventArgs
        Dim cell As Rectangle = spread.GetCellRectangle(0, 0, row, column)
        Return New MouseEventArgs(button, 1, cell.X + cell.Width \ 2, cell.Y + cell.Height \ 2, 0)
    End Function

    Public Shared Sub ClickCell(ByVal spread As FpSpread, ByVal row As Integer, ByVal column As Integer)
        Raise(spread, "OnMouseDown", At(spread, row, column))
        Raise(spread, "OnMouseUp", At(spread, row, column))
        Application.DoEvents()
    End Sub

    Public Shared Sub PressEnter(ByVal spread As FpSpread)
        GetType(FpSpread).GetMethod("ProcessCmdKey", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(spread, New Object() {New Message(), Keys.Enter})
    End Sub

    ''' <summary>Types into a cell: a click on it, its editor's text, then Enter.</summary>
    Public Shared Sub Type(ByVal spread As FpSpread, ByVal row As Integer, ByVal column As Integer, ByVal text As String)
        ClickCell(spread, row, column)
        spread.EditMode = True
        spread.EditingControl.Text = text
        PressEnter(spread)
    End Sub

    ''' <summary>Picks an item of a combo cell's list.</summary>
    Public Shared Sub Pick(ByVal spread As FpSpread, ByVal row As Integer, ByVal column As Integer, ByVal index As Integer)
        ClickCell(spread, row, column)
        Dim combo As FarPoint.Win.FpCombo = spread.Controls.OfType(Of FarPoint.Win.FpCombo)().Single()
        combo.SelectedIndex = index
        Raise(combo, "OnSelectionChangeCommitted", EventArgs.Empty)
        Raise(combo, "OnDropDownClosed", EventArgs.Empty)
    End Sub

    ''' <summary>A point of a column's heading, a number of pixels in from its right edge.</summary>
    Public Shared Function Heading(ByVal spread As FpSpread, ByVal column As Integer, ByVal fromRight As Integer) As MouseEventArgs
        Dim cell As Rectangle = spread.GetCellRectangle(0, 0, 0, column)
        Return New MouseEventArgs(MouseButtons.Left, 1, cell.Right - fromRight, cell.Top - 5, 0)
    End Function

    ''' <summary>Runs an action, answering each modal window it opens by closing it; returns their captions.</summary>
    Public Shared Function Answering(ByVal action As Action, Optional ByVal answer As Action(Of Form) = Nothing) As List(Of String)
        Dim captions As New List(Of String)
        Using timer As New Timer() With {.Interval = 50}
            AddHandler timer.Tick,
                Sub(sender, e)
                    For Each open As Form In Application.OpenForms.Cast(Of Form)().ToList()
                        If open.Modal Then
                            captions.Add(open.Text)
                            If answer IsNot Nothing Then answer(open)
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

    Public Shared Function Pixel(ByVal spread As FpSpread, ByVal x As Integer, ByVal y As Integer) As Color
        Using picture As New Bitmap(spread.Width, spread.Height)
            spread.DrawToBitmap(picture, New Rectangle(0, 0, spread.Width, spread.Height))
            Return picture.GetPixel(x, y)
        End Using
    End Function
End Class
