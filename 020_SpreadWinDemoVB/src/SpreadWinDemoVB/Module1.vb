Imports FarPoint.Win.Spread

Namespace SpreadWinDemoVB
	''' <summary>
	''' Module1 的摘要说明
	''' </summary>
	Public Class Module1
		''' <summary>
		''' One shared PrintInfo, seen by everything that reads Module1.pi.
		''' </summary>
		Public Shared pi As New PrintInfo()
	End Class
End Namespace
