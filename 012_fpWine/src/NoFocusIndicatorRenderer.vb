' Implements the spreadsheet focus indicator renderer with a Paint method that draws nothing, so
' no focus outline is painted around the active cell.
Imports System.Drawing
Imports FarPoint.Win.Spread

Public Class NoFocusIndicatorRenderer
    Implements IFocusIndicatorRenderer
    ' Methods
    Public Sub New()
    End Sub

    Public Sub Paint(ByVal g As Graphics, ByVal x As Integer, ByVal y As Integer, ByVal width As Integer, ByVal height As Integer, ByVal left As Boolean, ByVal top As Boolean, ByVal right As Boolean, ByVal bottom As Boolean) Implements IFocusIndicatorRenderer.Paint
    End Sub
End Class
