Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports Microsoft.VisualBasic.Compatibility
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
    '=========================================================
    ' CLASS:
    '   clsErrorObject.cls
    'PURPOSE:
    ' Enterprise Class for Error Handling
    '==========================================================

    Public Sub Clear()

		On Error Resume Next

		If mFunctionNumber Then
			'   deactivate error checking in called environment
		End If

        mNumber = 0
        ' reset values
        Description = ""
        UserDescription = ""
        HelpContext = 0
        HelpFile = ""

        mLastDLLError = 0


        mSource = ""

        ModuleName = ""
        SubName = ""

        Severity = eSeverityTypes.iSeverityError

        EventCode = ""
        AddlText = ""
        EventData = 0
        EventDate = System.DateTime.FromOADate(0)
        EventTime = System.DateTime.FromOADate(0)
        UserComment = ""
        iSeqNumber = IIf(iSeqNumber = 0, 1, 0)
        colErrorHistory = New Collection
    End Sub

    '=================================================================================
    '  FUNCTION NAME: FunctionNumber_PROPERTY GET
    '
    '  DESCRIPTION: retrieves the current function number
    '
    '  PARAMETERS: N/A
    '
    '  RETURNS:
    '==================================================================================
    Public Property FunctionNumber() As Short
        Get
            FunctionNumber = mFunctionNumber
        End Get
        Set(ByVal Value As Short)
            mFunctionNumber = Value
        End Set
    End Property

#Region "Property LogMethod"
	' namespace accessors
    ''' <summary>
    ''' Late-bound through AuditLog. If AuditLog is Nothing, both get and set throw.
    ''' </summary>
	Public Property LogMethod() As LogMethods
		Get
			LogMethod = AuditLog.LogMethod
		End Get
		Set(ByVal Value As clsErrorObject.LogMethods)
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

    '=================================================================================
    '  The error's fields, kept in mProperties so that LogError hands them on
    '==================================================================================
    Public Property Description() As String
        Get
            Description = mProperties.Item("Description")
        End Get
        Set(ByVal Value As String)
            mProperties.Item("Description") = Value
        End Set
    End Property

    Public Property UserDescription() As String
        Get
            UserDescription = mProperties.Item("UserDescription")
        End Get
        Set(ByVal Value As String)
            mProperties.Item("UserDescription") = Value
        End Set
    End Property

    Public Property HelpContext() As Integer
        Get
            HelpContext = mProperties.Item("HelpContext")
        End Get
        Set(ByVal Value As Integer)
            mProperties.Item("HelpContext") = Value
        End Set
    End Property

    Public Property HelpFile() As String
        Get
            HelpFile = mProperties.Item("HelpFile")
        End Get
        Set(ByVal Value As String)
            mProperties.Item("HelpFile") = Value
        End Set
    End Property

    Public Property ModuleName() As String
        Get
            ModuleName = mProperties.Item("ModuleName")
        End Get
        Set(ByVal Value As String)
            mProperties.Item("ModuleName") = Value
        End Set
    End Property

    Public Property SubName() As String
        Get
            SubName = mProperties.Item("SubName")
        End Get
        Set(ByVal Value As String)
            mProperties.Item("SubName") = Value
        End Set
    End Property

    Public Property Severity() As Short
        Get
            Severity = mProperties.Item("Severity")
        End Get
        Set(ByVal Value As Short)
            mProperties.Item("Severity") = Value
        End Set
    End Property

    Public Property DetailLevel() As Short
        Get
            DetailLevel = mProperties.Item("DetailLevel")
        End Get
        Set(ByVal Value As Short)
            mProperties.Item("DetailLevel") = Value
        End Set
    End Property

    Public Property EventCode() As String
        Get
            EventCode = mProperties.Item("EventCode")
        End Get
        Set(ByVal Value As String)
            mProperties.Item("EventCode") = Value
        End Set
    End Property

    Public Property AddlText() As String
        Get
            AddlText = mProperties.Item("AddlText")
        End Get
        Set(ByVal Value As String)
            mProperties.Item("AddlText") = Value
        End Set
    End Property

    Public Property EventData() As Integer
        Get
            EventData = mProperties.Item("EventData")
        End Get
        Set(ByVal Value As Integer)
            mProperties.Item("EventData") = Value
        End Set
    End Property

    Public Property EventDate() As Date
        Get
            EventDate = mProperties.Item("EventDate")
        End Get
        Set(ByVal Value As Date)
            mProperties.Item("EventDate") = Value
        End Set
    End Property

    Public Property EventTime() As Date
        Get
            EventTime = mProperties.Item("EventTime")
        End Get
        Set(ByVal Value As Date)
            mProperties.Item("EventTime") = Value
        End Set
    End Property

    Public Property UserComment() As String
        Get
            UserComment = mProperties.Item("UserComment")
        End Get
        Set(ByVal Value As String)
            mProperties.Item("UserComment") = Value
        End Set
    End Property

#End Region

    '=================================================================================
    '  FUNCTION NAME: isReady_PROPERTY GET
    '
    '  DESCRIPTION: retrieves the current ready state
    '
    '  PARAMETERS: N/A
    '
    '  RETURNS:
    '==================================================================================
    Public ReadOnly Property Ready() As Boolean
        Get
            Ready = gbInitialized
        End Get
    End Property

    Public Property FileSection() As String
        Get
            FileSection = mFileSection
        End Get
        Set(ByVal Value As String)
            mFileSection = Value
        End Set
    End Property

    '=================================================================================
    '  FUNCTION NAME: ErrorNum_PROPERTY GET
    '
    '  DESCRIPTION: retrieves and sets the error number
    '
    '  PARAMETERS: N/A
    '
    '  RETURNS: mnumber - error number
    '==================================================================================
    Public Property Number() As Integer
        Get
            Number = mNumber
        End Get
        Set(ByVal Value As Integer)
            Dim tsError As String = "ERROR"
            Dim liTaskID As Integer
            Dim tsEventCode As String
            Dim tiAction As Short
            Dim tsFuncOverride As String
            Dim bAppError As Boolean
            Dim liNumber As Integer
            Dim eh As clsErrorHistory

            On Error Resume Next


            'Parsing change: this line of code was added to make the abs function work in the VB code testing
            liNumber = Value - &H80040200

            If liNumber > 0 And liNumber < &HFFFF Then
                bAppError = True
            Else
                bAppError = False
                liNumber = Value
            End If

            mNumber = liNumber
            EventCode = CStr(liNumber)

            tiAction = -1

            If Not bAppError Then
                tsError = GetIniString("visualbasic", CStr(mNumber), "ErrList.txt")
                tsFuncOverride = GetIniString("FunctionOverride", "Number", "ErrList.txt")
                tiAction = IIf(tsFuncOverride = "ERROR", -1, Val(tsFuncOverride))
            Else

                If mFileSection <> "" And mAppErrorFile <> "" Then
                    tsError = GetIniString(mFileSection, CStr(mNumber), mAppErrorFile)
                    tsFuncOverride = GetIniString("FunctionOverride", "Number", mAppErrorFile)
                    tiAction = IIf(tsFuncOverride = "ERROR", -1, Val(tsFuncOverride))
                End If
            End If

            ' if Number is not a built-in error, then check here
            If (tsError <> "ERROR") Then

                ' new event codes
                Severity = CShort(fieldx(tsError, fldSEVERITY, ","))
                DetailLevel = fieldx(tsError, fldDETAILLEVEL, ",")
                Description = fieldx(tsError, fldDESCRIPTION, ",")
                UserDescription = fieldx(tsError, fldUSERDESCRIPTION, ",")

                If UserDescription = "ERROR" Then
                    UserDescription = Description
                End If
                tsEventCode = fieldx(tsError, fldSCRIPT, ",")

                If (Len(tsEventCode) > 0) Then

                    If (tsEventCode <> "ERROR") Then
                        liTaskID = Shell(tsEventCode, AppWinStyle.MinimizedFocus, False)
                    End If
                End If
            End If

            bWasLogged = False

            ' Add to history call stack
            eh = New clsErrorHistory

            With eh
                .iSeverity = Severity

                If bAppError Then
                    .strDescription = GetErrorString(mNumber)
                Else
                    .strDescription = Description
                End If
                .strAddlText = AddlText
                .strEventCode = EventCode
                .iErrorID = iSeqNumber
            End With

            colErrorHistory.Add(eh)

            eh = Nothing

        End Set
    End Property

    '=================================================================================
    '  FUNCTION NAME: warn_PROPERTY GET/SET
    '
    '  DESCRIPTION: sets/gets the warning level
    '
    '  PARAMETERS:
    '
    '  RETURNS: mwarning level
    '==================================================================================
    Public Property WarningLevel() As Short
        Get
            WarningLevel = mWarningLevel
        End Get
        Set(ByVal Value As Short)
            mWarningLevel = Value
        End Set
    End Property

    '=================================================================================
    '  FUNCTION NAME: lastdllerror_PROPERTY GET/SET
    '
    '  DESCRIPTION: sets/gets the lastdllerror
    '
    '
    '  RETURNS: LastDLLError - Code of most recent DLL error
    '==================================================================================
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

    '*********************************************************************************
    ' Description:  Pass it a comma delimeted string
    '                     population
    ' Returns    :  delimited field
    '*********************************************************************************
    Private Function fieldx(ByVal ts As String, ByRef field_no As Short, ByRef delimeter As String) As String


        Dim li_start As Short
        Dim li_foundat As Short
        Dim count As Short

        On Error Resume Next


        Dim tempString As String

        ' if this is the FIRST field, then just do the simple thing
        If (field_no = 1) Then

            li_foundat = InStr(ts, delimeter)

            'if no delimters then simply return the string
            If li_foundat Then
                tempString = Trim(Mid(ts, 1, li_foundat - 1))
            Else
                tempString = ts
            End If

        Else

            ' else, if it is any other field other than the first, then...
            li_start = 1
            count = 1

            Do
                li_foundat = InStr(li_start, ts, delimeter)

                If Not (li_foundat = 0) Then
                    count = count + 1
                    li_start = li_foundat + 1
                End If
            Loop Until (count = field_no) Or (li_foundat = 0)

            If (li_foundat = 0) Then
                tempString = "ERROR"
            Else

                li_foundat = InStr(li_start, ts, delimeter)

                ' check for the index at the end of the comma delimeted string
                If (li_foundat = 0) Then
                    tempString = Trim(Mid(ts, li_start))
                Else
                    tempString = Trim(Mid(ts, li_start, li_foundat - li_start))
                End If
            End If
        End If

        'to ensure that we do NOT get the caller using an unitialized variable ie. compiler error
        fieldx = tempString

	End Function

    '***********************************************************************************
    ' Description: Reads a value from the specified .ini file.
    '***********************************************************************************
    Private Function GetIniString(ByVal Section As String, ByVal Item As String, ByVal inifile As String) As String
        Dim rtnvalue As String
        Dim numread As Integer


        On Error Resume Next


        rtnvalue = Space(256)

        numread = GetPrivateProfileString(Section, Item, "ERROR", rtnvalue, 256, inifile)
        rtnvalue = Mid(rtnvalue, 1, numread)

        If rtnvalue = "ERROR" Then
            GetIniString = "ERROR"
        End If

        GetIniString = rtnvalue


	End Function
	
    '***********************************************************************************
    ' Description: The text for an application error number: its description in the
    '              application error file, else Visual Basic's own message.
    '***********************************************************************************
    Private Function GetErrorString(ByVal lNumber As Integer) As String
        Dim tsError As String = "ERROR"

        If mFileSection <> "" And mAppErrorFile <> "" Then
            tsError = GetIniString(mFileSection, CStr(lNumber), mAppErrorFile)
        End If

        If tsError <> "ERROR" Then
            GetErrorString = fieldx(tsError, fldDESCRIPTION, ",")
        Else
            GetErrorString = ErrorToString(lNumber)
        End If
    End Function

    Public Function FieldCount(ByRef sList As String, ByRef delimeter As String) As Short


        Dim li_count, li_found As Short


        On Error Resume Next


        li_count = 1
        li_found = 1
        li_found = InStr(li_found, sList, delimeter)

        While (li_found > 0)
            li_count = li_count + 1
            li_found = InStr(li_found + 1, sList, delimeter)
        End While
        FieldCount = li_count


	End Function
	
    Public Function LogError() As Integer
        Dim vData As Object
        Dim lResult As Integer


        On Error Resume Next


        lResult = DataTransferInterfaceclsPBH_definst.PropBagToVariant(vData, Properties)


        AuditLog.Loggit(vData)
        LogError = IIf(Err.Number <> 0, Err.Number, lResult)
        bWasLogged = (LogError = 0)


    End Function
	
    Public Function MsgBox_Renamed() As Integer

        On Error GoTo CleanupError


        If Not (DetailLevel < WarningLevel) Then

            dlgMessageBox = New frmMsgBox
            dlgMessageBox.ShowMsgBox(Me)

        End If


DoCleanSlate:

        On Error Resume Next


        dlgMessageBox.Close()
        dlgMessageBox = Nothing

        Exit Function

CleanupError:

        MsgBox_Renamed = Err.Number

        Resume DoCleanSlate
    End Function

    Public Sub New()
        MyBase.New()
        ' Setup lives in Class_Initialize_Renamed, which runs on every construction.
        Class_Initialize_Renamed()
    End Sub

    '=================================================================================

    Private Sub Class_Initialize_Renamed()
        mProperties = New DataTransferInterface.clsProperties
        AuditLog = New clsAuditLogStub
        gString = New NET_MultiString.clsMultiString

        ' Clear gives the fields their cleared values and creates colErrorHistory
        Clear()
        DetailLevel = 0

        gbInitialized = True
    End Sub

    Private Sub Class_Terminate_Renamed()
        On Error Resume Next


        'UPGRADE_NOTE: Object AuditLog may not be destroyed until it is garbage collected.
        AuditLog = Nothing

        Dim Item


        For Each Item In colErrorHistory
            'UPGRADE_NOTE: Object Item may not be destroyed until it is garbage collected.
            Item = Nothing
        Next Item

        'UPGRADE_NOTE: Object colErrorHistory may not be destroyed until it is garbage collected.
        colErrorHistory = Nothing
        gString = Nothing
    End Sub

    ''' <summary>
    ''' These values are passed to AuditLog unchanged.
    ''' </summary>
    Public Enum LogMethods
        tofile = 0
        toDatabase = 1
        ToEmail = 2
    End Enum

    ''' <summary>
    ''' These values match the eoConst severity codes 0 to 2.
    ''' </summary>
    Public Enum eSeverityTypes
        iSeverityError = 0
        iSeverityWarning = 1
        iSeverityInformation = 2
    End Enum
	
	' Private variables
	
    Private mProperties As DataTransferInterface.clsProperties
    Private mNumber As Integer
    Private mFunctionNumber As Short
    Private mLastDLLError As Integer
    Private mSource As String
    Private mWarningLevel As Short
	Private dlgMessageBox As frmMsgBox
    Private mAppErrorFile As String
    Private mFileSection As String
    Private mLogDate As Date
	
	Private iSeqNumber As Short
	
	Public colErrorHistory As Collection
	
	Public AuditLog As Object
	
	Public bWasLogged As Boolean
	
	Private Const fldSEVERITY As Short = 1
	Private Const fldDESCRIPTION As Short = 4
	Private Const fldFUNCTIONOVERRIDE As Short = 99
	Private Const fldDETAILLEVEL As Short = 2
	Private Const fldUSERDESCRIPTION As Short = 5
	Private Const fldSCRIPT As Short = 3

    Private m_bLoggerEnabled As Boolean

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

    Const VIPER_EXE As String = "RPS"
	
End Class
