' Builds check box cells in the Spread control from menu clicks. Each click handler creates a new
' CheckBoxCellType, sets it up and assigns it to the top-left block of the active sheet, replacing
' the cell type that was there. MenuItem5 and MenuItem6 give the cell a background picture and a
' caption. MenuItem7 to MenuItem12 use custom checked and unchecked images and one text per state,
' and those images are read from disk once through LoadImage and kept in two shared fields.
' MenuItem13 resets the spreadsheet and empties the list box.
Imports FarPoint.Win

Public Class CheckBoxForm

    ''' <summary>
    ''' Stays Nothing until the first handler that needs it calls LoadImage, then holds that one
    ''' Image for every later click.
    ''' </summary>
    Private checkedImage As System.Drawing.Image
    Private uncheckedImage As System.Drawing.Image

    ''' <summary>
    ''' Returns the cached image and reads the file only while the cache is Nothing; ByRef lets it
    ''' store the loaded image back into whichever field was passed. Example: the first MenuItem7
    ''' click loads checked.gif into checkedImage, and a later MenuItem10 click gets that same
    ''' object with no disk read. If FromFile throws, the field stays Nothing, so the next call
    ''' tries the file again.
    ''' </summary>
    Private Function LoadImage(ByRef cached As System.Drawing.Image, ByVal path As String) As System.Drawing.Image
        If cached Is Nothing Then cached = System.Drawing.Image.FromFile(path)
        Return cached
    End Function

    Public Sub New()
        MyBase.New()

        '該呼叫是 Windows.Forms 表單設計工具所必需的。
        InitializeComponent()

        '在 InitializeComponent() 呼叫之後加入任何初始設定
    End Sub

    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub

    Private Sub MenuItem5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem5.Click
        ' A fresh cell type on each click, so nothing carries over from the setup chosen earlier.
        Dim cellType1 As New FarPoint.Win.Spread.CellType.CheckBoxCellType
        ' This image is read from the file on every click, not cached; the relative path is
        ' resolved against the current working directory.
        cellType1.BackgroundImage = New Picture(System.Drawing.Image.FromFile("..\bin\background.gif"))
        cellType1.Caption = "CheckBox"
        ' With ThreeState the cell cycles through checked, unchecked and indeterminate rather than
        ' only two states.
        cellType1.ThreeState = True
        ' Cells(0, 0, 1, 1) spans rows 0 to 1 and columns 0 to 1, so the four top-left cells share
        ' this one cell type object.
        FpSpread1.ActiveSheet.Cells(0, 0, 1, 1).CellType = cellType1
    End Sub

    Private Sub MenuItem6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem6.Click
        ' Same setup as MenuItem5.
        Dim cellType1 As New FarPoint.Win.Spread.CellType.CheckBoxCellType
        cellType1.BackgroundImage = New Picture(System.Drawing.Image.FromFile("..\bin\background.gif"))
        cellType1.Caption = "CheckBox"
        cellType1.ThreeState = True
        FpSpread1.ActiveSheet.Cells(0, 0, 1, 1).CellType = cellType1
    End Sub

    Private Sub MenuItem7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem7.Click
        Dim cellType1 As New FarPoint.Win.Spread.CellType.CheckBoxCellType
        ' Both pictures go through LoadImage, so repeated clicks on any of these handlers share
        ' the two cached images.
        cellType1.Picture(FarPoint.Win.CheckBoxPictureIndex.Checked) = LoadImage(checkedImage, "..\bin\checked.gif")     '將所有checkbox改為自訂的核選/未核選圖示
        cellType1.Picture(FarPoint.Win.CheckBoxPictureIndex.Unchecked) = LoadImage(uncheckedImage, "..\bin\unchecked.gif")

        cellType1.TextAlign = FarPoint.Win.ButtonTextAlign.TextRightPictureLeft         '改為文字靠右
        ' The indeterminate text can only appear because ThreeState is set to True below.
        cellType1.TextFalse = "False"                                '設定三個狀態的文字
        cellType1.TextIndeterminate = "Dunno"
        cellType1.TextTrue = "True"
        cellType1.ThreeState = True
        ' Assigning replaces whatever cell type an earlier menu click put on these four cells.
        FpSpread1.ActiveSheet.Cells(0, 0, 1, 1).CellType = cellType1
    End Sub

    Private Sub MenuItem8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem8.Click
        Dim cellType1 As New FarPoint.Win.Spread.CellType.CheckBoxCellType
        cellType1.Picture(FarPoint.Win.CheckBoxPictureIndex.Checked) = LoadImage(checkedImage, "..\bin\checked.gif")     '將所有checkbox改為自訂的核選/未核選圖示
        cellType1.Picture(FarPoint.Win.CheckBoxPictureIndex.Unchecked) = LoadImage(uncheckedImage, "..\bin\unchecked.gif")

        cellType1.TextAlign = FarPoint.Win.ButtonTextAlign.TextRightPictureLeft         '改為文字靠右
        cellType1.TextFalse = "False"                                '設定三個狀態的文字
        cellType1.TextIndeterminate = "Dunno"
        cellType1.TextTrue = "True"
        cellType1.ThreeState = True
        FpSpread1.ActiveSheet.Cells(0, 0, 1, 1).CellType = cellType1
    End Sub

    Private Sub MenuItem9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem9.Click
        ' Same setup as MenuItem7; the images come from the shared cache.
        Dim cellType1 As New FarPoint.Win.Spread.CellType.CheckBoxCellType
        cellType1.Picture(FarPoint.Win.CheckBoxPictureIndex.Checked) = LoadImage(checkedImage, "..\bin\checked.gif")     '將所有checkbox改為自訂的核選/未核選圖示
        cellType1.Picture(FarPoint.Win.CheckBoxPictureIndex.Unchecked) = LoadImage(uncheckedImage, "..\bin\unchecked.gif")

        cellType1.TextAlign = FarPoint.Win.ButtonTextAlign.TextRightPictureLeft         '改為文字靠右
        cellType1.TextFalse = "False"                                '設定三個狀態的文字
        cellType1.TextIndeterminate = "Dunno"
        cellType1.TextTrue = "True"
        cellType1.ThreeState = True
        FpSpread1.ActiveSheet.Cells(0, 0, 1, 1).CellType = cellType1
    End Sub

    Private Sub MenuItem10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem10.Click
        Dim cellType1 As New FarPoint.Win.Spread.CellType.CheckBoxCellType
        cellType1.Picture(FarPoint.Win.CheckBoxPictureIndex.Checked) = LoadImage(checkedImage, "..\bin\checked.gif")     '將所有checkbox改為自訂的核選/未核選圖示
        cellType1.Picture(FarPoint.Win.CheckBoxPictureIndex.Unchecked) = LoadImage(uncheckedImage, "..\bin\unchecked.gif")

        cellType1.TextAlign = FarPoint.Win.ButtonTextAlign.TextRightPictureLeft         '改為文字靠右
        cellType1.TextFalse = "False"                                '設定三個狀態的文字
        cellType1.TextIndeterminate = "Dunno"
        cellType1.TextTrue = "True"
        cellType1.ThreeState = True
        FpSpread1.ActiveSheet.Cells(0, 0, 1, 1).CellType = cellType1
    End Sub

    Private Sub MenuItem11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem11.Click
        Dim cellType1 As New FarPoint.Win.Spread.CellType.CheckBoxCellType
        cellType1.Picture(FarPoint.Win.CheckBoxPictureIndex.Checked) = LoadImage(checkedImage, "..\bin\checked.gif")     '將所有checkbox改為自訂的核選/未核選圖示
        cellType1.Picture(FarPoint.Win.CheckBoxPictureIndex.Unchecked) = LoadImage(uncheckedImage, "..\bin\unchecked.gif")

        cellType1.TextAlign = FarPoint.Win.ButtonTextAlign.TextRightPictureLeft         '改為文字靠右
        cellType1.TextFalse = "False"                                '設定三個狀態的文字
        cellType1.TextIndeterminate = "Dunno"
        cellType1.TextTrue = "True"
        cellType1.ThreeState = True
        FpSpread1.ActiveSheet.Cells(0, 0, 1, 1).CellType = cellType1
    End Sub

    Private Sub MenuItem12_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem12.Click
        Dim cellType1 As New FarPoint.Win.Spread.CellType.CheckBoxCellType
        cellType1.Picture(FarPoint.Win.CheckBoxPictureIndex.Checked) = LoadImage(checkedImage, "..\bin\checked.gif")     '將所有checkbox改為自訂的核選/未核選圖示
        cellType1.Picture(FarPoint.Win.CheckBoxPictureIndex.Unchecked) = LoadImage(uncheckedImage, "..\bin\unchecked.gif")

        cellType1.TextAlign = FarPoint.Win.ButtonTextAlign.TextRightPictureLeft         '改為文字靠右
        cellType1.TextFalse = "False"                                '設定三個狀態的文字
        cellType1.TextIndeterminate = "Dunno"
        cellType1.TextTrue = "True"
        cellType1.ThreeState = True
        FpSpread1.ActiveSheet.Cells(0, 0, 1, 1).CellType = cellType1
    End Sub

    Private Sub MenuItem13_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem13.Click
        ' Reset returns the sheet to its default state, which drops the cell types the other
        ' handlers assigned. The cached images in the fields are kept for the next click.
        FpSpread1.Reset()
        ListBox1.Items.Clear()
    End Sub
End Class
