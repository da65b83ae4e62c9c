Option Compare Binary
Option Strict On
Option Explicit On

''' <summary>
''' The case-sensitive twins of Util's helpers (used for "match case" search and capitals).
''' </summary>
Public NotInheritable Class UtilBinary

    ''' <summary>
    ''' This follows the same steps as Util.FragAftAll, but Option Compare Binary makes InStr match
    ''' case exactly. For example, text "Ab" with marker "a" finds no match and gives "".
    ''' </summary>
    Public Shared Function FragAftAll(ByVal Text As String, ByVal Marker As String) As String
        Dim i As Integer = If(Marker = "", 0, InStr(Text, Marker))
        If i = 0 Then Return ""
        Return Mid(Text, i + Marker.Length)
    End Function

    Public Shared Function UpperCount(ByVal Text As String) As Integer
        Dim n As Integer
        For Each c As Char In If(Text, "")
            If Char.IsUpper(c) Then n += 1
        Next
        Return n
    End Function

    ''' <summary>
    ''' The result is True only when no character is lowercase and at least one is uppercase. So
    ''' "ABC 1" gives True, while "123", "" and Nothing give False, because UpperCount is 0 for
    ''' them.
    ''' </summary>
    Public Shared Function UpperAll(ByVal Text As String) As Boolean
        For Each c As Char In If(Text, "")
            If Char.IsLower(c) Then Return False
        Next
        Return UpperCount(Text) > 0
    End Function

End Class
