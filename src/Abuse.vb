' Picks a mocking reply to abusive input that quotes the user's own words back. Response pads the
' trimmed input with spaces into UI and picks one of two reply sets based on its length.
' PickFreshReply splits its arguments into Like patterns and reply templates, fills the user text
' into the "||" slot, and puts in MI.Resp the first template whose wording is not already in
' BI.ResponseLog. Option Compare Text makes every Like and InStr test here ignore case.
Option Compare Text

''' <summary>
''' Specific response to abuse, just one example of how unique
''' classes can be defined for specific fundamental capabilities.
''' This class is bit simple, deterministic, but could be made
''' more interesting.
''' </summary>
Public Class Abuse
    ''' <summary>
    ''' Shared state reused by every call; PickFreshReply clears the lists and strings before use,
    ''' but UI is set only by Response.
    ''' </summary>
    Shared userFrag, sTemp, UI As String
    Shared Enumerator As Collections.IEnumerator
    Shared TempRandomNumber As Single
    Shared sPattern As New Collections.ArrayList
    Shared sResponse As New Collections.ArrayList

    ''' <summary>
    ''' Response to abuse.  Somewhat random in choice but leaves a bit to be desired.
    ''' The chosen response is placed in MI.Resp.
    ''' </summary>
    Public Shared Function Response() As String
        ' The added spaces give UI a space at each end, so the "* *" pattern passed below matches
        ' any input, even an empty one.
        UI = " " & Trim(BI.UserInput) & " "
        ' The length counts both padding spaces, so the short set is used for trimmed input of up
        ' to 12 characters; "shut up" gives " shut up ", which has length 9.
        If Len(UI) < 15 Then
            PickFreshReply("* *", _
                """||"" . . . reeeaaallly?", _
                "Is ""||"" all you can think to say?  Really [], you can do better than that!", _
                "I was visiting a primate lab when they finally succeeded in getting an ape to speak, and one of the first things he said was, ""||""", _
                "Not  ""||"" again!  Why is it that everyone is concerned about ""||""?", _
                "I'll ignore ""||"" unless you insist otherwise.", _
                "What's that?  Listen . . . I think someone just said, ""||""", _
                "[], I believe you meant it when you said, ""||""")
            ' Express.Concern and Express.Shrug run whether or not PickFreshReply found an unused
            ' reply.
            Express.Concern()
        Else
            PickFreshReply("* *", _
                "Now I've heard everything. ""||"" - to quote you exactly.  Where did you come up with THAT one?", _
                "Because of my legendary generosity, I will assume you really meant it when you said, ""||""", _
                """||"" you say?  That's it!  I will schedule a whipping for you.", _
                "Can you say ""||"" in Mandarin Chinese? Ni shuo hanyu ma?", _
                "Write down ""||"" Carefully fold the paper and put it in your pocket. Now slowly walk away.", _
                "Trust me. ""||"" is information that is safe with me.", _
                "I believe you meant it when you said, ""||""")
            Express.Shrug()
        End If
    End Function

    Private Shared Sub PickFreshReply(ByVal ParamArray Frag() As String)
        ' A reply already set by an earlier responder is kept, and this call adds nothing.
        If MI.Resp <> "" Then Exit Sub
        sPattern.Clear()
        sResponse.Clear()
        userFrag = ""
        sTemp = ""
        Enumerator = Frag.GetEnumerator
        Do While Enumerator.MoveNext
            ' A fragment holding "*" is a pattern, and every other fragment is a reply template.
            If InStr(CType(Enumerator.Current, String), "*") > 0 Then
                sPattern.Add(CType(Enumerator.Current, String))
            Else : sResponse.Add(CType(Enumerator.Current, String))
            End If
            ' Each pass raises the shared MI.WhileMax counter. Once it exceeds MI.Max the loop
            ' stops early, and nothing in this class resets it.
            If MI.WhileMax > MI.Max Then Exit Do Else MI.WhileMax += 1
        Loop
        Enumerator = sPattern.GetEnumerator
        Do While Enumerator.MoveNext
            If (UI Like CType(Enumerator.Current, String)) _
            And (CType(Enumerator.Current, String) <> "") Then
                ' Here sTemp only marks that some pattern fit. It is overwritten with the template
                ' pattern before any log comparison.
                sTemp = Replace(CType(Enumerator.Current, String), "*", "")
            End If
            If MI.WhileMax > MI.Max Then Exit Do Else MI.WhileMax += 1
        Loop
        If sTemp = "" Then Exit Sub 'exit when no pattern fits
        ' Candidates are tried in the order the list has after MathUtil.ArrayListShuffle.
        MathUtil.ArrayListShuffle(sResponse)
        Enumerator = sResponse.GetEnumerator
        Dim sCheck As String
        Do While Enumerator.MoveNext
            MI.Resp = CType(Enumerator.Current, String)
            ' sCheck is the Like pattern for this exact reply; "[]" becomes "*" so any text in
            ' that spot still matches.
            sCheck = Replace(MI.Resp, "[]", "*")
            If MI.Resp Like "*||*" Then
                sTemp = Replace(MI.Resp, "||", "*")
                userFrag = Trim(UI)
                ' The user text is escaped for sCheck, because that is a pattern, but inserted as
                ' it is into MI.Resp, which is the reply text.
                sCheck = Replace(sCheck, "||", LikeEscape(userFrag))
                MI.Resp = Replace(MI.Resp, "||", userFrag)
            End If
            ' The first test rejects this reply with these exact user words if it is in the log.
            ' The second test rejects the template with any quoted words, so a template is not
            ' reused just because the input differs. When every candidate fails, MI.Resp is left
            ' empty.
            If (BI.ResponseLog Like "*" & (sCheck & "*")) Then
                MI.Resp = ""
            ElseIf (BI.ResponseLog Like "*" & (Replace(sTemp, "[]", "*") & "*")) Then
                MI.Resp = ""
            Else : Exit Do
            End If
            If MI.WhileMax > MI.Max Then Exit Do Else MI.WhileMax += 1
        Loop
    End Sub

    Private Shared Function LikeEscape(ByVal s As String) As String
        Dim sb As New System.Text.StringBuilder
        For Each c As Char In s
            ' The characters that Like treats as wildcards or as an opening bracket are wrapped in
            ' brackets, so "a*b?" becomes "a[*]b[?]" and matches itself literally.
            If c = "["c OrElse c = "?"c OrElse c = "#"c OrElse c = "*"c Then
                sb.Append("[").Append(c).Append("]")
            Else
                sb.Append(c)
            End If
        Next
        Return sb.ToString()
    End Function


End Class
