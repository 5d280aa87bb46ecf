' Keeps only the rows of a Spread sheet whose cell text begins with an uppercase "D", for use as
' an entry in a column's filter list. The sheet is supplied through the constructor or the
' SheetView property, and ShowInDropDown and Filter both read cells through it, so it must be set
' before either runs. Both methods use IsFilteredIn as their test. Serialize and Deserialize store
' nothing and report success.
Imports FarPoint.Win.Spread
Imports System.Xml
Namespace SpreadWinDemoVB
    Public Class BeginsWithFilter
        Inherits BaseFilterItem
        Dim sv As SheetView = Nothing

        Public Sub New()

        End Sub
        Public Sub New(ByVal sheetView As SheetView)
            sv = sheetView
        End Sub
        Public Overrides ReadOnly Property DisplayName() As String
            Get
                Return "Begins With 'D'"
            End Get
        End Property
        Public Overrides WriteOnly Property SheetView() As FarPoint.Win.Spread.SheetView
            Set(ByVal value As FarPoint.Win.Spread.SheetView)
                sv = value
            End Set
        End Property
        Public Function IsFilteredIn(ByVal value As String) As Boolean
            ' StartsWith here is case-sensitive, so "Denmark" passes and "denmark" fails, while
            ' Nothing fails without a call.
            If (value IsNot Nothing) AndAlso value.StartsWith("D") Then
                Return True
            End If
            Return False
        End Function
        Public Overrides Function ShowInDropDown(ByVal columnIndex As Integer, ByVal filteredInRowList() As Integer) As Boolean
            ' When no row list is passed, the item is offered without checking any cells.
            If filteredInRowList Is Nothing Then
                Return True
            End If

            Dim i As Integer
            Dim index As Integer
            Dim value As String

            ' The item is offered once any listed row qualifies, and empty cells are skipped; for
            ' example, listed rows {0, 4} holding "Brazil" and "Denmark" return True at row 4.
            For i = 0 To filteredInRowList.Length - 1
                index = filteredInRowList(i)
                value = sv.GetText(index, columnIndex)
                If (value IsNot Nothing) AndAlso value.Length > 0 Then
                    If Me.IsFilteredIn(value) Then
                        Return True
                    End If
                End If
            Next
            Return False
        End Function
        Public Overrides Function Filter(ByVal columnIndex As Integer) As Integer()
            Dim arrayList As New ArrayList
            Dim excludedRows() As Integer = Nothing
            Dim i As Integer
            Dim value As String
            ' Every row of the sheet is scanned, not just the rows currently shown.
            For i = 0 To sv.RowCount - 1
                value = sv.GetText(i, columnIndex)
                If Me.IsFilteredIn(value) Then
                    arrayList.Add(i)
                End If
            Next i
            ' With no matches the result stays Nothing rather than an empty array; matches in rows
            ' 1 and 5 give {1, 5}.
            If arrayList.Count > 0 Then
                ReDim excludedRows(arrayList.Count - 1)
                arrayList.CopyTo(excludedRows)
                arrayList.Clear()
            End If
            Return excludedRows
        End Function
        ''' <summary>
        ''' The filter holds no setting beyond its fixed letter, so there is nothing to write or
        ''' read.
        ''' </summary>
        Public Overrides Function Serialize(ByVal w As XmlTextWriter) As Boolean
            Return True
        End Function

        Public Overrides Function Deserialize(ByVal r As XmlNodeReader) As Boolean
            Return True
        End Function
    End Class
End Namespace
