' Shows three uses of the active sheet's data model through IExpressionSupport: storing a
' hand-built expression tree in a cell, setting a text formula over two values, and switching to
' R1C1 references. A fourth item resets the spread and clears the label. The handlers write to the
' same cells in column A, so running them in sequence overwrites earlier results unless the spread
' is reset first.
Imports FarPoint.Win.Spread.Model

Public Class ExpressionForm

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
    End Sub

    Private Sub MenuItem4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem4.Click

        FpSpread1.Reset()
        Label1.Text = ""

    End Sub

    Private Sub MenuItem3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem3.Click

        'Get/SetExpression
        Dim boundExpr As FarPoint.CalcEngine.Expression = New FarPoint.CalcEngine.DoubleExpression(1)
        Dim boundExpr2 As FarPoint.CalcEngine.Expression = New FarPoint.CalcEngine.DoubleExpression(2)
        ' Builds the tree for 1 + 2 directly from two DoubleExpression leaves, with no formula
        ' text to parse.
        Dim formula As FarPoint.CalcEngine.Expression = New FarPoint.CalcEngine.BinaryOperatorExpression(FarPoint.CalcEngine.BinaryOperatorInfo.AddOperator, boundExpr, boundExpr2)
        Dim expr As IExpressionSupport = FpSpread1.ActiveSheet.Models.Data
        expr.SetExpression(0, 0, formula)
        ' Reads the expression back from the same cell.
        Label1.Text = "表达式类型为 " & expr.GetExpression(0, 0).ToString()

    End Sub

    Private Sub MenuItem5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem5.Click

        'Get/SetFormula
        Dim expr As IExpressionSupport = FpSpread1.ActiveSheet.Models.Data
        FpSpread1.ActiveSheet.SetValue(0, 0, 5)
        FpSpread1.ActiveSheet.SetValue(1, 0, 5)
        ' A1 and A2 are rows 0 and 1 of column 0, both set to 5 above, so row 2 evaluates to 10.
        expr.SetFormula(2, 0, "Sum(A1, A2)")
        Label1.Text = "公式为 " & expr.GetFormula(2, 0).ToString()

    End Sub

    Private Sub MenuItem7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem7.Click

        'ReferenceStyle
        Dim expr As IExpressionSupport = FpSpread1.ActiveSheet.Models.Data
        FpSpread1.ActiveSheet.SetValue(0, 0, 5)
        FpSpread1.ActiveSheet.SetValue(1, 0, 5)
        ' Set before SetFormula so that R1C1 and R2C1 are read as row/column references, which are
        ' cells (0,0) and (1,0).
        expr.ReferenceStyle = ReferenceStyle.R1C1
        expr.SetFormula(2, 0, "Sum(R1C1, R2C1)")
        Label1.Text = "引用格式为 " & expr.ReferenceStyle.ToString()

    End Sub

End Class
