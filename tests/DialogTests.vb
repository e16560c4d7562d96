''' <summary>
''' Drives the modal error dialog from a timer. ShowAndDrive starts a 250 ms timer and then calls
''' MsgBox_Renamed, which blocks until the dialog closes. While it blocks, the modal message loop
''' keeps delivering Tick, and each tick runs the next step; the steps read controls and post button
''' clicks through Click. FindForm finds forms by name, and TwoErrors supplies an object with two
''' history entries. A failure caught in a tick is kept and rethrown once the dialog has returned.
''' </summary>
Public Class DialogTests

    Public Sub New()
        ' The Number setter reads ErrList.txt from the current directory.
        Environment.CurrentDirectory = AppDomain.CurrentDomain.BaseDirectory
    End Sub

    ''' <summary>
    ''' Only a visible form is returned, so a form that has been hidden counts as closed and yields
    ''' Nothing.
    ''' </summary>
    Private Shared Function FindForm(ByVal strName As String) As Form
        For Each frm As Form In Application.OpenForms
            If frm.Name = strName AndAlso frm.Visible Then Return frm
        Next
        Return Nothing
    End Function

    ' Posted, since a click may open another modal form.
    Private Shared Sub Click(ByVal strForm As String, ByVal strButton As String)
        Dim frm As Form = FindForm(strForm)
        ' If no such form is open, frm is Nothing and this line throws; the Catch in ShowAndDrive
        ' turns that into a test failure.
        frm.BeginInvoke(New Action(Sub() CType(frm.Controls(strButton), Button).PerformClick()))
    End Sub

    ' Shows the error dialog and runs one step a timer tick on the forms that it opens. A step
    ' that fails hides what is still open, so the test ends and reports the failure.
    Private Shared Sub ShowAndDrive(ByVal objError As ErrorObject.clsErrorObject, ByVal ParamArray steps() As Action)
        Dim iStep As Integer
        Dim exFailure As Exception = Nothing
        ' The Tick handler runs on the test thread, inside whichever modal loop is running at the
        ' time.
        Dim tmr As New Timer With {.Interval = 250}
        AddHandler tmr.Tick, Sub()
                                 Try
                                     ' Once every step has run, another tick means a form is still
                                     ' up. With no steps at all, the first tick fails if any
                                     ' dialog opened.
                                     If iStep >= steps.Length Then Throw New Exception("the dialog is still open")
                                     steps(iStep)()
                                     ' The index advances only after a step succeeds, so a failing
                                     ' step is not retried.
                                     iStep += 1
                                 Catch ex As Exception
                                     tmr.Stop()
                                     exFailure = ex
                                     ' ToList copies the collection so that hiding forms cannot
                                     ' change it mid-loop. Reverse hides the newest forms first,
                                     ' and hiding each one ends its ShowDialog, so MsgBox_Renamed
                                     ' can return.
                                     For Each frm As Form In Application.OpenForms.Cast(Of Form).Reverse().ToList()
                                         frm.Hide()
                                     Next
                                 End Try
                             End Sub
        tmr.Start()
        objError.MsgBox_Renamed()
        ' Stops any further tick from firing once the dialog has returned.
        tmr.Stop()
        ' Rethrowing on the test's own thread is what makes the test runner report the failure.
        If exFailure IsNot Nothing Then Throw exFailure
    End Sub

    Private Shared Function TwoErrors() As ErrorObject.clsErrorObject
        TwoErrors = New ErrorObject.clsErrorObject
        TwoErrors.Number = 53
        ' AddlText is set only after error 53 is recorded, so only the entry for error 13 carries
        ' it.
        TwoErrors.AddlText = "saving order 1042"
        TwoErrors.Number = 13
    End Function

    <Fact>
    Public Sub MessageShowsTheLastErrorWithItsTextAndOkClosesIt()
        Dim strMessage As String = Nothing
        Dim strCaption As String = Nothing
        ' This form plays the caller's window, and the test checks that it is enabled again once
        ' the dialog has closed.
        Dim frmCaller As New Form
        frmCaller.Show()

        ShowAndDrive(TwoErrors(),
                     Sub()
                         strMessage = FindForm("frmMsgBox").Controls("Label1").Text
                         strCaption = FindForm("frmMsgBox").Text
                         Click("frmMsgBox", "cmdOk")
                     End Sub)

        ' The message is "code:   description", then a blank line, then the additional text.
        Assert.Equal("13:   Type mismatch" & vbCrLf & vbCrLf & "saving order 1042", strMessage)
        Assert.Equal("Error", strCaption)
        Assert.Null(FindForm("frmMsgBox"))
        Assert.True(frmCaller.Enabled)
        frmCaller.Close()
    End Sub

    <Fact>
    Public Sub DetailsListsTheHistoryNewestFirst()
        Dim strDetails As String = Nothing

        ShowAndDrive(TwoErrors(),
                     Sub() Click("frmMsgBox", "cmdDetails"),
                     Sub()
                         strDetails = FindForm("frmDetails").Controls("txtDetails").Text
                         Click("frmDetails", "cmdOk")
                     End Sub,
                     Sub() Click("frmMsgBox", "cmdOk"))

        ' Each history entry is preceded by a blank line, the newest comes first, and a blank line
        ' closes the list.
        Assert.Equal(vbCrLf & vbCrLf & "13:   Type mismatch" & vbCrLf & vbCrLf & "53:   File not found" & vbCrLf & vbCrLf, strDetails)
    End Sub

    <Fact>
    Public Sub CommentsOkStoresTheCommentAndCancelLeavesIt()
        Dim objError As ErrorObject.clsErrorObject = TwoErrors()

        ShowAndDrive(objError,
                     Sub() Click("frmMsgBox", "cmdComments"),
                     Sub()
                         FindForm("frmUserComments").Controls("txtComments").Text = "customer called"
                         Click("frmUserComments", "cmdOk")
                     End Sub,
                     Sub() Click("frmMsgBox", "cmdComments"),
                     Sub()
                         FindForm("frmUserComments").Controls("txtComments").Text = "never mind"
                         Click("frmUserComments", "cmdCancel")
                     End Sub,
                     Sub() Click("frmMsgBox", "cmdOk"))

        ' The second comment, "never mind", was cancelled, so only the first one is kept.
        Assert.Equal("customer called", Trim(objError.UserComment))
    End Sub

    <Fact>
    Public Sub NoDialogWhenDetailLevelIsBelowWarningLevel()
        Dim objError As ErrorObject.clsErrorObject = TwoErrors()
        ' Going by the test's name, this level is above the error's detail level, so no dialog
        ' should appear.
        objError.WarningLevel = 2

        ' A dialog that opened would still be open at the first tick, which fails the test.
        ShowAndDrive(objError)
    End Sub
End Class
