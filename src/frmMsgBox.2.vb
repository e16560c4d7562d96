Option Strict Off
Option Explicit On
Imports Microsoft.VisualBasic.Compatibility
Imports RPSFont.clsFont
Friend Class frmMsgBox
    Inherits System.Windows.Forms.Form
    Private Shared m_vb6FormDefInstance As frmMsgBox
    ''' <summary>
    ''' Set only while DefInstance builds a form, so the constructor registers that form as the
    ''' default instance.
    ''' </summary>
    Private Shared m_InitializingDefInstance As Boolean
    Private errTemp As ErrorObject.clsErrorObject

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
        AddHandler cmdComments.Click, AddressOf cmdComments_Click
        AddHandler cmdDetails.Click, AddressOf cmdDetails_Click
    End Sub

    Public Shared Property DefInstance() As frmMsgBox
        Get
            ' A closed form is disposed and cannot be shown again, so a fresh one replaces it.
            If m_vb6FormDefInstance Is Nothing OrElse m_vb6FormDefInstance.IsDisposed Then
                m_InitializingDefInstance = True
                m_vb6FormDefInstance = New frmMsgBox()
                m_InitializingDefInstance = False
            End If
            DefInstance = m_vb6FormDefInstance
        End Get
        Set(ByVal Value As frmMsgBox)
            m_vb6FormDefInstance = Value
        End Set
    End Property

    Private Sub cmdOk_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdOk.Click
        ' Stop the timer first so a hidden form no longer pulls itself to the foreground; Hide
        ' keeps the instance for reuse.
        Timer1.Enabled = False
        Me.Hide()

    End Sub

    Private Sub frmMsgBox_Activated(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Activated

        SetWindowTopMost(Me, True)

    End Sub

    Private Sub frmMsgBox_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        ' Set the fomt from defult to Arial Unicode MS
        Dim ApplyFont As New RPSFont.clsFont
        ApplyFont.SetFont(Me.Controls)

        ' Timer1_Tick foregrounds the window in ghWndTop, so it must hold this form's handle.
        ghWndTop = Me.Handle.ToInt32

        ' Set Text Box Property
        Me.Text = GetMultiString(1860) ' Error
        cmdDetails.Text = GetMultiString(1861) ' Details
        cmdComments.Text = GetMultiString(1862) ' Comments
        cmdOk.Text = GetMultiString(101) ' Ok

        ' This code centers the form.
        Me.SetBounds(CInt(VB6.TwipsToPixelsX((VB6.PixelsToTwipsX(Screen.PrimaryScreen.Bounds.Width) - VB6.PixelsToTwipsX(Me.Width)) / 2)), CInt(VB6.TwipsToPixelsY((VB6.PixelsToTwipsY(Screen.PrimaryScreen.Bounds.Height) - VB6.PixelsToTwipsY(Me.Height)) / 2)), 0, 0, BoundsSpecified.X Or BoundsSpecified.Y)

    End Sub

    Private Sub frmMsgBox_Closed(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Me.Closed
        errTemp = Nothing
    End Sub

    Private Sub Timer1_Tick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Timer1.Tick
        'Use this API to periodically check for the foreground window, and
        'set it to the top window if it was not already.
        SetForegroundWindow(ghWndTop)
    End Sub
End Class
