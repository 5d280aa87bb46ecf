Imports FarPoint.Win.Spread

''' <summary>
''' ScrollBarTrackPolicy: each item sets it on the grid and names it in Label1; the grid has enough rows and
''' columns to scroll both ways.
''' </summary>
Public Class SBTPForm

    ''' <summary>
    ''' 100 rows by 30 columns are more than the grid shows at once, so both scroll bars have
    ''' somewhere to go.
    ''' </summary>
    Public Sub New()
        MyBase.New()
        InitializeComponent()
        FpSpread1.ActiveSheet.RowCount = 100
        FpSpread1.ActiveSheet.ColumnCount = 30
    End Sub

    ''' <summary>
    ''' All four items go through here. The grid gets the policy, and Label1 shows the enum's name,
    ''' e.g. "ScrollBarTrackPolicy = Both".
    ''' </summary>
    Private Sub SetPolicy(ByVal policy As ScrollBarTrackPolicy)
        FpSpread1.ScrollBarTrackPolicy = policy
        Label1.Text = "ScrollBarTrackPolicy = " & policy.ToString()
    End Sub

    Private Sub MenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem2.Click
        SetPolicy(ScrollBarTrackPolicy.Both)
    End Sub

    Private Sub MenuItem3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem3.Click
        SetPolicy(ScrollBarTrackPolicy.Horizontal)
    End Sub

    Private Sub MenuItem4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem4.Click
        SetPolicy(ScrollBarTrackPolicy.Vertical)
    End Sub

    Private Sub MenuItem5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem5.Click
        SetPolicy(ScrollBarTrackPolicy.Off)
    End Sub

    ''' <summary>
    ''' Only Reset and the label run here; the constructor's row and column counts are not applied
    ''' again.
    ''' </summary>
    Private Sub MenuItem6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem6.Click
        FpSpread1.Reset()
        Label1.Text = ""
    End Sub
End Class
