Option Compare Text

Partial Public Class MathAnswer

    ' Interface by User
    Public Shared Function MathAns(ByVal UserInput As String) As String

        Dim reply As String
        Dim Ans1, SubMath As String

        ' Standardize Math Phrasing
        UserInput = Trim(UserInput)                       ' eliminates leading and trailing spaces
        UserInput = EndWithOutPunc(UserInput)             ' eliminates punc at end of sentence
        UserInput = Replace(UserInput, ". ", " ")         ' eliminates any internal periods
        UserInput = " " & Trim(UserInput) & " "           ' reduces code complexity

        ' Replace "that" with the value from the previous response
        SubMath = BI.Response
        If SubMath Like "*is equal to *" Then
            SubMath = FragAftRev(SubMath, "is equal to")
            SubMath = Word1All(SubMath)
            ' Only the first "that" is replaced.
            UserInput = Replace(UserInput, "that", SubMath, 1, 1)
        End If

        CondUnits(UserInput)       ' changes word unit to number unit
        CondMath(UserInput)       ' computations and synonyms

        ' Make Answer
        Ans1 = CalcResp(UserInput)

        ' A full calculation is kept with a note. A guessed one is replaced by the conversion only
        ' if that gives text. Otherwise only the conversion is used.
        If LikeAnyStar(UserInput, New String() {"convert", "how many", "change"}) Then
            ' Option Compare Text makes these Like tests case-insensitive, so "perhaps" here and
            ' "Perhaps" below match the same replies.
            If Ans1 <> "" AndAlso Ans1 Like "*is equal to*" AndAlso Not Ans1 Like "*perhaps the answer*" Then
                reply = Ans1 & vbCrLf & "   Note: I do not convert units and do math at the same time."
            ElseIf Ans1 Like "*Perhaps the answer is*" Then
                Dim Ans2 As String
                Ans2 = ConvResp(UserInput)
                If Ans2 <> "" Then
                    reply = Ans2
                Else
                    reply = Ans1
                End If
            Else
                reply = ConvResp(UserInput)
            End If
        Else
            reply = Ans1
        End If

        MathAns = reply

    End Function

    ' must return a number
    Public Shared Function MathNumb(ByVal UserInput As String) As String

        Dim reply, Ans1 As String

        ' Standardize Math Phrasing
        UserInput = Trim(UserInput)                       ' eliminates leading and trailing spaces
        UserInput = EndWithOutPunc(UserInput)             ' eliminates punc at end of sentence
        UserInput = Replace(UserInput, ". ", " ")         ' eliminates any internal periods

        ' Unlike MathAns, this skips unit words, space padding and the "that" substitution.
        CondMath(UserInput)       ' computations and synonyms
        ' Make Answer
        Ans1 = NumbResp(UserInput)
        ' An empty answer stays empty. Any other non-number becomes "Math Error".
        If IsNumeric(Ans1) Then
            reply = Ans1
        ElseIf Ans1 = "" Then
            reply = ""
        Else
            reply = "Math Error"
        End If
        MathNumb = reply
    End Function

End Class
