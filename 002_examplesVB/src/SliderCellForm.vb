' Each menu handler builds a fresh slider cell type, changes one or two of its settings, and
' assigns it to the first cell of the active sheet. The new type replaces the cell's previous one,
' so settings from earlier clicks never accumulate. The image handlers load files by relative
' paths, which resolve against the process's current working directory. Image.FromFile throws if a
' file is missing, and that exception leaves the handler uncaught. The last handler resets the
' whole control.
Imports FarPoint.Win
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.CellType

Partial Public Class SliderCellForm

    Public Sub New()
        MyBase.New()

        '該呼叫是 Windows Form 設計工具所需的。
        InitializeComponent()

    End Sub

#Region " Menu "
    Private Sub MenuItem3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem3.Click
        Dim st As New SliderCellType

        ' The same image file is loaded again as the track picture by MenuItem11.
        st.BackgroundImage = New Picture(Image.FromFile("..\bin\fplogo.jpg"))

        FpSpread1.ActiveSheet.Cells(0, 0).CellType = st
    End Sub
    Private Sub MenuItem4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem4.Click
        Dim st As New SliderCellType

        st.ChangeOnFocus = True

        FpSpread1.ActiveSheet.Cells(0, 0).CellType = st
    End Sub
    Private Sub MenuItem5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem5.Click
        Dim st As New SliderCellType

        st.KnobColor = Color.Blue
        ' A width of 20 makes the blue knob wide enough to stand out against the default track.
        st.KnobWidth = 20

        FpSpread1.ActiveSheet.Cells(0, 0).CellType = st
    End Sub
    Private Sub MenuItem6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem6.Click
        Dim st As New SliderCellType

        st.KnobWidth = 20
        st.KnobPicture = New Picture(Image.FromFile("..\bin\up.gif"))

        FpSpread1.ActiveSheet.Cells(0, 0).CellType = st
    End Sub
    Private Sub MenuItem7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem7.Click
        Dim st As New SliderCellType

        ' With these limits the slider spans only the ten whole values from 1 to 10.
        st.Maximum = 10
        st.Minimum = 1

        FpSpread1.ActiveSheet.Cells(0, 0).CellType = st
    End Sub
    Private Sub MenuItem8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem8.Click
        Dim st As New SliderCellType

        st.Orientation = SliderOrientation.Vertical

        FpSpread1.ActiveSheet.Cells(0, 0).CellType = st
    End Sub
    Private Sub MenuItem9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem9.Click
        Dim st As New SliderCellType

        ' A spacing of 4 places one tick mark every four units along the slider's range.
        st.TickSpacing = 4

        FpSpread1.ActiveSheet.Cells(0, 0).CellType = st
    End Sub
    Private Sub MenuItem10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem10.Click
        Dim st As New SliderCellType

        st.TrackColor = Color.LightBlue
        st.TrackWidth = 10

        FpSpread1.ActiveSheet.Cells(0, 0).CellType = st
    End Sub
    Private Sub MenuItem11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem11.Click
        Dim st As New SliderCellType

        st.TrackPicture = New Picture(Image.FromFile("..\bin\fplogo.jpg"))

        FpSpread1.ActiveSheet.Cells(0, 0).CellType = st
    End Sub
    Private Sub MenuItem12_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem12.Click
        ' Reset puts the whole control, not just cell (0, 0), back to its initial state, undoing
        ' every menu choice at once.
        FpSpread1.Reset()
    End Sub
#End Region
End Class
