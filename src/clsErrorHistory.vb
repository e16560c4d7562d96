Option Strict Off
Option Explicit On

''' <summary>
''' Holds the fields of one past error, all public and set by callers.
''' </summary>
Partial Friend Class clsErrorHistory
	
	Public iSeverity As Short
	Public strEventCode As String
	Public strDescription As String
	Public strAddlText As String
	Public iErrorID As Short
	
End Class
