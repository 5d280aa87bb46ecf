Imports FarPoint.Win.Spread

''' <summary>
''' ScrollTipPolicy: each item sets it on the grid and names it in Label1; the grid has enough rows and
''' columns to scroll both ways.
''' </summary>
Public Class ScrollTipForm

    ''' <summary>
    ''' 100 rows by 30 columns give both scroll bars room to move, so tips can show either way.
    ''' </summary>
    Public Sub New()
        MyBase.New()
        InitializeComponent()
        FpSpread1.ActiveSheet.RowCount = 100
        FpSpread1.ActiveSheet.ColumnCount = 30
    End Sub

    ''' <summary>
    ''' Shared by the four items. It sets the grid's policy and echoes its enum name in Label1, e.g.
    ''' "ScrollTipPolicy = Vertical".
    ''' </summary>
    Private Sub SetPolicy(ByVal policy As ScrollTipPolicy)
        FpSpread1.ScrollTipPolicy = policy
        Label1.Text = "ScrollTipPolicy = " & policy.ToString()
    End Sub

    Private Sub MenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem2.Click
        SetPolicy(ScrollTipPolicy.Both)
    End Sub

    Private Sub MenuItem3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem3.Click
        SetPolicy(ScrollTipPolicy.Horizontal)
    End Sub

    Private Sub MenuItem4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem4.Click
        SetPolicy(ScrollTipPolicy.Vertical)
    End Sub

    Private Sub MenuItem5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem5.Click
        SetPolicy(ScrollTipPolicy.Off)
    End Sub

    ''' <summary>
    ''' Only Reset and the label run here; the row and column counts from the constructor are not
    ''' set again.
    ''' </summary>
    Private Sub MenuItem6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem6.Click
        FpSpread1.Reset()
        Label1.Text = ""
    End Sub
End Class
