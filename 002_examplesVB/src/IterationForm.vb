Imports FarPoint.Win.Spread

''' <summary>
''' Iterative calculation: A1 and B1 refer to each other. With Iteration on the circle is worked
''' round MaximumIterations times; Label1 shows the values it reached.
''' </summary>
Public Class IterationForm

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    Private Sub SetUp()
        FpSpread1.ActiveSheet.Cells(0, 0).Formula = "B1+1"
        FpSpread1.ActiveSheet.Cells(0, 1).Formula = "A1"
    End Sub

    Private Sub MenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem2.Click
        FpSpread1.ActiveSheet.Iteration = True
        SetUp()
        Label1.Text = "Iteration = True: A1 = " & FpSpread1.ActiveSheet.Cells(0, 0).Text & ", B1 = " & FpSpread1.ActiveSheet.Cells(0, 1).Text
    End Sub

    Private Sub MenuItem3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem3.Click
        FpSpread1.ActiveSheet.Iteration = True
        FpSpread1.ActiveSheet.MaximumIterations = 5
        SetUp()
        Label1.Text = "MaximumIterations = 5: A1 = " & FpSpread1.ActiveSheet.Cells(0, 0).Text & ", B1 = " & FpSpread1.ActiveSheet.Cells(0, 1).Text
    End Sub

    Private Sub MenuItem4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem4.Click
        FpSpread1.Reset()
        Label1.Text = ""
    End Sub
End Class
