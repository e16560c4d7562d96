Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports Microsoft.VisualBasic.Compatibility

Partial Friend Class frmDetails
	Inherits System.Windows.Forms.Form
	'=========================================================
	' FORM:
	'   frmDetails.frm
	'PURPOSE:
	' display error details in a textbox
	'=========================================================

	Public Sub New()
		MyBase.New()

        If m_vb6FormDefInstance Is Nothing Then
            If m_InitializingDefInstance Then
                m_vb6FormDefInstance = Me
            Else
                ' Reflection can throw here, for example when there is no managed entry point. The
                ' error is swallowed and no default is set.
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

#Region "Upgrade Support "
	Private Shared m_vb6FormDefInstance As frmDetails
	Private Shared m_InitializingDefInstance As Boolean
	Public Shared Property DefInstance() As frmDetails
		Get
			' A disposed default is replaced, so DefInstance never hands back a dead form.
			If m_vb6FormDefInstance Is Nothing OrElse m_vb6FormDefInstance.IsDisposed Then
				' This is set before New so the constructor records the new form as the default.
				m_InitializingDefInstance = True
                m_vb6FormDefInstance = New frmDetails
				m_InitializingDefInstance = False
			End If
			DefInstance = m_vb6FormDefInstance
		End Get
        Set(ByVal Value As frmDetails)
            m_vb6FormDefInstance = Value
        End Set
	End Property
#End Region 
	
	'****************************************************************************
	' NOTE: this function shows the values, but does NOT directly return any user
	' selected values to the calling app
	'*****************************************************************************
	''' <summary>
	''' Nothing is assigned to the result, so it always returns 0.
	''' </summary>
	Public Function ShowDetails(ByRef vDetails As Object) As Integer
		Dim vItem As Object

		' Each item goes through CStr and is followed by a blank line. The text is added to what
		' the box already holds.
		For	Each vItem In vDetails
            txtDetails.Text = txtDetails.Text & vItem & vbCrLf & vbCrLf
		Next vItem

        ' The handle is stored before ShowDialog blocks.
        ghWndTop = Me.Handle.ToInt32
        Me.ShowDialog()


	End Function
	
	Private Sub cmdOk_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdOk.Click
		' Closing a modal form ends ShowDialog without disposing the form, so old details remain
		' for later calls, and gives the forms that ShowDialog disabled back their input.
		Me.Close()
		
	End Sub

    Private Sub frmDetails_Activated(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Activated
        On Error Resume Next
        SetWindowTopMost(Me, True)


    End Sub

    Private Sub frmDetails_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        Dim clsFont As New RPSFont.clsFont


        clsFont.SetFont(Me.Controls)


        'Font Selections for Windows
        'Replace strings with multistring labels
        'The following strings were moved into a string table:
        'Details

        Me.Text = GetMultiString(761)

        cmdOk.Text = GetMultiString(101)


        ' Centres the form on the primary screen. The twip round trip cancels out: a 1024 px
        ' screen and a 504 px form give x = 260.
        Me.SetBounds((VB6.TwipsToPixelsX((VB6.PixelsToTwipsX(Screen.PrimaryScreen.Bounds.Width) - VB6.PixelsToTwipsX(Me.Width)) / 2)), (VB6.TwipsToPixelsY((VB6.PixelsToTwipsY(Screen.PrimaryScreen.Bounds.Height) - VB6.PixelsToTwipsY(Me.Height)) / 2)), 0, 0, BoundsSpecified.X Or BoundsSpecified.Y)

    End Sub
End Class
