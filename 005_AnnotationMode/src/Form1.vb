' Puts a spreadsheet control into and out of its annotation (free drawing) mode from a single
' button, and sets up the drawing surface around each switch. Button3 flips the annotationMode
' flag and starts or stops the mode. The control then raises its starting and ending events, which
' choose the pen and background colors, lock or unlock the user and background pickers, and update
' the two status bar panels.
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.DrawingSpace


Public Class Form1

    ''' <summary>
    ''' Holds the on/off state that Button3 checks, so each click reverses the previous one.
    ''' </summary>
    Private annotationMode As Boolean = False

    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        FpSpread1.Reset()
        ListBox1.SelectedIndex = 0
        ListBox2.SelectedIndex = 0
        ComboBox1.SelectedIndex = 0
        StatusBar1.Panels.Item(0).Text = "批注模式: 关闭"
        StatusBar1.Panels.Item(1).Text = ""
    End Sub

    ''' <summary>
    ''' The button caption and the flag change together with the mode, so the next click always does
    ''' the opposite call.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click

        If annotationMode = False Then
            Button3.Text = "停止批注"
            FpSpread1.StartAnnotationMode()
            annotationMode = True
        Else
            Button3.Text = "开始批注"
            FpSpread1.StopAnnotationMode()
            annotationMode = False
        End If

    End Sub

    ''' <summary>
    ''' Runs as the mode stops, restoring the status panels and the pickers that were locked when it
    ''' started.
    ''' </summary>
    Private Sub FpSpread1_AnnotationModeEnding(ByVal sender As System.Object, ByVal e As FarPoint.Win.Spread.AnnotationModeEventArgs) Handles FpSpread1.AnnotationModeEnding
        If CheckBox1.Checked = True Then
            ' Only set when CheckBox1 is ticked; otherwise the surface keeps its current
            ' CloseFigures value.
            CType(e.DrawingSurface, DrawingSurface).CloseFigures = True
        End If
        StatusBar1.Panels.Item(0).Text = "批注模式: 关闭"
        StatusBar1.Panels.Item(1).Text = ""
        ListBox1.Enabled = True
        ComboBox1.Enabled = True
    End Sub

    ''' <summary>
    ''' The user and background pickers stay disabled for the whole session, so the status text
    ''' built below remains accurate.
    ''' </summary>
    Private Sub FpSpread1_AnnotationModeStarting(ByVal sender As System.Object, ByVal e As FarPoint.Win.Spread.AnnotationModeEventArgs) Handles FpSpread1.AnnotationModeStarting
        ListBox1.Enabled = False
        ComboBox1.Enabled = False

        ' An alpha of 24 out of 255 makes the chosen background, for example "Yellow", a faint
        ' tint over the cells.
        e.DrawingSurface.BackColor = System.Drawing.Color.FromArgb(24, System.Drawing.Color.FromName(ComboBox1.Text))
        ' Any ListBox2 entry not matched below falls back to black ink.
        If ListBox2.SelectedItem.ToString() = "Red" Then
            e.DrawingSurface.ForeColor = System.Drawing.Color.Red
        ElseIf ListBox2.SelectedItem.ToString() = "Blue" Then
            e.DrawingSurface.ForeColor = System.Drawing.Color.Blue
        ElseIf ListBox2.SelectedItem.ToString() = "Green" Then
            e.DrawingSurface.ForeColor = System.Drawing.Color.Green
        ElseIf ListBox2.SelectedItem.ToString() = "Yellow" Then
            e.DrawingSurface.ForeColor = System.Drawing.Color.Yellow
        ElseIf ListBox2.SelectedItem.ToString() = "Purple" Then
            e.DrawingSurface.ForeColor = System.Drawing.Color.Purple
        ElseIf ListBox2.SelectedItem.ToString() = "Orange" Then
            e.DrawingSurface.ForeColor = System.Drawing.Color.Orange
        ElseIf ListBox2.SelectedItem.ToString() = "Pink" Then
            e.DrawingSurface.ForeColor = System.Drawing.Color.Pink
        Else
            e.DrawingSurface.ForeColor = System.Drawing.Color.Black
        End If
        StatusBar1.Panels.Item(0).Text = "批注模式: 打开"
        ' Shows the color name, such as "Red" or "Black", taken from the pen color actually
        ' applied above.
        StatusBar1.Panels.Item(1).Text = "User: " + ListBox1.SelectedItem.ToString() + ", Color: " + e.DrawingSurface.ForeColor.Name

    End Sub

    Private Sub FpSpread1_CellClick(ByVal sender As System.Object, ByVal e As CellClickEventArgs) Handles FpSpread1.CellClick

    End Sub
End Class
