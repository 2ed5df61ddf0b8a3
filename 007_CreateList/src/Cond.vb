''' <summary>
''' Plain holder for one list condition; members start as Nothing.
''' </summary>
Public Class Cond
	Public condID As String
	Public condSymbol As String
	Public condValue2 As String
	Public fieldID As String
End Class
