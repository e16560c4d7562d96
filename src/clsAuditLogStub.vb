Option Strict Off
Option Explicit On

<System.Runtime.InteropServices.ProgId("clsAuditLogStub_NET.clsAuditLogStub")> Public Class clsAuditLogStub
	
	
	Private m_LogMethod As clsErrorObject.LogMethods
	
	
	Public Property LogMethod() As clsErrorObject.LogMethods
		Get
			LogMethod = m_LogMethod
		End Get
		Set(ByVal Value As clsErrorObject.LogMethods)
			m_LogMethod = Value
		End Set
	End Property
	
	Public Sub Loggit(ByRef vData As Object)
		
		
	End Sub
End Class
