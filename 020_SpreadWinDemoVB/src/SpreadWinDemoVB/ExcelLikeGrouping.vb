' Loads an aged-receivable workbook from an embedded resource into the spread control when the
' form opens, then outlines it with nested row groups and one column group. AddOutlines adds or
' removes one fixed set of ranges, so its two branches must stay in step. The two buttons walk the
' outline to expand or collapse row groups at every level and column groups at level 1.
Imports FarPoint.Win.Spread.Model
Imports FarPoint.Win
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.CellType
Imports FarPoint.CalcEngine
Imports FarPoint.Win.Spread.Design

Namespace SpreadWinDemoVB
Partial Public Class ExcelLikeGrouping
Inherits System.Windows.Forms.Form

Public Sub New()
    InitializeComponent()
End Sub

Private Sub New_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
    GetData()
    AddOutlines(True)
End Sub

Public Sub GetData()
    Using FpFile As System.IO.Stream = System.Reflection.Assembly.GetExecutingAssembly.GetManifestResourceStream("SpreadWinDemoVB.agedReceivable.xml")
    ' If the resource name does not match, the stream is Nothing and the sheet keeps its designed
    ' content, but AddOutlines still runs afterwards.
    If (Not FpFile Is Nothing) Then
        fpSpread1.Open(FpFile)
    End If
    End Using
End Sub

Public Sub AddOutlines(ByVal group As Boolean)
    If group Then
        ' Arguments are start, count and row flag: this groups columns 0 to 3, while (0, 8, True)
        ' spans rows 0 to 7 and (0, 5, True) rows 0 to 4 nested inside it, giving a second outline
        ' level.
        fpSpread1.ActiveSheet.AddRangeGroup(0, 4, False)
        fpSpread1.ActiveSheet.AddRangeGroup(0, 8, True)
        fpSpread1.ActiveSheet.AddRangeGroup(0, 5, True)
        fpSpread1.ActiveSheet.AddRangeGroup(9, 5, True)
        fpSpread1.ActiveSheet.AddRangeGroup(9, 3, True)
        fpSpread1.ActiveSheet.AddRangeGroup(15, 8, True)
        fpSpread1.ActiveSheet.AddRangeGroup(15, 6, True)
        fpSpread1.ActiveSheet.AddRangeGroup(24, 14, True)
        fpSpread1.ActiveSheet.AddRangeGroup(24, 12, True)
        fpSpread1.ActiveSheet.AddRangeGroup(39, 3, True)
    Else
        ' Each call mirrors one AddRangeGroup above with the same start, count and orientation.
        fpSpread1.ActiveSheet.RemoveRangeGroup(0, 4, False)
        fpSpread1.ActiveSheet.RemoveRangeGroup(0, 8, True)
        fpSpread1.ActiveSheet.RemoveRangeGroup(0, 5, True)
        fpSpread1.ActiveSheet.RemoveRangeGroup(9, 5, True)
        fpSpread1.ActiveSheet.RemoveRangeGroup(9, 3, True)
        fpSpread1.ActiveSheet.RemoveRangeGroup(15, 8, True)
        fpSpread1.ActiveSheet.RemoveRangeGroup(15, 6, True)
        fpSpread1.ActiveSheet.RemoveRangeGroup(24, 14, True)
        fpSpread1.ActiveSheet.RemoveRangeGroup(24, 12, True)
        fpSpread1.ActiveSheet.RemoveRangeGroup(39, 3, True)
    End If
End Sub

Private Sub button1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles button1.Click
    Dim i As Integer
    ' Levels run from 1 to the deepest, so inner groups such as rows 0 to 4 are expanded along
    ' with their outer ones.
    For i = 1 To fpSpread1.ActiveSheet.GetRangeGroupLevels(True)
        Dim mGroupInfo As RangeGroupInfo() = fpSpread1.ActiveSheet.GetRangeGroupInfo(i, True)
        Dim iGroupInfo As RangeGroupInfo
        For Each iGroupInfo In mGroupInfo
            fpSpread1.ActiveSheet.ExpandRangeGroup(iGroupInfo, True, True)
        Next
    Next
    ' Only level 1 is read for columns, which holds the single column group.
    i = 1
    Dim is_RowGroupInfo As RangeGroupInfo
    Dim mGroupInfoU As RangeGroupInfo() = fpSpread1.ActiveSheet.GetRangeGroupInfo(i, False)
    For Each is_RowGroupInfo In mGroupInfoU
        fpSpread1.ActiveSheet.ExpandRangeGroup(is_RowGroupInfo, False, True)
    Next
End Sub

Private Sub button2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles button2.Click
    Dim i As Integer
    For i = 1 To fpSpread1.ActiveSheet.GetRangeGroupLevels(True)
        Dim mGroupInfo As RangeGroupInfo() = fpSpread1.ActiveSheet.GetRangeGroupInfo(i, True)
        Dim iGroupInfo As RangeGroupInfo
        For Each iGroupInfo In mGroupInfo
            ' False as the third argument collapses rather than expands.
            fpSpread1.ActiveSheet.ExpandRangeGroup(iGroupInfo, True, False)
        Next
    Next
    i = 1
    Dim is_RowGroupInfo As RangeGroupInfo
    Dim mGroupInfoU As RangeGroupInfo() = fpSpread1.ActiveSheet.GetRangeGroupInfo(i, False)
    For Each is_RowGroupInfo In mGroupInfoU
        fpSpread1.ActiveSheet.ExpandRangeGroup(is_RowGroupInfo, False, False)
    Next
End Sub
End Class
End Namespace
