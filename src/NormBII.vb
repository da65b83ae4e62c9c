Option Compare Text
Option Explicit On
Option Strict On

''' <summary>
''' Norms repeated words: a word said again right after itself counts once ("hi hi hi" -> "hi").
''' </summary>
Public Class NormBII
    Public Shared Function Response(ByVal UI As String) As String
        Dim kept As New ArrayList
        For Each w As String In Util.Parse(UI)
            If kept.Count = 0 OrElse CStr(kept(kept.Count - 1)) <> w Then kept.Add(w)
        Next
        Return Util.Concat(kept)
    End Function
End Class
