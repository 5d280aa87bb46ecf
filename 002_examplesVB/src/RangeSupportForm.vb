Imports FarPoint.Win.Spread.Model
Imports FarPoint.Win.Spread.CellType

Public Class RangeSupportForm
	Inherits System.Windows.Forms.Form

	Public Sub New()
		MyBase.New()

		InitializeComponent()
	End Sub

    Private Sub MenuItem3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem3.Click
        ' The data model is converted to IRangeSupport implicitly, so a model that does not
        ' implement it throws InvalidCastException here.
        Dim mymodel As IRangeSupport = FpSpread1.ActiveSheet.Models.Data
        ' Shrinking to 2 by 2 first makes every run start from the same grid, so repeated clicks
        ' do not keep growing it.
        FpSpread1.ActiveSheet.ColumnCount = 2
        FpSpread1.ActiveSheet.RowCount = 2
        Dim sResult As DialogResult = MessageBox.Show("是否添加行和列?", "添加行和列", MessageBoxButtons.YesNo)
        If sResult = DialogResult.Yes Then
            mymodel.AddColumns(1, 3)
            mymodel.AddRows(1, 3)
        End If
    End Sub

    Private Sub MenuItem4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem4.Click
        ' Reset returns the control to its defaults, undoing what the other menu actions did.
        FpSpread1.Reset()
        Label1.Text = ""
    End Sub

    Private Sub MenuItem5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem5.Click
        Dim randomnumber As New Random
        Dim r As Integer
        Dim c As Integer

        ' Fills 51 rows by 4 columns with values 1 to 199, more than the cleared block, so kept
        ' values show beside cleared ones.
        For r = 0 To 50
            For c = 0 To 3
                FpSpread1.ActiveSheet.SetValue(r, c, randomnumber.Next(1, 200).ToString)
            Next c
        Next r
        Dim mymodel As IRangeSupport = FpSpread1.ActiveSheet.Models.Data
        Dim sResult As DialogResult = MessageBox.Show("是否清除数据?", "清除", MessageBoxButtons.YesNo)
        If sResult = DialogResult.Yes Then
            mymodel.Clear(0, 0, 10, 2)
        End If
    End Sub

    Private Sub MenuItem6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem6.Click
        Dim randomnumber As New Random
        Dim r As Integer
        Dim c As Integer

        ' Only rows and columns 0 to 2 get values, leaving row 4 empty as a visible target.
        For r = 0 To 2
            For c = 0 To 2
                FpSpread1.ActiveSheet.SetValue(r, c, randomnumber.Next(1, 200).ToString)
            Next c
        Next r
        Dim mymodel As IRangeSupport = FpSpread1.ActiveSheet.Models.Data
        Dim sResult As DialogResult = MessageBox.Show("是否拷贝数据?", "拷贝", MessageBoxButtons.YesNo)
        If sResult = DialogResult.Yes Then
            mymodel.Copy(0, 0, 4, 0, 2, 2)
        End If
    End Sub

    Private Sub MenuItem7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem7.Click
        Dim randomnumber As New Random
        Dim r As Integer
        Dim c As Integer

        ' Same fill as Copy, so both actions start from comparable data.
        For r = 0 To 2
            For c = 0 To 2
                FpSpread1.ActiveSheet.SetValue(r, c, randomnumber.Next(1, 200).ToString)
            Next c
        Next r
        Dim mymodel As IRangeSupport = FpSpread1.ActiveSheet.Models.Data
        Dim sResult As DialogResult = MessageBox.Show("是否移动数据?", "移动", MessageBoxButtons.YesNo)
        If sResult = DialogResult.Yes Then
            mymodel.Move(0, 0, 4, 0, 2, 2)
        End If
    End Sub

    Private Sub MenuItem8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem8.Click
        Dim mymodel As IRangeSupport = FpSpread1.ActiveSheet.Models.Data
        Dim sResult As DialogResult = MessageBox.Show("是否移除行和列?", "移除行和列", MessageBoxButtons.YesNo)
        If sResult = DialogResult.Yes Then
            mymodel.RemoveColumns(3, 496)
            mymodel.RemoveRows(3, 496)
        End If
    End Sub

    Private Sub MenuItem9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem9.Click
        Dim randomnumber As New Random
        Dim r As Integer
        Dim c As Integer

        ' The 5 by 5 fill covers both 2 by 2 blocks at (0,0) and (2,2), so both sides of the swap
        ' hold values.
        For r = 0 To 4
            For c = 0 To 4
                FpSpread1.ActiveSheet.SetValue(r, c, randomnumber.Next(1, 200).ToString)
            Next c
        Next r
        Dim mymodel As IRangeSupport = FpSpread1.ActiveSheet.Models.Data
        Dim sResult As DialogResult = MessageBox.Show("是否交换数据?", "交换", MessageBoxButtons.YesNo)
        If sResult = DialogResult.Yes Then
            mymodel.Swap(0, 0, 2, 2, 2, 2)
        End If
    End Sub

End Class
