' Demonstrates the predefined sheet skins on the FpSpread1 control, with menu handlers that call
' shared DefaultSkins members. The listing menus append every skin name to ListBox1 and one copied
' skin's string to ListBox2. Choosing a ListBox1 entry applies that skin and writes the Contains
' and IndexOf results to the two text boxes. Other menus apply one named skin, apply all skins in
' turn, show the skin count, or apply Colorful2 and then offer to reset the whole control, its
' first sheet or its active sheet. The clear menu resets the control and empties both lists, which
' restarts the list positions the selection handler relies on.
Imports FarPoint.Win.Spread

Partial Public Class DefaultSkinsForm

    Public Sub New()
        MyBase.New()

        'Windows 窗体设计器所必需的
        InitializeComponent()

        '在 InitializeComponent() 调用之后添加任何初始化
    End Sub

    Private Sub MenuItem4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem4.Click
        Dim objDefaultSkins As DefaultSkins = New DefaultSkins
        Dim mySkin As SheetSkin
        Dim sa As Object(), strVal As String

        ' ReDim takes an upper bound, so this allocates Count + 1 slots; CopyTo fills slots 0
        ' through Count - 1 and the last slot stays Nothing.
        ReDim sa(DefaultSkins.Count)

        ' Names are appended without clearing, so each use of a listing menu adds another full
        ' batch after the earlier ones.
        For Each mySkin In DefaultSkins.Skins
            ListBox1.Items.Add(mySkin.Name)
        Next


        DefaultSkins.CopyTo(sa, 0)
        ' GetValue(4) reads the fifth copied skin, and Convert.ToString gives its string form for
        ' ListBox2; every listing menu adds this same fifth entry again.
        strVal = Convert.ToString(sa.GetValue(4))
        ListBox2.Items.Add(strVal)

    End Sub

    Private Sub ListBox1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListBox1.SelectedIndexChanged
        Dim objDefaultSkins As DefaultSkins = New DefaultSkins
        Dim mySkin As SheetSkin
        Dim intVal As Integer

        Dim b As Boolean

        ' SelectedIndex is -1 when nothing is selected, for example after the lists are cleared,
        ' and -1 Mod Count stays -1, which would hand GetAt a negative position.
        If ListBox1.SelectedIndex < 0 Then Exit Sub

        ' Each listing menu appends the names in the order of DefaultSkins.Skins, so the list
        ' position, taken modulo the skin count, is the skin index in every appended batch.
        DefaultSkins.GetAt(ListBox1.SelectedIndex Mod DefaultSkins.Count).Apply(FpSpread1)
        ' The body uses only the selected entry and never mySkin, so every pass writes the same
        ' two values to the text boxes.
        For Each mySkin In DefaultSkins.Skins
            ' Find looks the skin up by the selected name, and Contains reports whether that
            ' result belongs to the collection; TextBox1 shows it as True or False.
            b = DefaultSkins.Contains(DefaultSkins.Find(CStr(ListBox1.SelectedItem)))
            ' With 5 skins, list position 7 reaches GetAt(7 Mod 5) = GetAt(2), and TextBox2 shows
            ' the position IndexOf returns for that skin.
            intVal = DefaultSkins.IndexOf(DefaultSkins.GetAt(ListBox1.SelectedIndex Mod DefaultSkins.Count))
            TextBox1.Text = b.ToString
            TextBox2.Text = intVal.ToString

        Next mySkin


    End Sub

    ''' <summary>
    ''' Same listing steps as MenuItem4, so repeated use keeps lengthening both lists.
    ''' </summary>
    Private Sub MenuItem5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem5.Click

        Dim objDefaultSkins As DefaultSkins = New DefaultSkins
        Dim mySkin As SheetSkin
        Dim sa As Object(), strVal As String
        ReDim sa(DefaultSkins.Count)
        For Each mySkin In DefaultSkins.Skins
            ListBox1.Items.Add(mySkin.Name)
        Next


        DefaultSkins.CopyTo(sa, 0)
        strVal = Convert.ToString(sa.GetValue(4))

        ListBox2.Items.Add(strVal)
    End Sub

    ''' <summary>
    ''' Fills the lists like the other listing menus, then asks for a ListBox1 choice, whose Find
    ''' result the selection handler feeds to Contains for TextBox1.
    ''' </summary>
    Private Sub MenuItem6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem6.Click

        Dim objDefaultSkins As DefaultSkins = New DefaultSkins
        Dim mySkin As SheetSkin
        Dim sa As Object(), strVal As String
        ReDim sa(DefaultSkins.Count)
        For Each mySkin In DefaultSkins.Skins
            ListBox1.Items.Add(mySkin.Name)
        Next


        DefaultSkins.CopyTo(sa, 0)
        strVal = Convert.ToString(sa.GetValue(4))
        ListBox2.Items.Add(strVal)
        MessageBox.Show("Select a skin from the first ListBox", "Find", MessageBoxButtons.OK)
    End Sub

    ''' <summary>
    ''' The selection handler uses GetAt with the modulo position to pick the skin it applies.
    ''' </summary>
    Private Sub MenuItem7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem7.Click


        Dim objDefaultSkins As DefaultSkins = New DefaultSkins
        Dim mySkin As SheetSkin
        Dim sa As Object(), strVal As String
        ReDim sa(DefaultSkins.Count)
        For Each mySkin In DefaultSkins.Skins
            ListBox1.Items.Add(mySkin.Name)
        Next


        DefaultSkins.CopyTo(sa, 0)
        strVal = Convert.ToString(sa.GetValue(4))
        ListBox2.Items.Add(strVal)
        MessageBox.Show("Select a skin from the first ListBox", "GetAt", MessageBoxButtons.OK)
    End Sub

    ''' <summary>
    ''' The selection handler writes the IndexOf result for the chosen skin to TextBox2.
    ''' </summary>
    Private Sub MenuItem8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem8.Click

        Dim objDefaultSkins As DefaultSkins = New DefaultSkins
        Dim mySkin As SheetSkin
        Dim sa As Object(), strVal As String
        ReDim sa(DefaultSkins.Count)
        For Each mySkin In DefaultSkins.Skins
            ListBox1.Items.Add(mySkin.Name)
        Next


        DefaultSkins.CopyTo(sa, 0)
        strVal = Convert.ToString(sa.GetValue(4))
        ListBox2.Items.Add(strVal)
        MessageBox.Show("Select a skin from the first ListBox", "IndexOf", MessageBoxButtons.OK)
    End Sub

    ''' <summary>
    ''' Colorful2 is applied first so the reset has a visible change to undo; the dialog asks
    ''' whether to restore the skin, and only Yes resets, here across the whole control.
    ''' </summary>
    Private Sub MenuItem9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem9.Click
        Dim objDefaultSkins As DefaultSkins = New DefaultSkins

        DefaultSkins.Colorful2.Apply(FpSpread1)
        Dim r As DialogResult
        r = MessageBox.Show("是否恢复皮肤??", "恢复", MessageBoxButtons.YesNo)
        If r = DialogResult.Yes Then
            DefaultSkins.Reset(FpSpread1)
        End If
    End Sub

    ''' <summary>
    ''' Same confirmation flow, but the reset targets only the first sheet of the control.
    ''' </summary>
    Private Sub MenuItem10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem10.Click
        Dim objDefaultSkins As DefaultSkins = New DefaultSkins

        DefaultSkins.Colorful2.Apply(FpSpread1)
        Dim r As DialogResult
        r = MessageBox.Show("是否恢复皮肤??", "恢复", MessageBoxButtons.YesNo)
        If r = DialogResult.Yes Then
            DefaultSkins.Reset(FpSpread1.Sheets(0))
        End If
    End Sub

    ''' <summary>
    ''' ActiveSheet is read after the dialog closes, so the reset targets whichever sheet is active
    ''' at that moment.
    ''' </summary>
    Private Sub MenuItem11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem11.Click
        Dim objDefaultSkins As DefaultSkins = New DefaultSkins

        DefaultSkins.Colorful2.Apply(FpSpread1)
        Dim r As DialogResult
        r = MessageBox.Show("是否恢复皮肤??", "恢复", MessageBoxButtons.YesNo)
        If r = DialogResult.Yes Then
            DefaultSkins.Reset(FpSpread1.ActiveSheet)
        End If
    End Sub

    ''' <summary>
    ''' TextBox1 is also written by the selection handler, so this count stays only until the next
    ''' ListBox1 selection.
    ''' </summary>
    Private Sub MenuItem12_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem12.Click

        Dim objDefaultSkins As DefaultSkins = New DefaultSkins
        Dim count As Integer
        count = DefaultSkins.Count
        TextBox1.Text = count.ToString
    End Sub

    ''' <summary>
    ''' Each handler from here down applies one fixed predefined skin to the whole control in the
    ''' same way.
    ''' </summary>
    Private Sub MenuItem14_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem14.Click
        Dim objDefaultSkins As DefaultSkins = New DefaultSkins

        DefaultSkins.Classic1.Apply(FpSpread1)
    End Sub

    Private Sub MenuItem15_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem15.Click
        Dim objDefaultSkins As DefaultSkins = New DefaultSkins
        DefaultSkins.Classic2.Apply(FpSpread1)

    End Sub

    Private Sub MenuItem16_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem16.Click
        Dim objDefaultSkins As DefaultSkins = New DefaultSkins
        DefaultSkins.Colorful1.Apply(FpSpread1)

    End Sub

    Private Sub MenuItem17_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem17.Click
        Dim objDefaultSkins As DefaultSkins = New DefaultSkins
        DefaultSkins.Colorful2.Apply(FpSpread1)

    End Sub

    Private Sub MenuItem18_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem18.Click
        Dim objDefaultSkins As DefaultSkins = New DefaultSkins
        DefaultSkins.Colorful3.Apply(FpSpread1)

    End Sub
    Private Sub MenuItem19_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem19.Click
        Dim objDefaultSkins As DefaultSkins = New DefaultSkins
        DefaultSkins.Colorful4.Apply(FpSpread1)

    End Sub

    Private Sub MenuItem20_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem20.Click
        Dim objDefaultSkins As DefaultSkins = New DefaultSkins
        DefaultSkins.Colorful5.Apply(FpSpread1)

    End Sub

    Private Sub MenuItem21_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem21.Click
        Dim objDefaultSkins As DefaultSkins = New DefaultSkins
        DefaultSkins.Default.Apply(FpSpread1)

    End Sub

    Private Sub MenuItem22_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem22.Click
        Dim objDefaultSkins As DefaultSkins = New DefaultSkins
        DefaultSkins.Professional1.Apply(FpSpread1)

    End Sub

    Private Sub MenuItem23_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem23.Click
        Dim objDefaultSkins As DefaultSkins = New DefaultSkins
        DefaultSkins.Professional2.Apply(FpSpread1)

    End Sub

    Private Sub MenuItem24_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem24.Click
        Dim objDefaultSkins As DefaultSkins = New DefaultSkins
        DefaultSkins.Professional3.Apply(FpSpread1)

    End Sub

    Private Sub MenuItem25_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem25.Click
        Dim objDefaultSkins As DefaultSkins = New DefaultSkins
        DefaultSkins.Simple1.Apply(FpSpread1)

    End Sub

    Private Sub MenuItem26_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem26.Click
        Dim objDefaultSkins As DefaultSkins = New DefaultSkins
        DefaultSkins.Simple2.Apply(FpSpread1)

    End Sub

    Private Sub MenuItem27_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem27.Click
        Dim objDefaultSkins As DefaultSkins = New DefaultSkins
        DefaultSkins.Simple3.Apply(FpSpread1)

    End Sub

    ''' <summary>
    ''' Applies every skin in Skins order back to back, so the last one applied is the one left
    ''' visible.
    ''' </summary>
    Private Sub MenuItem28_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem28.Click
        Dim objDefaultSkins As DefaultSkins = New DefaultSkins
        Dim mySkin As SheetSkin
        For Each mySkin In DefaultSkins.Skins
            mySkin.Apply(FpSpread1)

        Next
    End Sub

    ''' <summary>
    ''' Clearing ListBox1 as well as ListBox2 restarts the batches, so the modulo positions in the
    ''' selection handler again start at the first skin.
    ''' </summary>
    Private Sub MenuItem29_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem29.Click
        FpSpread1.Reset()
        ListBox1.Items.Clear()
        ListBox2.Items.Clear()
    End Sub
End Class
