' Defines a calc-engine function named TB that takes exactly four arguments, a total and three
' charge amounts, and returns a weighted sum of them.
Imports FarPoint.CalcEngine

Public Class TBFunctionInfo
    Inherits FunctionInfo

    Public Overrides ReadOnly Property Name() As String
        Get
            Return "TB"
        End Get
    End Property

    Public Overrides ReadOnly Property MinArgs() As Integer
        Get
            Return 4
        End Get
    End Property

    Public Overrides ReadOnly Property MaxArgs() As Integer
        Get
            Return 4
        End Get
    End Property

    Public Overrides Function Evaluate(ByVal args() As Object) As Object
        Dim total As Double = CalcConvert.ToDouble(args(0))
        Dim pChargeAmount1 As Double = CalcConvert.ToDouble(args(1))
        Dim pChargeAmount2 As Double = CalcConvert.ToDouble(args(2))
        Dim pChargeAmount3 As Double = CalcConvert.ToDouble(args(3))
        Dim financed As Double

        ' The remainder (total minus all charges) counts once, and the charges count 2, 3 and 4
        ' times. For example, total 100 with charges 10, 20 and 30 gives 20+60+120+40 = 240.
        financed = pChargeAmount3 * 4 + pChargeAmount2 * 3 + pChargeAmount1 * 2 + (total - pChargeAmount3 - pChargeAmount2 - pChargeAmount1)
        Return financed
    End Function
End Class
