Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports Microsoft.VisualBasic.Compatibility

Friend Class frmDetails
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
			If m_vb6FormDefInstance Is Nothing OrElse m_vb6FormDefInstance.IsDisposed Then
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
	Public Function ShowDetails(ByRef vDetails As Object) As Integer
		Dim vItem As Object

		For	Each vItem In vDetails
            txtDetails.Text = txtDetails.Text & vItem & vbCrLf & vbCrLf
		Next vItem

        ghWndTop = Me.Handle.ToInt32
        Me.ShowDialog()


	End Function
	
	Private Sub cmdOk_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdOk.Click
		
		Me.Hide()
		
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


        Me.SetBounds((VB6.TwipsToPixelsX((VB6.PixelsToTwipsX(Screen.PrimaryScreen.Bounds.Width) - VB6.PixelsToTwipsX(Me.Width)) / 2)), (VB6.TwipsToPixelsY((VB6.PixelsToTwipsY(Screen.PrimaryScreen.Bounds.Height) - VB6.PixelsToTwipsY(Me.Height)) / 2)), 0, 0, BoundsSpecified.X Or BoundsSpecified.Y)

    End Sub
End Class
