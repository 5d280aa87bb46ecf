Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.CellType

Public Class IRendererForm
	Inherits System.Windows.Forms.Form

	Public Sub New()
		MyBase.New()

		InitializeComponent()
	End Sub

    ''' <summary>
    ''' Shared by every renderer instance; it only supplies the caption text.
    ''' </summary>
    Private Shared ck As CheckBox = New CheckBox()
    Public Class myRenderer
        Implements IRenderer

        Private Shared ReadOnly cellFont As New Font("MS Sans Serif", 10)

        'Methods
        Public Function GetPreferredSize(ByVal g As Graphics, ByVal s As Size, ByVal appr As Appearance, ByVal value As Object, ByVal zoom As Single) As Size Implements IRenderer.GetPreferredSize
            ' The incoming size is ignored, so every cell asks for 50 by 50.
            s = New Size(50, 50)
            Return s
        End Function

        Public Sub PaintCell(ByVal g As Graphics, ByVal r As Rectangle, ByVal appr As Appearance, ByVal Value As Object, ByVal issel As Boolean, ByVal islocked As Boolean, ByVal zoom As Single) Implements IRenderer.PaintCell
            ' Forced to Checked on each paint, so the drawn text is always "Checked" whatever
            ' Value holds.
            ck.CheckState = CheckState.Checked
            Dim strValue As String = CType(ck.CheckState, CheckState).ToString
            appr.BackColor = Color.Red
            appr.ForeColor = Color.Yellow
            appr.Font = cellFont
            Dim brush As brush = New SolidBrush(appr.BackColor)
            Dim brush2 As brush = New SolidBrush(appr.ForeColor)
            g.FillRectangle(brush, r)
            g.DrawString(strValue, appr.Font, brush2, r.X, r.Y)
            brush.Dispose()

            brush2.Dispose()
        End Sub

        Public Function CanBeOverflown() As Boolean Implements IRenderer.CanBeOverflown
            Return True
        End Function

 
        Public Function CanOverflow() As Boolean Implements IRenderer.CanOverflow
            Return True
        End Function
    End Class

    Private Sub MenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem1.Click
        ' Only cell (0,0) uses this renderer, and each click assigns a new instance.
        FpSpread1.ActiveSheet.Cells(0, 0).Renderer = New myRenderer
    End Sub

End Class
