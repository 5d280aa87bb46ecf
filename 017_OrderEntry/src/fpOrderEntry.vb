' Works as an MDI parent form that acts as a navigation shell. Each toolbar handler closes the
' open child forms and opens one maximized child: a FindCust form for the four order and customer
' actions, or a report or welcome form for the others. It then sets the description label and the
' lbSpacer image index and highlights the pressed button. The four search actions differ only in
' the OrderAction value they store before FindCust is built, and each child gets this form through
' its constructor. lastbtn is the shared state that moves the highlight from one button to the
' next.
Option Strict On
Public Class fpOrderEntry

#Region " Vars And Props "
  ''' <summary>
  ''' Holds the currently highlighted button so ButtonClicked can restore its colour; it stays
  ''' Nothing until the first highlight.
  ''' </summary>
  Private lastbtn As Button = Nothing
  Public Enum enumSearchType
    FindOrder = 1
    EnterOrder = 2
    EditOrder = 3
    EditCust = 4
    AddCust = 5
  End Enum

  ''' <summary>
  ''' Each search handler assigns OrderAction before calling ShowFindCustform, so the value is
  ''' already set when FindCust is constructed with this form.
  ''' </summary>
  Property OrderAction() As enumSearchType
  ''' <summary>
  ''' CustomerID and OrderNumber both start at -1, and nothing in this form assigns them.
  ''' </summary>
  Property CustomerID() As Integer = -1
  Property OrderNumber() As Integer = -1
  Property fmrBackColor() As Color = Color.White
  Property ssHeaderBackColor() As Color = Color.FromArgb(241, 245, 214)
  Property ssHeaderForeColor() As Color = Color.Sienna

#End Region

  Public Sub New()
    MyBase.New()

    'This call is required by the Windows Form Designer.
    InitializeComponent()

  End Sub

#Region " Find and Edit Orders Button Events "

  Private Sub btnEnterOrder_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEnterOrder.Click
    Me.OrderAction = enumSearchType.EnterOrder
    Me.ShowFindCustform()
    ' Image indexes 0 to 3 go with the four search actions, and index 4 is shared by receivables,
    ' reports and home.
    Me.lbSpacer.ImageIndex = 0
    ' SetDescLabel must run after ShowFindCustform, because CloseOpenChildrenForms inside it
    ' overwrites lbFrmDesc with the welcome text.
    Me.SetDescLabel("输入订单 . . .")
    Me.ButtonClicked(True, Me.btnEnterOrder)
  End Sub

  Private Sub btnFindOrder_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFindOrder.Click
    Me.OrderAction = enumSearchType.FindOrder
    Me.ShowFindCustform()
    Me.lbSpacer.ImageIndex = 1
    Me.SetDescLabel("查找订单 . . .")
    Me.ButtonClicked(True, Me.btnFindOrder)
  End Sub

  Private Sub btnEditOrder_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEditOrder.Click
    Me.OrderAction = enumSearchType.EditOrder
    Me.ShowFindCustform()
    Me.lbSpacer.ImageIndex = 2
    Me.SetDescLabel("编辑订单 . . .")
    Me.ButtonClicked(True, Me.btnEditOrder)
  End Sub

  Private Sub btnEditCust_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEditCust.Click
    Me.OrderAction = enumSearchType.EditCust
    Me.ShowFindCustform()
    Me.lbSpacer.ImageIndex = 3
    Me.SetDescLabel("添加/编辑客户 . . .")
    Me.ButtonClicked(True, Me.btnEditCust)
  End Sub

  Private Sub btnReceivables_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnReceivables.Click
    Me.CloseOpenChildrenForms()
    Me.SetDescLabel("分期收入报表 . . .")
    Dim frmRS As New Form1(Me)
    frmRS.MdiParent = Me
    frmRS.WindowState = FormWindowState.Maximized
    frmRS.Show()
    frmRS.BringToFront()
    Me.lbSpacer.ImageIndex = 4
    Me.ButtonClicked(True, btnReceivables)
  End Sub

  Private Sub btnReports_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnReports.Click
    Me.CloseOpenChildrenForms()
    Me.SetDescLabel("报表 . . .")
    Dim frmRP As New reportsProducts(Me)
    frmRP.MdiParent = Me
    frmRP.WindowState = FormWindowState.Maximized
    frmRP.Show()
    frmRP.BringToFront()
    Me.lbSpacer.ImageIndex = 4
    Me.ButtonClicked(True, btnReports)
  End Sub

  Private Sub btnHome_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnHome.Click
    Me.CloseOpenChildrenForms()
    Me.SetDescLabel("欢迎 . . .")
    Dim frmAbt As New fpAbout(Me)
    frmAbt.MdiParent = Me
    frmAbt.WindowState = FormWindowState.Maximized
    frmAbt.Show()
    frmAbt.BringToFront()
    Me.lbSpacer.ImageIndex = 4
    Me.ButtonClicked(True, btnHome)
  End Sub

  ''' <summary>
  ''' The previous button is always reset first. For example, clicking Find and then Edit turns Find
  ''' back to Control and paints Edit Wheat. With ssstate False, btn is reset but lastbtn keeps
  ''' pointing at the earlier button.
  ''' </summary>
  Public Sub ButtonClicked(ByVal ssstate As Boolean, ByVal btn As Button)
    If Not IsNothing(Me.lastbtn) Then Me.lastbtn.BackColor = SystemColors.Control
    If ssstate = True Then
      btn.BackColor = Color.Wheat
      Me.lastbtn = btn
    Else
      btn.BackColor = SystemColors.Control
    End If
  End Sub

  Public Sub ShowFindCustform()
    Me.CloseOpenChildrenForms()
    Dim frmFC As New FindCust(Me)
    frmFC.MdiParent = Me
    frmFC.WindowState = FormWindowState.Maximized
    frmFC.Show()
    frmFC.BringToFront()
  End Sub

  ''' <summary>
  ''' Loops over the array returned by MdiChildren; with no children open, the loop runs 0 To -1 and
  ''' does nothing.
  ''' </summary>
  Public Sub CloseOpenChildrenForms()
    Me.lbFrmDesc.Text = "欢迎!"
    Dim chldfrms As Form()
    Dim i As Integer
    Dim varr As Object() = Me.MdiChildren
    chldfrms = Me.MdiChildren
    For i = 0 To chldfrms.Length - 1
      chldfrms(i).Close()
    Next
  End Sub

  Public Sub SetDescLabel(ByVal labelDescription As String)
    Me.lbFrmDesc.Text = labelDescription
  End Sub

#End Region

  Private Sub MenuItem2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem2.Click
    Me.Dispose()
  End Sub

    ''' <summary>
    ''' Opens the same welcome child as Home at startup, but leaves the label and button highlight
    ''' unchanged.
    ''' </summary>
    Private Sub fpOrderEntry_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim frmAbt As New fpAbout(Me)
        frmAbt.MdiParent = Me
        frmAbt.WindowState = FormWindowState.Maximized
        frmAbt.Show()
        frmAbt.BringToFront()

    End Sub
End Class
