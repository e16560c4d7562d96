Option Strict Off
Option Explicit On
' Stand-in for Microsoft.VisualBasic.Compatibility (the VB6 compatibility library, which no
' registry serves): twips and pixels at the screen's DPI, and the fixed-length string.
Namespace Global.Microsoft.VisualBasic.Compatibility.VB6

    Public Module Support
        Private Const TWIPS_PER_INCH As Double = 1440

        Private Function ScreenDpi(ByVal bX As Boolean) As Double
            Using g As Graphics = Graphics.FromHwnd(IntPtr.Zero)
                ScreenDpi = If(bX, g.DpiX, g.DpiY)
            End Using
        End Function

        Public Function TwipsToPixelsX(ByVal X As Double) As Double
            TwipsToPixelsX = X * ScreenDpi(True) / TWIPS_PER_INCH
        End Function

        Public Function TwipsToPixelsY(ByVal Y As Double) As Double
            TwipsToPixelsY = Y * ScreenDpi(False) / TWIPS_PER_INCH
        End Function

        Public Function PixelsToTwipsX(ByVal X As Double) As Double
            PixelsToTwipsX = X * TWIPS_PER_INCH / ScreenDpi(True)
        End Function

        Public Function PixelsToTwipsY(ByVal Y As Double) As Double
            PixelsToTwipsY = Y * TWIPS_PER_INCH / ScreenDpi(False)
        End Function
    End Module

    ' Value always holds MaxChars characters: shorter text is padded with spaces, longer is cut.
    Public Class FixedLengthString
        Private ReadOnly mMaxChars As Integer
        Private mValue As String

        Public Sub New(ByVal MaxChars As Integer)
            mMaxChars = MaxChars
            Value = ""
        End Sub

        Public Property Value() As String
            Get
                Value = mValue
            End Get
            Set(ByVal Value As String)
                mValue = Left(Value & Space(mMaxChars), mMaxChars)
            End Set
        End Property
    End Class
End Namespace
