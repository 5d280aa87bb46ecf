' Windows form that demonstrates custom spreadsheet functions. Each demo menu handler registers
' function definitions with the active sheet's data model through ICustomFunctionSupport and
' writes a formula that calls them. It then reads back, lists or removes the registrations. The
' reset handler clears the sheet and both output controls, and the nested FunctionInfo subclasses
' supply the name, argument limits and Evaluate logic behind each formula.
Imports FarPoint.Win
Imports FarPoint.CalcEngine
Public Class ICFSForm

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
    End Sub

    ''' <summary>
    ''' Clears the spread, the label and the list box so the next demo starts from blank output.
    ''' </summary>
    Private Sub MenuItem4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem4.Click
        FpSpread1.Reset()
        Label1.Text = ""
        ListBox1.Items.Clear()
    End Sub

    Private Sub MenuItem3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem3.Click
        ' The function is registered before SetFormula so that the name CUBE resolves when the
        ' formula is set. With argument 4 the cell at row 1, column 1 evaluates to 4*4*4 = 64.
        Dim cs As FarPoint.Win.Spread.Model.ICustomFunctionSupport = FpSpread1.ActiveSheet.Models.Data
        cs.AddCustomFunction(New CubeFunctionInfo)
        FpSpread1.ActiveSheet.SetFormula(1, 1, "CUBE(4)")
    End Sub

    Private Sub MenuItem5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem5.Click
        Dim cs As FarPoint.Win.Spread.Model.ICustomFunctionSupport = FpSpread1.ActiveSheet.Models.Data
        cs.AddCustomFunction(New CubeFunctionInfo)
        FpSpread1.ActiveSheet.SetFormula(1, 1, "CUBE(4)")
        ' The lookup uses the same name that CubeFunctionInfo.Name returns, so fi.Name shows CUBE.
        Dim fi As FunctionInfo = cs.GetCustomFunction("CUBE")
        Label1.Text = "The name of the custom function is " & fi.Name
    End Sub

    Private Sub MenuItem6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem6.Click
        Dim cs As FarPoint.Win.Spread.Model.ICustomFunctionSupport = FpSpread1.ActiveSheet.Models.Data
        cs.AddCustomFunction(New CubeFunctionInfo)
        cs.AddCustomFunction(New MultiFunc)
        FpSpread1.ActiveSheet.SetFormula(1, 1, "CUBE(4)")
        FpSpread1.ActiveSheet.SetFormula(2, 2, "MULTI(10)")
        ' Each MoveNext result (True or False) and the Current item that follows it are converted
        ' to strings. This puts four entries in the list box for the two registered functions.
        Dim enu As System.Collections.IEnumerator = cs.GetCustomFunctionEnumerator
        ListBox1.Items.AddRange(New Object() {enu.MoveNext().ToString(), enu.Current.ToString(), enu.MoveNext().ToString(), enu.Current.ToString()})
    End Sub

    Private Sub MenuItem7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem7.Click
        Dim cs As FarPoint.Win.Spread.Model.ICustomFunctionSupport = FpSpread1.ActiveSheet.Models.Data
        cs.AddCustomFunction(New CubeFunctionInfo)
        FpSpread1.ActiveSheet.SetFormula(1, 1, "CUBE(4)")
        ' Only a Yes answer removes CUBE. On No the registration and the computed value stay in
        ' place.
        Dim d As DialogResult = MessageBox.Show("是否移除自定义公式?", "移除自定义公式", MessageBoxButtons.YesNo)
        If d = Windows.Forms.DialogResult.Yes Then
            cs = FpSpread1.ActiveSheet.Models.Data
            cs.RemoveCustomFunction("CUBE")
            ' Recalculating makes cells that already hold CUBE results re-evaluate now that the
            ' function is no longer registered.
            FpSpread1.ActiveSheet.RecalculateAll()
        End If
    End Sub

    Public Class CubeFunctionInfo
        Inherits FunctionInfo
        Public Overrides ReadOnly Property Name() As String
            Get
                Return "CUBE"
            End Get
        End Property
        Public Overrides ReadOnly Property MinArgs() As Integer
            Get
                Return 1
            End Get
        End Property
        Public Overrides ReadOnly Property MaxArgs() As Integer
            Get
                Return 1
            End Get
        End Property
        Public Overrides Function Evaluate(ByVal args() As Object) As Object
            Dim d As Double = CalcConvert.ToDouble(args(0))
            Return d * d * d
        End Function
    End Class

    ''' <summary>
    ''' Has the same one-argument limits as CUBE but returns the square, so MULTI(10) gives 100.
    ''' </summary>
    Public Class MultiFunc
        Inherits FunctionInfo
        Public Overrides ReadOnly Property Name() As String
            Get
                Return "MULTI"
            End Get
        End Property
        Public Overrides ReadOnly Property MinArgs() As Integer
            Get
                Return 1
            End Get
        End Property
        Public Overrides ReadOnly Property MaxArgs() As Integer
            Get
                Return 1
            End Get
        End Property
        Public Overrides Function Evaluate(ByVal args() As Object) As Object
            Dim d As Double = CalcConvert.ToDouble(args(0))
            Return d * d
        End Function
    End Class


End Class
