Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Imports VB6 = Microsoft.VisualBasic.Compatibility.VB6

Imports RPSFont.clsFont

Partial Friend Class frmMsgBox
	Inherits System.Windows.Forms.Form

	Private Shared m_vb6FormDefInstance As frmMsgBox
	''' <summary>
	''' Set only while DefInstance builds a form, so the constructor registers that form as the
	''' default instance.
	''' </summary>
	Private Shared m_InitializingDefInstance As Boolean
	Private errTemp As clsErrorObject

	Public Sub New()
		MyBase.New()
		If m_vb6FormDefInstance Is Nothing Then
			If m_InitializingDefInstance Then
				m_vb6FormDefInstance = Me
			Else
				' EntryPoint is Nothing when the executing assembly has no entry point; the
				' resulting exception is swallowed and no default instance is set.
				Try
					'For the start-up form, the first instance created is the default instance.
					If System.Reflection.Assembly.GetExecutingAssembly.EntryPoint.DeclaringType Is Me.GetType Then
						m_vb6FormDefInstance = Me
					End If
				Catch
				End Try
			End If
		End If
		'This call is required by the Windows Form Designer.
		InitializeComponent()
	End Sub

	Public Shared Property DefInstance() As frmMsgBox
		Get
			' A closed form is disposed and cannot be shown again, so a fresh one replaces it.
			If m_vb6FormDefInstance Is Nothing OrElse m_vb6FormDefInstance.IsDisposed Then
				' While this flag is set, the constructor records the new form as the default
				' instance.
				m_InitializingDefInstance = True
				m_vb6FormDefInstance = New frmMsgBox
				m_InitializingDefInstance = False
			End If
			DefInstance = m_vb6FormDefInstance
		End Get
		Set(ByVal Value As frmMsgBox)
			m_vb6FormDefInstance = Value
		End Set
	End Property

    Public Function ShowMsgBox(ByRef objError As clsErrorObject) As Integer

        Dim objHistory As clsErrorHistory
        Dim iIndex As Short
        Dim strMessage As String

        ' Any failing statement is skipped, so the dialog is still shown with whatever was filled
        ' in.
        On Error Resume Next

        errTemp = objError
        With errTemp
            ' The message shows only the last history entry. With an empty history it falls back
            ' to the error's own number, description and extra text.
            iIndex = .colErrorHistory.Count
            If iIndex = 0 Then
                strMessage = .Number & ":   " & .UserDescription & vbCrLf & vbCrLf & .AddlText
            Else
                objHistory = .colErrorHistory.Item(iIndex)
                With objHistory
                    strMessage = .strEventCode & ":   " & .strDescription & vbCrLf & vbCrLf & .strAddlText
                End With
            End If
        End With

        Label1.Text = strMessage

		Select Case errTemp.Severity

			Case clsErrorObject.eSeverityTypes.iSeverityInformation
                imgErrorType.Image = picInformation.Image
			Case clsErrorObject.eSeverityTypes.iSeverityWarning
                imgErrorType.Image = picWarning.Image
			Case clsErrorObject.eSeverityTypes.iSeverityError
                imgErrorType.Image = picCritical.Image
			' An unrecognised severity shows the information icon.
			Case Else
                imgErrorType.Image = picInformation.Image
		End Select

		ghWndTop = Me.Handle.ToInt32()

		ShowDialog()

	End Function

	Private Sub cmdComments_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdComments.Click

        Dim objTemp As frmUserComments
        Dim iRetVal As Integer
        Dim strTemp As New VB6.FixedLengthString(256)


        On Error Resume Next

        objTemp = New frmUserComments
        iRetVal = objTemp.GetUserComments(strTemp.Value)
        ghWndTop = Me.Handle.ToInt32()

        ' The comment is only stored when the comments window returns 1. Any other result leaves
        ' UserComment unchanged.
        If iRetVal = 1 Then
            errTemp.UserComment = strTemp.Value
        End If

    End Sub

    Private Sub cmdDetails_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdDetails.Click

        Dim ErrorHistory As clsErrorHistory
        Dim iIndex As Short
        Dim objTemp As frmDetails
        Dim avDetails() As Object

        On Error Resume Next

        ' The array is sized Count + 1 and filled from the top down, so the first history entry
        ' lands at index Count and the last at index 1. With three entries they fill 3, 2, 1 and
        ' index 0 stays empty.
        iIndex = errTemp.colErrorHistory.Count
        'UPGRADE_WARNING: Lower bound of array avDetails was changed from 1 to 0. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="0F1C9BE1-AF0D-476F-85FF-DD4DD97D536C"'
        ReDim avDetails(iIndex)
        For	Each ErrorHistory In errTemp.colErrorHistory
            With ErrorHistory
                avDetails(iIndex) = .strEventCode & ":   " & .strDescription
            End With
            iIndex = iIndex - 1
        Next ErrorHistory
        'UPGRADE_NOTE: Object ErrorHistory may not be destroyed until it is garbage collected. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6E35BFF6-CD74-4B09-9689-3E1A43DF8969"'
        ErrorHistory = Nothing

        objTemp = New frmDetails
        objTemp.ShowDetails(avDetails)
        objTemp.Close()

        'UPGRADE_NOTE: Object objTemp may not be destroyed until it is garbage collected. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6E35BFF6-CD74-4B09-9689-3E1A43DF8969"'
        objTemp = Nothing

        ' A child window may have taken the foreground, so the handle is reset to this dialog.
        ghWndTop = Me.Handle.ToInt32()

    End Sub

    Private Sub cmdOk_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdOk.Click

        ' The timer must stop before closing, or the next tick would bring the closed dialog's
        ' handle forward again. Closing a modal form keeps the instance, and gives the forms
        ' that ShowDialog disabled back their input.
        Timer1.Enabled = False
        Me.Close()

    End Sub

    Private Sub frmMsgBox_Activated(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Activated

        SetWindowTopMost(Me, True)

    End Sub

    Private Sub frmMsgBox_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        ' Set the fomt from defult to Arial Unicode MS
        Dim cFont As RPSFont.clsFont
        cFont = New RPSFont.clsFont
        Call cFont.SetFont(Controls)


        ' Timer1_Tick foregrounds the window in ghWndTop, so it must hold this form's handle.
        ghWndTop = Me.Handle.ToInt32()

        ' Set Text Box Property
        Me.Text = GetMultiString(1860) ' Error
        Me.cmdDetails.Text = GetMultiString(1861) ' Details
        Me.cmdComments.Text = GetMultiString(1862) ' Comments
        Me.cmdOk.Text = GetMultiString(101) ' Ok

        ' This code centers the form.
        ' This centres the window on the primary screen. For example, a 1920-pixel screen and a
        ' 425-pixel form give a left edge near (1920 - 425) / 2 = 747. The zero size is ignored
        ' because only Location is specified.
        Me.SetBounds(CInt(VB6.TwipsToPixelsX((VB6.PixelsToTwipsX(System.Windows.Forms.Screen.PrimaryScreen.Bounds.Width) - VB6.PixelsToTwipsX(Me.Width)) / 2)), CInt(VB6.TwipsToPixelsY((VB6.PixelsToTwipsY(System.Windows.Forms.Screen.PrimaryScreen.Bounds.Height) - VB6.PixelsToTwipsY(Me.Height)) / 2)), 0, 0, System.Windows.Forms.BoundsSpecified.Location)
    End Sub
	
    Private Sub frmMsgBox_Closed(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Closed

        'UPGRADE_NOTE: Object errTemp may not be destroyed until it is garbage collected. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6E35BFF6-CD74-4B09-9689-3E1A43DF8969"'
        errTemp = Nothing

    End Sub

    Private Sub Timer1_Tick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Timer1.Tick
        'Use this API to periodically check for the foreground window, and
        'set it to the top window if it was not already.
        ' Each tick pulls the window recorded in ghWndTop back to the foreground.
        SetForegroundWindow(ghWndTop)

    End Sub
End Class
