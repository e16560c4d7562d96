Option Strict Off
Option Explicit On
' Stand-in for the RPSFont library: SetFont gives each control the face Arial Unicode MS,
' keeping its size and style.
Namespace Global.RPSFont

    Public Class clsFont
        Public Sub SetFont(ByVal Controls As Control.ControlCollection)
            For Each ctl As Control In Controls
                ctl.Font = New Font("Arial Unicode MS", ctl.Font.Size, ctl.Font.Style, ctl.Font.Unit)
            Next
        End Sub
    End Class
End Namespace
