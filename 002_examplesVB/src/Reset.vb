' Resets one chosen property of the first named style on the calling form's active spreadsheet
' sheet to its default, then logs the resulting value in that form's list box. StartPage must run
' before the button is clicked, because the click handler works through the form it stores. After
' one reset, cell (0,0) is repainted and the dialog closes itself.
Imports FarPoint.Win.Spread

Public Class Reset
    Inherits System.Windows.Forms.Form
#Region "Windows 窗体设计器生成的代码 "

    Public Sub New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Set only by StartPage; the click handler reads and changes this form's spreadsheet and list
    ''' box.
    ''' </summary>
    Dim oldform As RNSPForm

    Public Sub StartPage(ByVal form As RNSPForm)
        oldform = form
        Show()
        Me.BringToFront()
        ' Places the dialog at the left edge of the primary screen's working area, 200 pixels
        ' below its top; a working area starting at (0,0) gives (0,200).
        Me.Location = New Point(Screen.PrimaryScreen.WorkingArea.X, Screen.PrimaryScreen.WorkingArea.Y + 200)
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' With no item chosen, nothing is reset and the dialog stays open.
        If ListBox1.SelectedItem Is Nothing Then
            Return
        End If
        Dim prop As String = ListBox1.SelectedItem.ToString()
        ' The selected text must match a case name exactly; any other text resets nothing, yet the
        ' cell is still invalidated and the dialog still closes.
        Select Case prop
            Case "BackColor"
                oldform.FpSpread1.ActiveSheet.NamedStyles(0).ResetProperty(SheetStyleProperty.BackColor)
                ' The property is read back after the reset, so the list shows the default now in
                ' effect.
                oldform.ListBox1.Items.Add(oldform.FpSpread1.ActiveSheet.NamedStyles(0).BackColor.ToString())
            Case "Border"
                oldform.FpSpread1.ActiveSheet.NamedStyles(0).ResetProperty(SheetStyleProperty.Border)
                ' For these properties a fixed text is logged rather than the value read back.
                oldform.ListBox1.Items.Add("Null")
            Case "CellType"
                oldform.FpSpread1.ActiveSheet.NamedStyles(0).ResetProperty(SheetStyleProperty.CellType)
                oldform.ListBox1.Items.Add("Null")
            Case "Editor"
                oldform.FpSpread1.ActiveSheet.NamedStyles(0).ResetProperty(SheetStyleProperty.Editor)
                oldform.ListBox1.Items.Add("Null")
            Case "Font"
                oldform.FpSpread1.ActiveSheet.NamedStyles(0).ResetProperty(SheetStyleProperty.Font)
                oldform.ListBox1.Items.Add("Default Font")
            Case "ForeColor"
                oldform.FpSpread1.ActiveSheet.NamedStyles(0).ResetProperty(SheetStyleProperty.ForeColor)
                oldform.ListBox1.Items.Add(oldform.FpSpread1.ActiveSheet.NamedStyles(0).ForeColor.ToString())
            Case "Formatter"
                oldform.FpSpread1.ActiveSheet.NamedStyles(0).ResetProperty(SheetStyleProperty.Formatter)
                oldform.ListBox1.Items.Add("Null")
            Case "HorizontalAlignment"
                oldform.FpSpread1.ActiveSheet.NamedStyles(0).ResetProperty(SheetStyleProperty.HorizontalAlignment)
                oldform.ListBox1.Items.Add(oldform.FpSpread1.ActiveSheet.NamedStyles(0).HorizontalAlignment)
            Case "Locked"
                oldform.FpSpread1.ActiveSheet.NamedStyles(0).ResetProperty(SheetStyleProperty.Locked)
                oldform.ListBox1.Items.Add(oldform.FpSpread1.ActiveSheet.NamedStyles(0).Locked.ToString())
            Case "Parent"
                oldform.FpSpread1.ActiveSheet.NamedStyles(0).ResetProperty(SheetStyleProperty.Parent)
                oldform.ListBox1.Items.Add(oldform.FpSpread1.ActiveSheet.NamedStyles(0).Parent.ToString())
            Case "Renderer"
                oldform.FpSpread1.ActiveSheet.NamedStyles(0).ResetProperty(SheetStyleProperty.Renderer)
                oldform.ListBox1.Items.Add("Null")
            Case "VerticalAlignment"
                oldform.FpSpread1.ActiveSheet.NamedStyles(0).ResetProperty(SheetStyleProperty.VerticalAlignment)
                oldform.ListBox1.Items.Add(oldform.FpSpread1.ActiveSheet.NamedStyles(0).VerticalAlignment)
        End Select
        ' Forces cell (0,0) to repaint so the reset style shows at once.
        oldform.FpSpread1.ActiveSheet.Cells(0, 0).Invalidate()
        Me.Close()
    End Sub


#End Region
End Class
