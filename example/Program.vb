Option Strict Off
Option Explicit On
' Plays the caller of the ErrorObject library: records a run-time error and an application
' error, shows the error dialog and hands the error to the audit log.
Module Program

    Sub Main()
        Dim objError As New ErrorObject.clsErrorObject
        Dim objHistory As Object

        objError.AppErrorFile = "AppErrors.txt"
        objError.FileSection = "Example"

        objError.AddlText = "Reading the settings file"
        objError.Number = 53
        PrintError(objError)

        objError.AddlText = "Saving order 1042"
        objError.Number = vbObjectError + 512 + 1
        PrintError(objError)

        For Each objHistory In objError.colErrorHistory
            Console.WriteLine("History: " & objHistory.strEventCode & ":   " & objHistory.strDescription & " (" & objHistory.strAddlText & ")")
        Next

        objError.MsgBox_Renamed()
        Console.WriteLine("UserComment: " & Trim(objError.UserComment))

        objError.LogError()
    End Sub

    Private Sub PrintError(ByVal objError As ErrorObject.clsErrorObject)
        Console.WriteLine("Number: " & objError.Number & "  Severity: " & objError.Severity & "  Description: " & objError.Description)
    End Sub
End Module
