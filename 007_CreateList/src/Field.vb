''' <summary>
''' Plain holder for one list field; members start as Nothing.
''' </summary>
Public Class Field
	Public fieldID As String
	Public tableFieldName As String
	Public listFieldName As String
	Public tableName As String
	Public fieldSQL As String
	Public fieldType As String
	Public typeID As String
End Class
