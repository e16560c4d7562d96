''' <summary>
''' Tests clsErrorObject without showing any UI. Setting Number looks the error up and appends an
''' entry to colErrorHistory. A run-time number is looked up in ErrList.txt. A number of
''' vbObjectError + 512 + n is looked up as n in the AppErrorFile section named by FileSection,
''' whose entries read "n=severity,detail level,command,description,user description". LogError
''' hands a name/value array of the fields to the object held in AuditLog.
''' </summary>
Public Class ErrorObjectTests

    Public Sub New()
        ' The Number setter reads ErrList.txt from the current directory.
        Environment.CurrentDirectory = AppDomain.CurrentDomain.BaseDirectory
    End Sub

    ' Keeps what LogError hands on, as a caller's own audit log would.
    Public Class RecordingLogger
        ''' <summary>
        ''' LogError is expected to copy the object's LogMethod into this field, which the logging
        ''' test asserts.
        ''' </summary>
        Public LogMethod As Integer
        Public Received As Object

        ''' <summary>
        ''' The error object calls this with a two-column array: field names in column 0, values in
        ''' column 1.
        ''' </summary>
        Public Sub Loggit(ByRef vData As Object)
            Received = vData
        End Sub
    End Class

    Private Shared Function AppErrorFile(ByVal strEntries As String) As String
        ' GetTempFileName creates an empty file with a unique name; it is left in place after the
        ' test.
        Dim strFile As String = IO.Path.GetTempFileName()
        ' For example, "7=2,3,,Disk is full" gives the lines [Orders], 7=2,3,,Disk is full,
        ' [FunctionOverride] and Number=ERROR.
        IO.File.WriteAllText(strFile, "[Orders]" & vbLf & strEntries & vbLf & "[FunctionOverride]" & vbLf & "Number=ERROR" & vbLf)
        Return strFile
    End Function

    <Fact>
    Public Sub RunTimeErrorIsLookedUpInErrListAndRecorded()
        Dim objError As New ErrorObject.clsErrorObject
        Assert.True(objError.Ready)

        objError.AddlText = "opening the settings"
        ' AddlText must be set before Number, because the history entry copies it at that point.
        objError.Number = 53

        Assert.Equal(53, objError.Number)
        ' Run-time errors get severity 0 and detail level 1, and their user description is the
        ' same as the description.
        Assert.Equal(CShort(0), objError.Severity)
        Assert.Equal(CShort(1), objError.DetailLevel)
        Assert.Equal("File not found", objError.Description)
        Assert.Equal("File not found", objError.UserDescription)
        Assert.Equal(1, objError.colErrorHistory.Count)
        Dim objHistory As Object = objError.colErrorHistory(1)
        Assert.Equal("53", objHistory.strEventCode)
        Assert.Equal("File not found", objHistory.strDescription)
        Assert.Equal("opening the settings", objHistory.strAddlText)
    End Sub

    <Fact>
    Public Sub ApplicationErrorIsLookedUpInAppErrorFileAndRunsItsScript()
        Dim strMarker As String = IO.Path.Combine(IO.Path.GetTempPath(), Guid.NewGuid().ToString())
        Dim objError As New ErrorObject.clsErrorObject
        ' Severity is 2, detail level 3 and the command is "touch" on a fresh temp path; the
        ' file's later appearance proves that the command ran.
        objError.AppErrorFile = AppErrorFile("7=2,3,touch " & strMarker & ",Disk is full,Please free some space")
        objError.FileSection = "Orders"

        objError.Number = vbObjectError + 512 + 7

        ' The getter strips the vbObjectError + 512 offset, so the number reads back as 7.
        Assert.Equal(7, objError.Number)
        Assert.Equal(CShort(2), objError.Severity)
        Assert.Equal(CShort(3), objError.DetailLevel)
        Assert.Equal("Disk is full", objError.Description)
        Assert.Equal("Please free some space", objError.UserDescription)
        Assert.Equal("Disk is full", objError.colErrorHistory(1).strDescription)
        ' The command may finish after the setter returns, so the test polls every 50 ms for up to
        ' 10 seconds.
        Dim dtEnd As Date = Now.AddSeconds(10)
        While Not IO.File.Exists(strMarker) AndAlso Now < dtEnd
            Threading.Thread.Sleep(50)
        End While
        Assert.True(IO.File.Exists(strMarker))
        IO.File.Delete(strMarker)
    End Sub

    <Fact>
    Public Sub NumberThatNoFileListsKeepsClearedFieldsAndFallsBackToVisualBasicsMessage()
        Dim objError As New ErrorObject.clsErrorObject
        objError.AppErrorFile = AppErrorFile("7=2,3,,Disk is full")
        objError.FileSection = "Orders"

        ' Number 99 has no entry in the section, so Description stays empty while the history
        ' falls back to ErrorToString(99).
        objError.Number = vbObjectError + 512 + 99
        Assert.Equal(99, objError.Number)
        Assert.Equal("", objError.Description)
        Assert.Equal(ErrorToString(99), objError.colErrorHistory(1).strDescription)

        ' This number is in neither list; its Description is still empty, but it is still added to
        ' the history.
        objError.Number = 12345
        Assert.Equal("", objError.Description)
        Assert.Equal(2, objError.colErrorHistory.Count)
    End Sub

    <Fact>
    Public Sub ClearEmptiesTheFieldsAndTheHistory()
        Dim objError As New ErrorObject.clsErrorObject
        objError.AddlText = "saving"
        objError.UserComment = "called the help desk"
        objError.Number = 13

        objError.Clear()

        Assert.Equal(0, objError.Number)
        Assert.Equal("", objError.Description)
        Assert.Equal("", objError.AddlText)
        Assert.Equal("", objError.UserComment)
        Assert.Equal(0, objError.colErrorHistory.Count)
    End Sub

    <Fact>
    Public Sub LogErrorHandsTheFieldsToTheAuditLog()
        Dim objError As New ErrorObject.clsErrorObject
        Dim objLogger As New RecordingLogger
        objError.AuditLog = objLogger
        objError.LogMethod = ErrorObject.clsErrorObject.LogMethods.toDatabase
        objError.AddlText = "printing"
        objError.Number = 11

        objError.LogError()

        Assert.Equal(ErrorObject.clsErrorObject.LogMethods.toDatabase, objError.LogMethod)
        Assert.Equal(CInt(ErrorObject.clsErrorObject.LogMethods.toDatabase), objLogger.LogMethod)
        Assert.True(objError.bWasLogged)
        ' The rows are turned into a dictionary keyed by field name, so the order of the rows does
        ' not matter.
        Dim avData(,) As Object = objLogger.Received
        Dim colFields As New Dictionary(Of String, Object)
        For iRow As Integer = 0 To avData.GetUpperBound(0)
            colFields(avData(iRow, 0)) = avData(iRow, 1)
        Next
        Assert.Equal("Division by zero", colFields("Description"))
        Assert.Equal("printing", colFields("AddlText"))
        Assert.Equal("11", colFields("EventCode"))
    End Sub

    <Fact>
    Public Sub FieldCountCountsTheDelimitedFields()
        Dim objError As New ErrorObject.clsErrorObject
        ' An empty field between two delimiters still counts, and text with no delimiter counts as
        ' one field.
        Assert.Equal(CShort(4), objError.FieldCount("0,1,,text", ","))
        Assert.Equal(CShort(1), objError.FieldCount("text", ","))
    End Sub
End Class
