' Lets a menu restyle grid lines on the FpSpread1 control and show the chosen option in Label1.
' Some handlers build a GridLine and set it as the active sheet's horizontal grid line. Others
' build a SheetSkin whose main difference is its GridLines value, then apply it to the whole
' control. A reset handler restores the control's defaults. The handlers share only the control
' and label, so they can run in any order.
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.Model

Public Class GridLineForm

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    Private Sub MenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem2.Click
        ' Only the horizontal lines change; this code leaves the vertical grid lines as they were.
        Dim gridLine As GridLine = New GridLine(GridLineType.Flat, Color.Red)
        FpSpread1.ActiveSheet.HorizontalGridLine = gridLine
        Label1.Text = MenuItem2.Text
    End Sub

    Private Sub MenuItem3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem3.Click
        ' The Raised handler passes the same three colors and the value 2, so these two handlers
        ' differ only in line type.
        Dim gridLine As GridLine = New GridLine(GridLineType.Lowered, Color.Red, Color.Yellow, Color.DarkRed, 2)
        FpSpread1.ActiveSheet.HorizontalGridLine = gridLine
        Label1.Text = MenuItem3.Text
    End Sub

    Private Sub MenuItem4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem4.Click
        ' GridLineType.None hides the horizontal lines rather than restoring the default; the
        ' reset item restores it.
        Dim gridLine As GridLine = New GridLine(GridLineType.None)
        FpSpread1.ActiveSheet.HorizontalGridLine = gridLine
        Label1.Text = MenuItem4.Text
    End Sub

    Private Sub MenuItem5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem5.Click
        Dim gridLine As GridLine = New GridLine(GridLineType.Raised, Color.Red, Color.Yellow, Color.DarkRed, 2)
        FpSpread1.ActiveSheet.HorizontalGridLine = gridLine
        Label1.Text = MenuItem5.Text
    End Sub

    Private Sub MenuItem6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem6.Click
        ' Reset undoes both grid line and skin changes, so the caption is cleared to match.
        FpSpread1.Reset()
        Label1.Text = ""
    End Sub

    Private Sub MenuItem8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem8.Click
        ' The skin handlers never update Label1, so it can still show the last grid line choice.
        ' Besides GridLines.None, this skin passes LightBlue where the other three skins pass
        ' White.
        Dim ss As New SheetSkin("TestSkin", _
                                Color.BlanchedAlmond, Color.LightBlue, Color.Wheat, Color.Gray, _
                                GridLines.None, Color.DarkBlue, Color.LightBlue, Color.AliceBlue, _
                                Color.Yellow, Color.White, Color.LightBlue, False, False, True, True, True)
        ' A copy made with the SheetSkin copy constructor is applied; ss itself is never applied.
        Dim ss1 As New SheetSkin(ss)

        ' Apply targets the whole FpSpread1 control, not just ActiveSheet as the grid line
        ' handlers do.
        ss1.Apply(FpSpread1)
    End Sub

    Private Sub MenuItem9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem9.Click
        ' This handler has the same arguments as the next two, apart from the GridLines value.
        Dim ss As New SheetSkin("TestSkin", _
                                Color.BlanchedAlmond, Color.LightBlue, Color.Wheat, Color.Gray, _
                                GridLines.Horizontal, Color.DarkBlue, Color.LightBlue, Color.AliceBlue, _
                                Color.Yellow, Color.White, Color.White, False, False, True, True, True)
        Dim ss1 As New SheetSkin(ss)

        ss1.Apply(FpSpread1)
    End Sub

    Private Sub MenuItem10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem10.Click
        Dim ss As New SheetSkin("TestSkin", _
                                Color.BlanchedAlmond, Color.LightBlue, Color.Wheat, Color.Gray, _
                                GridLines.Vertical, Color.DarkBlue, Color.LightBlue, Color.AliceBlue, _
                                Color.Yellow, Color.White, Color.White, False, False, True, True, True)
        Dim ss1 As New SheetSkin(ss)

        ss1.Apply(FpSpread1)
    End Sub

    Private Sub MenuItem11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem11.Click
        Dim ss As New SheetSkin("TestSkin", _
                                Color.BlanchedAlmond, Color.LightBlue, Color.Wheat, Color.Gray, _
                                GridLines.Both, Color.DarkBlue, Color.LightBlue, Color.AliceBlue, _
                                Color.Yellow, Color.White, Color.White, False, False, True, True, True)
        Dim ss1 As New SheetSkin(ss)

        ss1.Apply(FpSpread1)
    End Sub
End Class
