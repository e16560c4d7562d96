Option Strict Off
Option Explicit On

Friend Class clsErrorHistory
	
	Public iSeverity As Short
	Public strEventCode As String
	Public strDescription As String
	Public strAddlText As String
	Public iErrorID As Short
	
End Class
