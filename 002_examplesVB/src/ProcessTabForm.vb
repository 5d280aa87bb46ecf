' A demo form that lets the user switch how Tab and Shift+Tab behave on the spreadsheet control,
' using two menu items that are kept mutually exclusive. One handler binds both keystrokes in the
' control's WhenAncestorOfFocused input map to moving the active cell with wrap. The other binds
' them to no action, so the spreadsheet no longer moves cells on Tab. Both handlers reset the
' sheet to three rows by three columns. The checked state of MenuItem3 is the shared state that
' the three Enter handlers read to decide whether to announce focus arrival.
Option Strict On
Public Class ProcessTabForm

    Public Sub New()
        MyBase.New()

        '此调用是 Windows 窗体设计器所必需的。
        InitializeComponent()

    End Sub

  ''' <summary>
  ''' Load only fills the explanation text and a prompt. No key mapping is set here, so Tab keeps
  ''' the control's default behavior until a menu item is picked.
  ''' </summary>
  Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
    rtb.Text = _
    "在 Spread6， the default value for the ProcessTab property is False. " & _
    "When the ProcessTab property is set to False, the Tab key moves " & _
    "the focus to the next control on the dialog. " & _
    "When the ProcessTab property is set to True, the user can use " & _
    "the Tab key to move the active cell to the next cell on the right. " & _
    "The active cell is moved from left to right, until the far right cell " & _
    "is reached, then the active cell moves to the first column of the next row. " & _
    "If the user presses Shift+Tab, the active cell moves from right to left, " & _
    "until the far left cell is reached, and the active cell moves to the last column of " & _
    "the previous row.  In Spread for Windows Forms, the default behavior " & _
    "for the Tab key and Shift+Tab keys is to move the active cell within the spreadsheet. " & _
    " To move the focus to the next control on the form, an InputMap is used " & _
    "to mimic the behavior of ProcessTab = False."
    Label1.Text = "选择一个ProcessTab菜单的项。"
  End Sub

  ''' <summary>
  ''' This item is checked and the other unchecked, so only one mode shows as active. The 3x3 grid
  ''' makes wrapping easy to see: Tab from cell (0,2) goes to (1,0).
  ''' </summary>
  Private Sub MenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem2.Click
    MenuItem2.Checked = True
    MenuItem3.Checked = False
    Label1.Text = "使用Tab键或者Shift+Tab键移动焦点单元格."
    FpSpread1.ActiveSheet.ColumnCount = 3
    FpSpread1.ActiveSheet.RowCount = 3

    'Change to default behavior of ProcessTab = True
    FpSpread1.GetInputMap(FarPoint.Win.Spread.InputMapMode.WhenAncestorOfFocused).Put( _
        New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Tab, System.Windows.Forms.Keys.None), _
        FarPoint.Win.Spread.SpreadActions.MoveToNextColumnWrap)
    ' This is the Shift+Tab counterpart, moving left with wrap, so from (1,0) the active cell goes
    ' back to (0,2).
    FpSpread1.GetInputMap(FarPoint.Win.Spread.InputMapMode.WhenAncestorOfFocused).Put( _
        New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Tab, System.Windows.Forms.Keys.Shift), _
        FarPoint.Win.Spread.SpreadActions.MoveToPreviousColumnWrap)
  End Sub

  Private Sub MenuItem3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem3.Click
    MenuItem3.Checked = True
    MenuItem2.Checked = False
    Label1.Text = "使用Tab键或者Shift+Tab键移动焦点到另一个控件"
    FpSpread1.ActiveSheet.ColumnCount = 3
    FpSpread1.ActiveSheet.RowCount = 3

    'Change Tab actions to None, this provides the default behavior
    'for ProcessTab = False.
    FpSpread1.GetInputMap(FarPoint.Win.Spread.InputMapMode.WhenAncestorOfFocused).Put( _
        New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Tab, _
        System.Windows.Forms.Keys.None), FarPoint.Win.Spread.SpreadActions.None)
    ' Shift+Tab must be remapped as well, or it would keep moving cells backward.
    FpSpread1.GetInputMap(FarPoint.Win.Spread.InputMapMode.WhenAncestorOfFocused).Put( _
        New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Tab, _
        System.Windows.Forms.Keys.Shift), FarPoint.Win.Spread.SpreadActions.None)
  End Sub

  ''' <summary>
  ''' A message appears only in the focus-moving mode, so the user sees each control that Tab
  ''' reaches. Before any menu choice neither item is checked, so nothing is shown.
  ''' </summary>
  Private Sub TextBox1_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox1.Enter
    If MenuItem3.Checked Then
      System.Windows.Forms.MessageBox.Show("The TextBox has the focus!!!")
    End If
  End Sub


  Private Sub rtb_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rtb.Enter
    If MenuItem3.Checked Then
      System.Windows.Forms.MessageBox.Show("The RichTextBox has the focus!!!")
    End If
  End Sub

  ''' <summary>
  ''' This uses the same check as the other two Enter handlers, so the spreadsheet also reports when
  ''' focus lands on it.
  ''' </summary>
  Private Sub FpSpread1_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles FpSpread1.Enter
    If MenuItem3.Checked Then
      System.Windows.Forms.MessageBox.Show("The SpreadSheet has the focus!!!")
    End If
  End Sub
End Class
