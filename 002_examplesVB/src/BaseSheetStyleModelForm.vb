' Menu handlers exercise the style model of the spreadsheet's active sheet. Each handler builds a
' StyleInfo, fetches the sheet's style model and then reads or writes a cell style, an
' alternating-row style or a composite style through it. Several handlers set AltRowCount to 3 and
' then give alternating style 1 a light blue back colour. The handlers that assign the model field
' connect its Changed event to the list box, and the reset handler clears both the control and the
' list.
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.Model
Public Class BaseSheetStyleModelForm
    Inherits System.Windows.Forms.Form


    Private Sub MenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem2.Click
        'GetCompositeInfo
        Dim direct As New StyleInfo
        Dim AltRowModel As BaseSheetStyleModel
        AltRowModel = FpSpread1.ActiveSheet.Models.Style
        ' The arguments are row 0, column 0 and a third value of 1, and direct receives the
        ' composite style for that cell.
        AltRowModel.GetCompositeInfo(0, 0, 1, direct)
    End Sub

    Private Sub MenuItem3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem3.Click
        'GetDirectAltRowInfo
        Dim direct As New StyleInfo
        Dim AltRowModel As BaseSheetStyleModel
        AltRowModel = FpSpread1.ActiveSheet.Models.Style
        ' Index 0 is the first alternating-row style in the model.
        AltRowModel.GetDirectAltRowInfo(0, direct)
    End Sub

    Private Sub MenuItem4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem4.Click
        'GetDirectInfo
        Dim direct As New StyleInfo
        Dim AltRowModel As BaseSheetStyleModel
        AltRowModel = FpSpread1.ActiveSheet.Models.Style
        ' This reads only the style set directly at row 0, column 2.
        AltRowModel.GetDirectInfo(0, 2, direct)

    End Sub

    Private Sub MenuItem5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem5.Click
        'IsEmpty
        Dim direct As New StyleInfo
        direct.BackColor = Color.Red
        Dim AltRowModel As BaseSheetStyleModel
        AltRowModel = FpSpread1.ActiveSheet.Models.Style
        ' A red back colour is placed on cell 0,0 first, so IsEmpty is asked only after the model
        ' holds a direct style.
        FpSpread1.ActiveSheet.Models.Style.SetDirectInfo(0, 0, direct)
        Dim aa As Boolean

        aa = AltRowModel.IsEmpty()
        ' The Boolean result is shown in the list box as the text True or False.
        ListBox1.Items.Add(aa.ToString)

    End Sub

    Private Sub MenuItem6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem6.Click
        'SetDirectAltRowInfo
        Dim direct As New StyleInfo
        direct.BackColor = Color.Red
        Dim AltRowModel As BaseSheetStyleModel
        AltRowModel = FpSpread1.ActiveSheet.Models.Style
        AltRowModel.SetDirectAltRowInfo(0, direct)

    End Sub

    Private Sub MenuItem7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem7.Click
        'SetDirectinfo
        Dim direct As New StyleInfo
        direct.BackColor = Color.Red
        Dim AltRowModel As BaseSheetStyleModel
        AltRowModel = FpSpread1.ActiveSheet.Models.Style
        AltRowModel.SetDirectInfo(0, 0, direct)
    End Sub

    Private Sub MenuItem9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem9.Click
        'AltRowCount
        Dim direct As New StyleInfo
        direct.BackColor = Color.LightBlue
        Dim AltRowModel As BaseSheetStyleModel
        AltRowModel = FpSpread1.ActiveSheet.Models.Style
        ' The count is raised to 3 before the next call so that index 1 names the second of three
        ' alternating styles.
        AltRowModel.AltRowCount = 3
        AltRowModel.SetDirectAltRowInfo(1, direct)
    End Sub

  
    Private Sub MenuItem11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem11.Click
        'FpSpread1_Changed
        Dim direct As New StyleInfo
        direct.BackColor = Color.LightBlue

        ' Assigning the model field routes its Changed event to FpSpread1_StyleModelChanged, so
        ' the alternating-row change below is logged.
        model = FpSpread1.ActiveSheet.Models.Style
        model.AltRowCount = 3
        model.SetDirectAltRowInfo(1, direct)

    End Sub

    ''' <summary>
    ''' Adds one line to the list box for each Changed event raised by the model field's current
    ''' object.
    ''' </summary>
    Private Sub FpSpread1_StyleModelChanged(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.Model.SheetStyleModelEventArgs) Handles model.Changed
        ListBox1.Items.Add("Changed Event Fired")
    End Sub

    Private Sub MenuItem12_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem12.Click
        '恢复
        FpSpread1.Reset()
        ListBox1.Items.Clear()
    End Sub

    Private Sub MenuItem13_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem13.Click
        'NonEmptyColumnCount
        Dim direct As New StyleInfo
        direct.BackColor = Color.LightBlue

        model = FpSpread1.ActiveSheet.Models.Style
        model.AltRowCount = 3
        model.SetDirectAltRowInfo(1, direct)
        ' The column count is read after the alternating-row style is set, so it reflects that
        ' change.
        ListBox1.Items.Add(model.NonEmptyColumnCount.ToString)
    End Sub

    Private Sub MenuItem14_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem14.Click
        'NonEmptyRowCount
        Dim direct As New StyleInfo
        direct.BackColor = Color.LightBlue

        model = FpSpread1.ActiveSheet.Models.Style
        model.AltRowCount = 3
        model.SetDirectAltRowInfo(1, direct)
        ' The row count is likewise read after the alternating-row style change.
        ListBox1.Items.Add(model.NonEmptyRowCount.ToString)
    End Sub

    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub
End Class
