Imports System.Reflection
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.DrawingSpace

''' <summary>
''' Annotation mode of Form1: Start locks the choices and colours the drawing surface, a stroke is
''' drawn with the chosen pen, and Stop unlocks the choices, closing the figures when asked to.
''' </summary>
Public Class Form1Tests

    ''' <summary>
    ''' Form1's controls are read as non-public instance properties, not fields.
    ''' </summary>
    Private Shared Function Member(Of T)(ByVal form As Form1, ByVal name As String) As T
        Return CType(GetType(Form1).GetProperty(name, BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(form), T)
    End Function

    ''' <summary>
    ''' Builds a left-button single-click event at (x, y) and invokes the protected Control handler.
    ''' Invoke dispatches virtually, so any override in the grid runs.
    ''' </summary>
    Private Shared Sub Raise(ByVal control As Control, ByVal method As String, ByVal x As Integer, ByVal y As Integer)
        Dim e As New MouseEventArgs(MouseButtons.Left, 1, x, y, 0)
        GetType(Control).GetMethod(method, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(control, New Object() {e})
    End Sub

    Private Shared Function PixelAt(ByVal spread As FpSpread, ByVal x As Integer, ByVal y As Integer) As Color
        Using picture As New Bitmap(spread.Width, spread.Height)
            ' The whole grid is rendered into a new bitmap. GetPixel returns a Color value, which
            ' remains valid after the bitmap is disposed.
            spread.DrawToBitmap(picture, New Rectangle(0, 0, spread.Width, spread.Height))
            Return picture.GetPixel(x, y)
        End Using
    End Function

    <Fact>
    Public Sub StartingAndStoppingAnnotationDrawsWithTheChosenPenAndClosesFigures()
        Using form As New Form1()
            form.Show()
            Application.DoEvents()
            Dim spread As FpSpread = Member(Of FpSpread)(form, "FpSpread1")
            Dim surface As DrawingSurface = Nothing
            ' The drawing surface is captured when annotation mode starts, so its colours can be
            ' checked afterwards.
            AddHandler spread.AnnotationModeStarting, Sub(sender, e) surface = e.DrawingSurface
            ' All choices are made before Start: list index 2, the pen colour Green, the surface
            ' colour Blue and CheckBox1 checked.
            Member(Of ListBox)(form, "ListBox1").SelectedIndex = 2
            Member(Of ListBox)(form, "ListBox2").SelectedItem = "Green"
            Member(Of ComboBox)(form, "ComboBox1").SelectedItem = "Blue"
            Member(Of CheckBox)(form, "CheckBox1").Checked = True
            Dim button As Button = Member(Of Button)(form, "Button3")
            Dim status As StatusBar = Member(Of StatusBar)(form, "StatusBar1")

            ' The first click of Button3 starts annotation mode.
            button.PerformClick()

            Assert.Equal("批注模式: 打开", status.Panels(0).Text)
            Assert.Equal("User: Jean, Color: Green", status.Panels(1).Text)
            Assert.False(Member(Of ListBox)(form, "ListBox1").Enabled)
            Assert.False(Member(Of ComboBox)(form, "ComboBox1").Enabled)
            ' The surface back colour is the combo's Blue at alpha 24, and the pen is the list's
            ' Green.
            Assert.Equal(Color.FromArgb(24, Color.Blue), surface.BackColor)
            Assert.Equal(Color.Green, surface.ForeColor)

            ' The stroke runs right from (100, 100) to (200, 100), then down to (200, 200). The
            ' middle of the first leg, (150, 100), must be green, while (150, 150) lies off the
            ' path.
            Raise(spread, "OnMouseDown", 100, 100)
            Raise(spread, "OnMouseMove", 200, 100)
            Raise(spread, "OnMouseMove", 200, 200)
            Raise(spread, "OnMouseUp", 200, 200)
            Assert.Equal(Color.Green.ToArgb(), PixelAt(spread, 150, 100).ToArgb())
            Assert.NotEqual(Color.Green.ToArgb(), PixelAt(spread, 150, 150).ToArgb())

            ' The second click stops the mode. Because CheckBox1 is checked, CloseFigures is set,
            ' and the closing line from (200, 200) back to (100, 100) passes through (150, 150),
            ' which turns green.
            button.PerformClick()

            Assert.True(surface.CloseFigures)
            Assert.Equal(Color.Green.ToArgb(), PixelAt(spread, 150, 150).ToArgb())
            Assert.Equal("批注模式: 关闭", status.Panels(0).Text)
            ' Stopping also empties the second status panel and re-enables the choices.
            Assert.Equal("", status.Panels(1).Text)
            Assert.True(Member(Of ListBox)(form, "ListBox1").Enabled)
            Assert.True(Member(Of ComboBox)(form, "ComboBox1").Enabled)
        End Using
    End Sub
End Class
