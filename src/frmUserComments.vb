Option Strict Off
Option Explicit On
Imports Microsoft.VisualBasic.Compatibility

Partial Friend Class frmUserComments
	Inherits System.Windows.Forms.Form
	'=========================================================
	' FORM:
	'   frmUserComments
	'PURPOSE:
	' let the user type a comment on the error
	'=========================================================

	Public Sub New()
		MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()
    End Sub

	'****************************************************************************
	' NOTE: OK hands the comment back and returns 1; Cancel leaves it as it was
	'*****************************************************************************
	Public Function GetUserComments(ByRef strComments As String) As Integer

        txtComments.Text = Trim(strComments)

        ghWndTop = Me.Handle.ToInt32
        If Me.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            strComments = txtComments.Text
            GetUserComments = 1
        End If

	End Function

    Private Sub frmUserComments_Activated(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Activated
        On Error Resume Next
        SetWindowTopMost(Me, True)
    End Sub

    Private Sub frmUserComments_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        Dim clsFont As New RPSFont.clsFont

        clsFont.SetFont(Me.Controls)

        Me.Text = GetMultiString(1862)
        cmdOk.Text = GetMultiString(101)
        cmdCancel.Text = GetMultiString(102)

        Me.SetBounds((VB6.TwipsToPixelsX((VB6.PixelsToTwipsX(Screen.PrimaryScreen.Bounds.Width) - VB6.PixelsToTwipsX(Me.Width)) / 2)), (VB6.TwipsToPixelsY((VB6.PixelsToTwipsY(Screen.PrimaryScreen.Bounds.Height) - VB6.PixelsToTwipsY(Me.Height)) / 2)), 0, 0, BoundsSpecified.X Or BoundsSpecified.Y)

    End Sub
End Class
