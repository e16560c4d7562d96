Option Strict Off
Option Explicit On
' Stand-in for the NET_MultiString library: the string table behind GetMultiString. It reads
' MultiString.txt, lines of "id=text", from the program's folder.
Namespace Global.NET_MultiString

    Public Class clsMultiString
        Private ReadOnly mStrings As New Dictionary(Of Integer, String)

        Public Sub New()
            Dim strFile As String = IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "MultiString.txt")
            For Each strLine As String In IO.File.ReadAllLines(strFile)
                Dim iPos As Integer = strLine.IndexOf("="c)
                If iPos > 0 Then mStrings(CInt(strLine.Substring(0, iPos))) = strLine.Substring(iPos + 1)
            Next
        End Sub

        ' The text for an id, or "" for an id that the table lacks.
        Public Function GetString(ByVal id As Integer) As String
            GetString = If(mStrings.ContainsKey(id), mStrings(id), "")
        End Function
    End Class
End Namespace
