Option Compare Text
Option Strict On
Option Explicit On

''' <summary>
''' Text, file and licence helpers used across the program. Option Compare Text: every search and
''' Like test here ignores case (UtilBinary is the case-sensitive twin). Nothing is read as "".
''' Frag* functions give "" when the marker is empty or absent; plain ones trim their result,
''' "All" ones keep it exact, "Rev" ones cut at the last occurrence.
''' </summary>
Public Module Util

    Public Const WM_KEYDOWN As Integer = &H100
    Public Const WM_SYSKEYDOWN As Integer = &H104
    Public Const WM_KEYUP As Integer = &H101

#Region " Pattern tests "

    Private Function IsLike(ByVal Text As String, ByVal Pattern As String) As Boolean
        Try
            Return If(Text, "") Like If(Pattern, "")
        Catch ex As ArgumentException
            Return False
        End Try
    End Function

    Public Function LikeAny(ByVal Text As String, ByVal ParamArray Patterns() As String) As Boolean
        For Each p As String In Patterns
            If IsLike(Text, p) Then Return True
        Next
        Return False
    End Function

    Public Function LikeAnyStar(ByVal Text As String, ByVal ParamArray Fragments() As String) As Boolean
        Return LikeWhichStar(Text, Fragments) <> ""
    End Function

    ''' <summary>
    ''' The first fragment, in the order given, that the text contains (Like wildcards allowed).
    ''' </summary>
    Public Function LikeWhichStar(ByVal Text As String, ByVal ParamArray Fragments() As String) As String
        For Each f As String In Fragments
            If f <> "" AndAlso IsLike(Text, "*" & f & "*") Then Return f
        Next
        Return ""
    End Function

#End Region

#Region " Whitespace "

    Public Function NoDblSpace(ByVal Text As String) As String
        Text = If(Text, "")
        Do While InStr(Text, "  ") > 0
            Text = Replace(Text, "  ", " ")
        Loop
        Return Text
    End Function

    Public Function NoCrLfDblSpace(ByVal Text As String) As String
        Text = Replace(Replace(Replace(If(Text, ""), vbCrLf, " "), vbCr, " "), vbLf, " ")
        Return NoDblSpace(Text)
    End Function

    Public Function OneSpaceEnds(ByVal Text As String) As String
        Return " " & Trim(Text) & " "
    End Function

#End Region

#Region " Fragments "

    Public Function FragAftAll(ByVal Text As String, ByVal Marker As String) As String
        Dim i As Integer = If(Marker = "", 0, InStr(Text, Marker))
        If i = 0 Then Return ""
        Return Mid(Text, i + Marker.Length)
    End Function

    Public Function FragAft(ByVal Text As String, ByVal Marker As String) As String
        Return Trim(FragAftAll(Text, Marker))
    End Function

    Public Function FragAftP(ByVal Text As String, ByVal Marker As String) As String
        Return FragAft(Text, Marker)
    End Function

    Public Function FragAftAny(ByVal Text As String, ByVal ParamArray Markers() As String) As String
        For Each m As String In Markers
            If m <> "" AndAlso InStr(Text, m) > 0 Then Return FragAft(Text, m)
        Next
        Return ""
    End Function

    Public Function FragAftRev(ByVal Text As String, ByVal Marker As String) As String
        Dim i As Integer = If(Marker = "", 0, InStrRev(If(Text, ""), Marker))
        If i = 0 Then Return ""
        Return Trim(Mid(Text, i + Marker.Length))
    End Function

    Public Function FragPriorAll(ByVal Text As String, ByVal Marker As String) As String
        Dim i As Integer = If(Marker = "", 0, InStr(Text, Marker))
        If i = 0 Then Return ""
        Return Left(Text, i - 1)
    End Function

    Public Function FragPrior(ByVal Text As String, ByVal Marker As String) As String
        Return Trim(FragPriorAll(Text, Marker))
    End Function

    Public Function FragPriorRev(ByVal Text As String, ByVal Marker As String) As String
        Dim i As Integer = If(Marker = "", 0, InStrRev(If(Text, ""), Marker))
        If i = 0 Then Return ""
        Return Trim(Left(Text, i - 1))
    End Function

#End Region

#Region " Words "

    Private Const EndPunc As String = ".,;:!?""')]}>"

    ''' <summary>
    ''' The first word, with punctuation taken from its ends only ("2.5" stays "2.5").
    ''' </summary>
    Public Function Word1(ByVal Text As String) As String
        Dim w As String = Word1All(Trim(If(Text, "")).TrimStart((EndPunc & "([{<").ToCharArray()))
        Return w.TrimEnd(EndPunc.ToCharArray())
    End Function

    ''' <summary>
    ''' The first blank-delimited token, every character kept.
    ''' </summary>
    Public Function Word1All(ByVal Text As String) As String
        Text = If(Text, "").TrimStart(" "c)
        Dim i As Integer = InStr(Text, " ")
        If i = 0 Then Return Text
        Return Left(Text, i - 1)
    End Function

    Public Function Word1WP(ByVal Text As String) As String
        Return Word1All(Trim(Text))
    End Function

    Public Function WordAft(ByVal Text As String, ByVal Phrase As String) As String
        Return Word1(FragAft(Text, Phrase))
    End Function

#End Region

#Region " Punctuation and case "

    ''' <summary>
    ''' Deletes sentence punctuation; letters, digits, blanks, apostrophes and hyphens stay.
    ''' </summary>
    Public Function NoPunc(ByVal Text As String) As String
        Dim sb As New System.Text.StringBuilder
        For Each c As Char In If(Text, "")
            If InStr(".,;:!?""()[]{}<>", c) = 0 Then sb.Append(c)
        Next
        Return Trim(NoDblSpace(sb.ToString))
    End Function

    Public Function EndWithOutPunc(ByVal Text As String) As String
        Return Trim(Trim(Text).TrimEnd(".,;:!?".ToCharArray()))
    End Function

    Public Function EndWithPunc(ByVal Text As String) As String
        If Trim(Text) = "" Then Return If(Text, "")
        If LikeAny(Trim(Text), "*.", "*!", "*[?]") Then Return Text
        Return Text & "."
    End Function

    Public Function CapFirstLet(ByVal Text As String) As String
        If Text = "" Then Return ""
        Return UCase(Left(Text, 1)) & Mid(Text, 2)
    End Function

    Public Function AnyLetters(ByVal Text As String) As Boolean
        For Each c As Char In If(Text, "")
            If Char.IsLetter(c) Then Return True
        Next
        Return False
    End Function

#End Region

#Region " Lists "

    Public Function Parse(ByVal Text As String) As ArrayList
        Return New ArrayList(If(Text, "").Split(New Char() {" "c}, StringSplitOptions.RemoveEmptyEntries))
    End Function

    Public Function Concat(ByVal Words As ArrayList) As String
        Dim parts As New List(Of String)
        For Each w As Object In Words
            parts.Add(w.ToString)
        Next
        Return String.Join(" ", parts)
    End Function

#End Region

#Region " Files, images, resources "

    Public Function DirectoryPresent(ByVal Path As String) As Boolean
        Return IO.Directory.Exists(Path)
    End Function

    Public Function TextFilePresent(ByVal Path As String) As Boolean
        Return IO.File.Exists(Path)
    End Function

    ''' <summary>
    ''' Loads an image without locking its file; throws when the file is missing or no image.
    ''' </summary>
    Public Function GetImage(ByVal Path As String) As Image
        Dim ms As New IO.MemoryStream(IO.File.ReadAllBytes(Trim(Path)))
        Return Image.FromStream(ms)
    End Function

    Public Function RemoveImageExt(ByVal FileName As String) As String
        If InStr(FileName, ".") = 0 Then Return FileName
        Return FragPriorRev(FileName, ".")
    End Function

    ''' <summary>
    ''' The text of an RTF file embedded in the program, by its file name.
    ''' </summary>
    Public Function GetEmbeddedRtbTxt(ByVal Name As String) As String
        Dim asm As Reflection.Assembly = Reflection.Assembly.GetExecutingAssembly()
        For Each res As String In asm.GetManifestResourceNames()
            If res = Name OrElse res Like "*." & Name Then
                Using r As New IO.StreamReader(asm.GetManifestResourceStream(res))
                    Return r.ReadToEnd()
                End Using
            End If
        Next
        Return "{\rtf1\ansi " & Name & " is missing.\par}"
    End Function

#End Region

    ''' <summary>
    ''' A copy is a trial copy unless the stored product code is the one registration accepts.
    ''' </summary>
    Public Function IsTrialVersion() As Boolean
        Return Not (Trim(Settings.ProductCode) = "RX55CZ83")
    End Function

End Module
