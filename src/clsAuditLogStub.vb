Option Strict Off
Option Explicit On
''' <summary>
''' Keeps the log method chosen by a caller; nothing here checks the value.
''' </summary>
<System.Runtime.InteropServices.ProgId("clsAuditLogStub_NET.clsAuditLogStub")> Partial Public Class clsAuditLogStub
	
	
	Private m_LogMethod As clsErrorObject.LogMethods
	
	
	Public Property LogMethod() As clsErrorObject.LogMethods
		Get
			'getting the property retrieves the value stored in the private variable
			LogMethod = m_LogMethod
		End Get
		Set(ByVal Value As clsErrorObject.LogMethods)
			'setting the property stores the value in the private class variable
			m_LogMethod = Value
		End Set
	End Property
	
	''' <summary>
	''' The body is empty, so calls return without writing anything.
	''' </summary>
	Public Sub Loggit(ByRef vData As Object)
		
		
	End Sub
End Class
