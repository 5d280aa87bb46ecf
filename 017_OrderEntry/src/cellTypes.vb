' Declares an empty public class whose only member calls the base constructor.
Imports System.Drawing.Imaging
Imports System.Drawing.Drawing2D

Imports FarPoint.Win
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.CellType


Public Class cellTypes

    Public Sub New()
        MyBase.New()
    End Sub

End Class
