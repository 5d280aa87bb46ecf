''' <summary>
''' Shows different Enter-key behaviours in a FarPoint Spread grid by rebinding the Return key in
''' two of the grid's input maps. One map is used while a cell is being edited and the other while
''' the grid itself has focus. Each menu handler writes one SpreadActions value into both maps,
''' replacing the binding from any earlier click, so the last click wins. It then sets Label1 to
''' describe the matching Spread6 EditEnterAction value. The Load handler shrinks the sheet to 3 by
''' 3 so that the moves that wrap can be seen quickly.
''' </summary>
Public Class EditEnterActionForm

    ''' <summary>
    ''' InitializeComponent creates FpSpread1, the labels and the menu items that every handler
    ''' uses, so nothing may touch them before this call.
    ''' </summary>
    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    ''' <summary>
    ''' The None option makes Return toggle edit mode on the same cell. While editing, Return only
    ''' ends the edit. While not editing, Return starts editing again, so the active cell never
    ''' moves.
    ''' </summary>
    Private Sub MenuItem2_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem2.Click
        Label1.Text = "在 Spread6， EditEnterAction = 0 (None)。活动单元格不会改变。"
        ' The WhenAncestorOfFocused map applies while the cell editor holds focus, so this binding
        ' decides what Return does right after typing.
        Dim Map As FarPoint.Win.Spread.InputMap = FpSpread1.GetInputMap(FarPoint.Win.Spread.InputMapMode.WhenAncestorOfFocused)
        Map.Put(New FarPoint.Win.Spread.Keystroke(Keys.Return, Keys.None), FarPoint.Win.Spread.SpreadActions.StopEditing)
        ' The WhenFocused map applies when the grid itself has focus and no cell is being edited.
        ' Both maps need a binding, or Return would act differently depending on the edit state.
        Map = FpSpread1.GetInputMap(FarPoint.Win.Spread.InputMapMode.WhenFocused)
        Map.Put(New FarPoint.Win.Spread.Keystroke(Keys.Return, Keys.None), FarPoint.Win.Spread.SpreadActions.StartEditing)

    End Sub

    ''' <summary>
    ''' Binding MoveToPreviousRow in both maps makes Return move the active cell up one row, whether
    ''' or not a cell is being edited.
    ''' </summary>
    Private Sub MenuItem3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem3.Click
        Dim Map As FarPoint.Win.Spread.InputMap = FpSpread1.GetInputMap(FarPoint.Win.Spread.InputMapMode.WhenAncestorOfFocused)
        Map.Put(New FarPoint.Win.Spread.Keystroke(Keys.Return, Keys.None), FarPoint.Win.Spread.SpreadActions.MoveToPreviousRow)
        Map = FpSpread1.GetInputMap(FarPoint.Win.Spread.InputMapMode.WhenFocused)
        Map.Put(New FarPoint.Win.Spread.Keystroke(Keys.Return, Keys.None), FarPoint.Win.Spread.SpreadActions.MoveToPreviousRow)
        Label1.Text = "在 Spread6， EditEnterAction = 1 (Up)。活动单元格向上移。"

    End Sub

    ''' <summary>
    ''' Same pattern as the Up option, but Return moves the active cell one row down.
    ''' </summary>
    Private Sub MenuItem4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem4.Click
        Dim Map As FarPoint.Win.Spread.InputMap = FpSpread1.GetInputMap(FarPoint.Win.Spread.InputMapMode.WhenAncestorOfFocused)
        Map.Put(New FarPoint.Win.Spread.Keystroke(Keys.Return, Keys.None), FarPoint.Win.Spread.SpreadActions.MoveToNextRow)
        Map = FpSpread1.GetInputMap(FarPoint.Win.Spread.InputMapMode.WhenFocused)
        Map.Put(New FarPoint.Win.Spread.Keystroke(Keys.Return, Keys.None), FarPoint.Win.Spread.SpreadActions.MoveToNextRow)
        Label1.Text = "在 Spread6， EditEnterAction = 2 (Down)。活动单元格向下移。"

    End Sub

    ''' <summary>
    ''' Return moves one column left in both focus states.
    ''' </summary>
    Private Sub MenuItem5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem5.Click
        Dim Map As FarPoint.Win.Spread.InputMap = FpSpread1.GetInputMap(FarPoint.Win.Spread.InputMapMode.WhenAncestorOfFocused)
        Map.Put(New FarPoint.Win.Spread.Keystroke(Keys.Return, Keys.None), FarPoint.Win.Spread.SpreadActions.MoveToPreviousColumn)
        Map = FpSpread1.GetInputMap(FarPoint.Win.Spread.InputMapMode.WhenFocused)
        Map.Put(New FarPoint.Win.Spread.Keystroke(Keys.Return, Keys.None), FarPoint.Win.Spread.SpreadActions.MoveToPreviousColumn)
        Label1.Text = "在 Spread6， EditEnterAction = 3 (Left)。活动单元格向左移。"

    End Sub

    ''' <summary>
    ''' Return moves one column right in both focus states.
    ''' </summary>
    Private Sub MenuItem6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem6.Click
        Dim Map As FarPoint.Win.Spread.InputMap = FpSpread1.GetInputMap(FarPoint.Win.Spread.InputMapMode.WhenAncestorOfFocused)
        Map.Put(New FarPoint.Win.Spread.Keystroke(Keys.Return, Keys.None), FarPoint.Win.Spread.SpreadActions.MoveToNextColumn)
        Map = FpSpread1.GetInputMap(FarPoint.Win.Spread.InputMapMode.WhenFocused)
        Map.Put(New FarPoint.Win.Spread.Keystroke(Keys.Return, Keys.None), FarPoint.Win.Spread.SpreadActions.MoveToNextColumn)
        Label1.Text = "在 Spread6， EditEnterAction = 4 (Right)。活动单元格向右移。"

    End Sub
    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Label2.Text = "点击 EditEnterAction 的菜单项，然后让一个单元格进入编辑模式，并单击回车键，活动单元格将会移动。"
        ' A 3 by 3 sheet keeps the wrap examples short. With Next, Return from row 0, column 2
        ' lands on row 1, column 0.
        FpSpread1.ActiveSheet.ColumnCount = 3
        FpSpread1.ActiveSheet.RowCount = 3

    End Sub


    ''' <summary>
    ''' MoveToNextColumnWrap moves left to right and then on to the next row. In the 3 by 3 sheet,
    ''' Return from row 2, column 1 goes to row 2, column 2.
    ''' </summary>
    Private Sub MenuItem7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem7.Click
        Dim Map As FarPoint.Win.Spread.InputMap = FpSpread1.GetInputMap(FarPoint.Win.Spread.InputMapMode.WhenAncestorOfFocused)
        Map.Put(New FarPoint.Win.Spread.Keystroke(Keys.Return, Keys.None), FarPoint.Win.Spread.SpreadActions.MoveToNextColumnWrap)
        Map = FpSpread1.GetInputMap(FarPoint.Win.Spread.InputMapMode.WhenFocused)
        Map.Put(New FarPoint.Win.Spread.Keystroke(Keys.Return, Keys.None), FarPoint.Win.Spread.SpreadActions.MoveToNextColumnWrap)
        Label1.Text = "在 Spread6， EditEnterAction = 5 (Next)。下一个单元格变成活动单元格(移动顺序为从左到右，从上到下。)"


    End Sub

    Private Sub MenuItem8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem8.Click
        ' Placing the active cell at row 2, column 2, the last cell of the 3 by 3 sheet, lets the
        ' backward walk run through the whole sheet: (2,2), then (2,1), then (2,0), then (1,2).
        ' This index only exists if Load has already set the size.
        FpSpread1.ActiveSheet.SetActiveCell(2, 2)
        Dim Map As FarPoint.Win.Spread.InputMap = FpSpread1.GetInputMap(FarPoint.Win.Spread.InputMapMode.WhenAncestorOfFocused)
        Map.Put(New FarPoint.Win.Spread.Keystroke(Keys.Return, Keys.None), FarPoint.Win.Spread.SpreadActions.MoveToPreviousColumnWrap)
        Map = FpSpread1.GetInputMap(FarPoint.Win.Spread.InputMapMode.WhenFocused)
        Map.Put(New FarPoint.Win.Spread.Keystroke(Keys.Return, Keys.None), FarPoint.Win.Spread.SpreadActions.MoveToPreviousColumnWrap)
        Label1.Text = "在 Spread6， EditEnterAction = 6 (Previous)。前一个单元格变成活动单元格(移动顺序为从右到左，从下到上。)"

    End Sub

    ''' <summary>
    ''' Installs the same two bindings as the None option, so Return keeps the current cell active;
    ''' only the label text differs.
    ''' </summary>
    Private Sub MenuItem9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem9.Click
        Dim Map As New FarPoint.Win.Spread.InputMap
        Map = FpSpread1.GetInputMap(FarPoint.Win.Spread.InputMapMode.WhenAncestorOfFocused)
        Map.Put(New FarPoint.Win.Spread.Keystroke(Keys.Return, Keys.None), FarPoint.Win.Spread.SpreadActions.StopEditing)
        Map = FpSpread1.GetInputMap(FarPoint.Win.Spread.InputMapMode.WhenFocused)
        Map.Put(New FarPoint.Win.Spread.Keystroke(Keys.Return, Keys.None), FarPoint.Win.Spread.SpreadActions.StartEditing)
        Label1.Text = "在 Spread6， EditEnterAction = 7 (Same)。当前单元格保持为活动单元格。"


    End Sub

    ''' <summary>
    ''' MoveToNextRowFirstColumn jumps down one row and back to column 0. For example, Return from
    ''' row 0, column 2 lands on row 1, column 0.
    ''' </summary>
    Private Sub MenuItem10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem10.Click
        Dim Map As New FarPoint.Win.Spread.InputMap
        Map = FpSpread1.GetInputMap(FarPoint.Win.Spread.InputMapMode.WhenAncestorOfFocused)
        Map.Put(New FarPoint.Win.Spread.Keystroke(Keys.Return, Keys.None), FarPoint.Win.Spread.SpreadActions.MoveToNextRowFirstColumn)
        Map = FpSpread1.GetInputMap(FarPoint.Win.Spread.InputMapMode.WhenFocused)
        Map.Put(New FarPoint.Win.Spread.Keystroke(Keys.Return, Keys.None), FarPoint.Win.Spread.SpreadActions.MoveToNextRowFirstColumn)

        Label1.Text = "在 Spread6， EditEnterAction = 8 (NextRow)。活动单元格移动到下一行的第一列。"

    End Sub
End Class
