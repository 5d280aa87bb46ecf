' Each menu handler creates a new StyleInfo, sets one property on it and makes it the active
' sheet's default style. It then asks that same object, through IsPropertySet, whether the
' property is set, and appends True or False to the list box. Handlers share nothing but the
' spread control and the list box, so each click replaces the sheet's whole default style and
' drops whatever an earlier click set. The Font and ForeColor handlers take their value from a
' dialog and add no list entry when it is cancelled. The last handler resets the spread and
' empties the list.
Imports FarPoint.Win.Spread

Public Class SheetStylePropertyForm

    '**************************************************
    '*  SheetStyleProperty Sample
    '*
    '*  機能:Visual Basicで、SheetStylePropertyプロパティを使用する方法を
    '*     説明しています。
    '*
    '*  説明:
    '*  1. BackColor, Border, CellType, Editor, Font, ForeColor,
    '*     Formatter, HorizontalAlignment, Locked, Parent, Renderer, 
    '*     VerticalAlignmentプロパティの描画
    '*     メニューで設定されたプロパティ描画
    '**************************************************

    Public Sub New()
        MyBase.New()

        'この呼び出しは Windows フォーム デザイナで必要です。
        InitializeComponent()

    End Sub

    'BackColorプロパティをチェック
    Private Sub MenuItem3_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem3.Click

        'Dim ss As StyleInfoオブジェクトの生成
        Dim ss As StyleInfo = New StyleInfo

        'BackColorプロパティの設定
        ss.BackColor = System.Drawing.Color.LightBlue
        ' IsPropertySet on the next line queries the local ss, not the sheet's DefaultStyle, so
        ' the list entry reflects what was set on this object, whether or not the sheet keeps the
        ' same reference.
        FpSpread1.ActiveSheet.DefaultStyle = ss
        Dim b As Boolean = ss.IsPropertySet(SheetStyleProperty.BackColor)

        'リストボックスに表示する
        ListBox1.Items.Add(b.ToString)

    End Sub

    'Borderプロパティをチェック
    Private Sub MenuItem4_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem4.Click

        'Dim ss As StyleInfoオブジェクトの生成
        Dim ss As StyleInfo = New StyleInfo

        'Borderプロパティの設定
        ss.Border = New FarPoint.Win.BevelBorder(FarPoint.Win.BevelBorderType.Lowered, System.Drawing.Color.LightBlue, System.Drawing.Color.DarkBlue, 2)
        ' Because ss is freshly created and only Border is assigned, the BackColor from a previous
        ' click is no longer part of the sheet's default style.
        FpSpread1.ActiveSheet.DefaultStyle = ss
        Dim b As Boolean = ss.IsPropertySet(SheetStyleProperty.Border)

        'リストボックスに表示する
        ListBox1.Items.Add(b.ToString)

    End Sub

    'CellTypeプロパティをチェック
    Private Sub MenuItem5_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem5.Click

        'Dim ss As StyleInfoオブジェクトの生成
        Dim ss As StyleInfo = New StyleInfo

        'CellTypeプロパティの設定
        Dim checkBox As New CellType.CheckBoxCellType
        ' The same CheckBoxCellType class is used here as the CellType, and in other handlers as
        ' Editor, Formatter and Renderer, so one object kind fills all four roles.
        ss.CellType = checkBox
        FpSpread1.ActiveSheet.DefaultStyle = ss
        Dim b As Boolean = ss.IsPropertySet(SheetStyleProperty.CellType)

        'リストボックスに表示する
        ListBox1.Items.Add(b.ToString)

    End Sub

    'Editorプロパティをチェック
    Private Sub MenuItem6_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem6.Click

        'Dim ss As StyleInfoオブジェクトの生成
        Dim ss As StyleInfo = New StyleInfo

        'Editorプロパティの設定
        Dim checkBox As New CellType.CheckBoxCellType
        ss.Editor = checkBox
        FpSpread1.ActiveSheet.DefaultStyle = ss
        Dim b As Boolean = ss.IsPropertySet(SheetStyleProperty.Editor)

        'リストボックスに表示する
        ListBox1.Items.Add(b.ToString)

    End Sub

    'Fontプロパティをチェック
    Private Sub MenuItem7_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem7.Click

        'Dim ss As StyleInfoオブジェクトの生成
        Dim ss As StyleInfo = New StyleInfo
        Dim Dialog As FontDialog = New FontDialog

        'Fontプロパティの設定
        FpSpread1.ActiveSheet.DefaultStyle = ss
        ' Only OK proceeds; the style is assigned again below so the sheet receives ss after Font
        ' has been set on it.
        If Dialog.ShowDialog() = DialogResult.OK Then
            ss.Font = Dialog.Font
            FpSpread1.ActiveSheet.DefaultStyle = ss
            Dim b As Boolean = ss.IsPropertySet(SheetStyleProperty.Font)

            'リストボックスに表示する
            ListBox1.Items.Add(b.ToString)
        End If

    End Sub

    'ForeColorプロパティをチェック
    Private Sub MenuItem8_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem8.Click

        'Dim ss As StyleInfoオブジェクトの生成
        Dim ss As StyleInfo = New StyleInfo
        Dim Dialog As ColorDialog = New ColorDialog

        'ForeColorプロパティの設定
        FpSpread1.ActiveSheet.DefaultStyle = ss
        ' The ForeColor check and list entry run before the reassignment to the sheet, which is
        ' the reverse of the Font handler; since the check reads ss directly, the order does not
        ' change the reported value.
        If Dialog.ShowDialog() = DialogResult.OK Then
            ss.ForeColor = Dialog.Color
            Dim b As Boolean = ss.IsPropertySet(SheetStyleProperty.ForeColor)

            'リストボックスに表示する
            ListBox1.Items.Add(b.ToString)
            FpSpread1.ActiveSheet.DefaultStyle = ss
        End If

    End Sub

    'Formatterプロパティをチェック
    Private Sub MenuItem9_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem9.Click

        'Dim ss As StyleInfoオブジェクトの生成
        Dim ss As StyleInfo = New StyleInfo

        'Formatterプロパティの設定
        Dim checkBox As New CellType.CheckBoxCellType
        ss.Formatter = checkBox
        FpSpread1.ActiveSheet.DefaultStyle = ss
        Dim b As Boolean = ss.IsPropertySet(SheetStyleProperty.Formatter)

        'リストボックスに表示する
        ListBox1.Items.Add(b.ToString)

    End Sub

    'HorizontalAlignmentプロパティをチェック
    Private Sub MenuItem10_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem10.Click

        'Dim ss As StyleInfoオブジェクトの生成
        Dim ss As StyleInfo = New StyleInfo

        'HorizontalAlignmentプロパティの設定
        ss.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        ' General is assigned explicitly, so the entry shows whether assigning this value marks
        ' the property as set.
        FpSpread1.ActiveSheet.DefaultStyle = ss
        Dim b As Boolean = ss.IsPropertySet(SheetStyleProperty.HorizontalAlignment)

        'リストボックスに表示する
        ListBox1.Items.Add(b.ToString)

    End Sub

    'Lockedプロパティをチェック
    Private Sub MenuItem11_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem11.Click

        'Dim ss As StyleInfoオブジェクトの生成
        Dim ss As StyleInfo = New StyleInfo

        'Lockedプロパティの設定
        ss.Locked = False
        FpSpread1.ActiveSheet.DefaultStyle = ss
        Dim b As Boolean = ss.IsPropertySet(SheetStyleProperty.Locked)

        'リストボックスに表示する
        ListBox1.Items.Add(b.ToString)

    End Sub

    'Parentプロパティをチェック
    Private Sub MenuItem12_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem12.Click

        'Dim ss As StyleInfoオブジェクトの生成
        Dim ss As StyleInfo = New StyleInfo

        'Parentプロパティの設定
        ss.Parent = "Parent"
        ' Parent takes a name string here rather than a style object; the check reports only
        ' whether the property was assigned.
        FpSpread1.ActiveSheet.DefaultStyle = ss
        Dim b As Boolean = ss.IsPropertySet(SheetStyleProperty.Parent)

        'リストボックスに表示する
        ListBox1.Items.Add(b.ToString)

    End Sub

    'Rendererプロパティをチェック
    Private Sub MenuItem13_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem13.Click

        'Dim ss As StyleInfoオブジェクトの生成
        Dim ss As StyleInfo = New StyleInfo

        'Rendererプロパティの設定
        Dim checkBox As New CellType.CheckBoxCellType
        ss.Renderer = checkBox
        FpSpread1.ActiveSheet.DefaultStyle = ss
        Dim b As Boolean = ss.IsPropertySet(SheetStyleProperty.Renderer)

        'リストボックスに表示する
        ListBox1.Items.Add(b.ToString)

    End Sub

    'VerticalAlignmentプロパティをチェック
    Private Sub MenuItem14_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem14.Click

        'Dim ss As StyleInfoオブジェクトの生成
        Dim ss As StyleInfo = New StyleInfo

        'VerticalAlignmentプロパティの設定
        ss.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        ' As with HorizontalAlignment, an explicit General assignment is what the check reports
        ' on.
        FpSpread1.ActiveSheet.DefaultStyle = ss
        Dim b As Boolean = ss.IsPropertySet(SheetStyleProperty.VerticalAlignment)

        'リストボックスに表示する
        ListBox1.Items.Add(b.ToString)

    End Sub

    'SheetStyleProperty例復元
    Private Sub MenuItem15_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem15.Click

        'データクリア
        FpSpread1.Reset()
        ' Clearing the list together with the spread reset means later clicks start a fresh list
        ' of results.
        ListBox1.Items.Clear()

    End Sub


End Class
