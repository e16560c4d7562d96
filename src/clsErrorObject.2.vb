Option Strict Off
Option Explicit On
''' <summary>
''' SUCCESS and SEVERITY_CRITICAL share the value 0, so a bare code cannot tell them apart.
''' </summary>
Module eoConst

	
	' Standard severity codes.
	Public Const SEVERITY_CRITICAL As Short = 0
	Public Const SEVERITY_EXCLAIMATION As Short = 1
	Public Const SEVERITY_INFORMATION As Short = 2
	Public Const SUCCESS As Short = 0

End Module

Partial Public Class clsErrorObject
    ''' <summary>
    ''' These values match the eoConst severity codes 0 to 2.
    ''' </summary>
    Public Enum eSeverityTypes
        iSeverityError = 0
        iSeverityWarning = 1
        iSeverityInformation = 2
    End Enum
#Region "API Declaration"
    ''' <summary>
    ''' These are ANSI entry points. The returned string must be a buffer at least nSize long,
    ''' because the API writes into it in place.
    ''' </summary>
    Private Declare Function GetPrivateProfileString Lib "kernel32.dll" Alias "GetPrivateProfileStringA" (ByVal lpApplicationName As String, ByVal lpKeyName As String, ByVal lpDefault As String, ByVal lpReturnedString As String, ByVal nSize As Integer, ByVal lpFileName As String) As Integer
    ''' <summary>
    ''' Returns nDefault when the key or file is missing.
    ''' </summary>
    Private Declare Function GetPrivateProfileInt Lib "kernel32" Alias "GetPrivateProfileIntA" (ByVal lpApplicationName As String, ByVal lpKeyName As String, ByVal nDefault As Integer, ByVal lpFilename As String) As Integer
#End Region

    Public Property FunctionNumber() As Short
        Get
            FunctionNumber = mFunctionNumber
        End Get
        Set(ByVal Value As Short)
            mFunctionNumber = Value
        End Set
    End Property
#Region "Property LogMethod"
    ''' <summary>
    ''' Late-bound through AuditLog. If AuditLog is Nothing, both get and set throw.
    ''' </summary>
    Public Property LogMethod() As LogMethods
        Get
            LogMethod = AuditLog.LogMethod
        End Get
        Set(ByVal Value As LogMethods)
            AuditLog.LogMethod = Value
        End Set
    End Property

#End Region

#Region "Begin Properties Collection Code"

    Public ReadOnly Property Properties() As DataTransferInterface.clsProperties
        Get
            Properties = mProperties
        End Get
    End Property
#End Region
	

    Public ReadOnly Property Ready() As Boolean
        Get
            Return gbInitialized
        End Get
    End Property

    ''' <summary>
    ''' These values are passed to AuditLog unchanged.
    ''' </summary>
    Public Enum LogMethods
        tofile = 0
        toDatabase = 1
        ToEmail = 2
    End Enum

	
	' Private variables
	
	

    Public Property FileSection() As String
        Get
            FileSection = mFileSection
        End Get
        Set(ByVal Value As String)
            mFileSection = Value
        End Set
    End Property

    ''' <summary>
    ''' Read-only, so only this class changes mNumber.
    ''' </summary>
    Public ReadOnly Property Number() As Integer
        Get
            Number = mNumber
        End Get
    End Property


    Public Property WarningLevel() As Short
        Get
            WarningLevel = mWarningLevel
        End Get
        Set(ByVal Value As Short)
            mWarningLevel = Value
        End Set
    End Property

    Public Property LastDLLError() As Integer
        Get
            LastDLLError = mLastDLLError
        End Get
        Set(ByVal Value As Integer)
            mLastDLLError = Value
            ' A new DLL error clears bWasLogged, so it counts as not yet logged.
            bWasLogged = False
        End Set
    End Property

    Public Property AppErrorFile() As String
        Get
            AppErrorFile = mAppErrorFile
        End Get
        Set(ByVal Value As String)
            mAppErrorFile = Value
        End Set
    End Property

    Public Sub New()
        MyBase.New()
        ' Setup lives in Class_Initialize_Renamed, which runs on every construction.
        Class_Initialize_Renamed()
    End Sub
End Class
