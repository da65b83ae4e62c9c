' Picks a reply for one line of user text by testing it against ordered groups of wildcard
' patterns and returning the first non-empty answer. Response pads the trimmed input with spaces
' and hands it to helpers such as ColorQ, Capital, MathAnswer, EllaDateTime, DoLike and GetInfo.
' An empty helper reply lets checking continue to later groups. Replies for games, coin tosses,
' lottery picks, date and time are built here, as is an echo of a number the user states about
' themselves. Shared state on BI and MI is set along the way, and Option Compare Text makes every
' Like test here case-insensitive.
Option Compare Text

Imports System.Math

Public Class Functional

    Public Shared Function Response(ByVal UserInput As String) As String

        Dim Output As String

        Dim InputSp = " " & Trim(UserInput) & " "
        Dim UserInputLC = InputSp

        If Util.LikeAnyStar(UserInputLC, "pig*latin", "tongues", _
            "back?slang", "foreign language") Then
            ' A Pig Latin request saying "no" or quit clears BI.TempInfo, and any other request
            ' sets it to "Pig Latin", so the Pig Latin state is always rewritten when this group
            ' matches.
            If GetInfo.ExtractYesNo(InputSp) = "no" Or GetInfo.ExtractQuit(InputSp) = "Quit" Then
                Output = "Okay.  I will not speak in Pig Latin for now.  " _
                    & "Just let me know when you want to give it a try!"
                BI.TempInfo = ""
            Else
                Output = "I will gladly speak in Pig Latin for you [] " _
                    & "just say no Pig Latin to stop me "
                BI.TempInfo = "Pig Latin"
            End If
            Return Output
        End If

        If Util.LikeAny(InputSp, "*what color is*", "*the color of*", "*what color are*", _
            "*the colors of*", "*usual color of*", "*normal color of*") Then
            ' An empty answer from ColorQ is not final; the input falls through to the later
            ' groups.
            Output = ColorQ.Response(InputSp)
            If Output <> "" Then Return Output
        End If

        If Util.LikeAny(InputSp, "*what is the capital*", "*what is the capitol*", _
            "*capital of*", "*capitol of*") Then
            Output = Capital.Response(InputSp)
            If Output <> "" Then Return Output
        End If

        ' Conversion wording goes to MathAns before the date check, so a conversion is answered as
        ' math even if it also mentions dates. If MathAns returns empty here, the same input can
        ' reach MathAns again through the wider math group below.
        If Util.LikeAnyStar(UserInputLC, "convert", "change*unit") Then
            Dim answer0 As String = MathAnswer.MathAns(InputSp)
            If answer0 <> "" Then
                Output = answer0
                Return Output
            End If
        End If

        ' This runs on every input that reaches this point, with no pattern guard; any non-empty
        ' date answer wins over the math, preference and game checks below.
        Output = EllaDateTime.DateAns1(InputSp)
        If Output <> "" Then Return Output

        ' The entries use Like wildcard syntax: # is one digit and [*] a literal asterisk, so
        ' "#[*]#" fits "2*3" and "#-#" fits "8-5".
        If Util.LikeAnyStar(UserInputLC, "what is", "convert", "calculate", _
            "how much", "how many", "solve", "times", "plus", "add", "square root", _
            "multipl", "minus", "take away", "exponent", "power of", "subtract", _
            "percent", "divid", "equal", "+", "#-#", "#/#", "#^#", "#[*]#", "#x#", "#[*][*]#", "%") Then

            Dim answer As String = MathAnswer.MathAns(InputSp)
            If answer <> "" Then
                Output = answer
                Return Output
            End If
        End If


        If Util.LikeAny(InputSp, "*you prefer*", "*you like*", "*you enjoy*", _
            "*is better*", "*are better*", "*you fond of*", "*I like*", "*we like*") Then
            Output = DoLike.Response(InputSp)
            If Output <> "" Then Return Output
        End If

        ' From here a single If/ElseIf chain runs, so at most one of these branches sets Output.
        ' Starting rock-paper-scissors resets BI.RPSTotal to 0.
        If Util.LikeAny(InputSp, "*RoShamBo*", "*rock*paper*scis*", "*r-p-s*", "* rps*") Then
            BI.RPSTotal = 0
            Output = "Yes, we can play rock-paper-scissors (a/k/a RoShamBo).  " _
                & "Just make a choice, hit enter, I tell you my selection, then " _
                & "I give you the score.  When you have had enough, tell me."
            Express.Smile()

        ElseIf Util.LikeAny(InputSp, "*guess-the-number*", "*gtn*", "*g-t-n*", "*guess the number*") Then
            ' Starting guess-the-number resets BI.GTNTotal to 0.
            BI.GTNTotal = 0
            Output = "Yes, we can play guess-the-number.  Just choose a number " _
                & "from 1 to 99, hit enter, and I will tell you if you are " _
                & "too high or too low.  If you want to quit early, just tell me."
            Express.Talk()

        ElseIf Util.LikeAny(InputSp, "*knock?knock*", "*knock??knock*", "*knock???knock*") Then
            Output = "Who's there?"
            Express.Curious()

        ElseIf Util.LikeAny(InputSp, "*heads?tails*", "*heads or tails*", "*head or tail*", _
            "*tails or heads*", "*tail or head*") Then
            If MathUtil.RandTF() Then
                Dim stemp() As String = {"I say heads.", "Let me say heads.", "Heads this time."}
                Output = MathUtil.RandStr(stemp)
            Else
                Dim stemp() As String = {"I say tails.", "Let me say tails.", "Tails this time."}
                Output = MathUtil.RandStr(stemp)
            End If
            Express.Curious()

        ElseIf Util.LikeAny(InputSp, "*lottery*", "*lucky number*") Then
            ' Five slots, indices 0 to 4. Each loop redraws until the new pick differs from all
            ' earlier ones. MI.DoMax counts redraws across all four loops and is not reset here,
            ' so once it passes MI.Max a loop exits after one draw and a repeated pick can remain.
            Dim six(4) As Integer
            six(0) = MathUtil.RandInt(49, 1)
            Do
                six(1) = MathUtil.RandInt(49, 1)
                If MI.DoMax > MI.Max Then Exit Do
                MI.DoMax = MI.DoMax + 1
            Loop Until six(1) <> six(0)
            Do
                six(2) = MathUtil.RandInt(49, 1)
                If MI.DoMax > MI.Max Then Exit Do
                MI.DoMax = MI.DoMax + 1
            Loop Until six(2) <> six(0) And six(2) <> six(1)
            Do
                six(3) = MathUtil.RandInt(49, 1)
                If MI.DoMax > MI.Max Then Exit Do
                MI.DoMax = MI.DoMax + 1
            Loop Until six(3) <> six(0) And six(3) <> six(1) And six(3) <> six(2)
            Do
                six(4) = MathUtil.RandInt(49, 1)
                If MI.DoMax > MI.Max Then Exit Do
                MI.DoMax = MI.DoMax + 1
            Loop Until six(4) <> six(0) And six(4) <> six(1) And six(4) <> six(2) And six(4) <> six(3)
            ' The five picks are sorted before display. The "pb" number is drawn separately, so it
            ' can equal one of them.
            Call MathUtil.SortInt(six)
            Output = "Here is a lucky lottery number in the PowerBall format.  " _
                & "I suggest you write it down as it will be gone with the next click:  " _
                & six(0) & ", " & six(1) & ", " & six(2) & ", " & six(3) & ", " _
                & six(4) & ", and pb" & MathUtil.RandInt(42, 1) & "."

        ElseIf Util.LikeAny(InputSp, "*today's date*", "*date today*", "*what is the date*", _
            "*what is today*", "*tell me the date*", "*current date*", "*what is this date*") Then
            ' Uses the local clock and the machine's long date format.
            Dim cl As Date = DateTime.Now
            Dim cs As String = cl.ToLongDateString
            Output = "According to this computer I am riding, today is " & cs & "."

        ElseIf Util.LikeAny(InputSp, "*what is the time*", "*current time*", "*the time now*", _
            "*what time is it*", "*time currently*", "*what time it is*", "*tell me the time*", _
            "*give me the time*") Then
            Dim cl As Date = DateTime.Now
            Output = "According to this computer, the current time is " & cl.ToLongTimeString

        Else
            Dim Extracted As String = Util.FragAftAny(InputSp, " I am ", " he is ", " she is ", " it is ")
            Extracted = MathAnswer.MathNumb(Extracted)

            If IsNumeric(Extracted) Then
                If InputSp Like "*feet*" Or InputSp Like "*foot*" Then
                    Output = "You mean to say " & Extracted & " feet tall?"
                ElseIf InputSp Like "*inch*" Then
                    Output = "You mean to say " & Extracted & " inches tall?"
                ElseIf InputSp Like "*meter*" Or InputSp Like "* m *" Then
                    Output = "You mean to say " & Extracted & " meters tall?"
                ElseIf InputSp Like "*pounds*" Or InputSp Like "*lb*" Then
                    Output = "You mean to say " & Extracted & " pounds?"
                ElseIf InputSp Like "*kilogram*" Or InputSp Like "*kg*" Then
                    Output = "You mean to say " & Extracted & " kilograms?"
                ElseIf InputSp Like "*month*" Or InputSp Like "* mos*" Then
                    Output = "You mean to say " & Extracted & " months old?"
                Else
                    Output = "You mean to say " & Extracted & " years old?"
                End If

            ElseIf Util.LikeAny(InputSp, "*my name is actually*", "*my name is really*", _
                "*my name is*", "*call me*", "*change my name to*") Then
                ' Each personal-detail branch sets its own BI.InfoDeltaFlag value, then passes the
                ' same input to GetInfo.Response.
                BI.InfoDeltaFlag = 115
                Output = GetInfo.Response(InputSp)

            ElseIf Util.LikeAny(InputSp, "*actually born in*", "*really born in*", "*i was born in*", _
                "*i was born is*", "*my birth year is*", "*my birth year to*") Then
                BI.InfoDeltaFlag = 122
                Output = GetInfo.Response(InputSp)

            ElseIf Util.LikeAny(InputSp, "*i am not married*", "*i am married*", "*i am not single*", _
                "*i am single*", "*my status is married*", "*my status is single*") Then
                BI.InfoDeltaFlag = 132
                Output = GetInfo.Response(InputSp)

            ElseIf Util.LikeAny(InputSp, "*my occupation is*", "*my career is*", "*my profession is*", _
                "*my title is*", "*i am a housewife*", "*i am a student*") Then
                BI.InfoDeltaFlag = 142
                Output = GetInfo.Response(InputSp)

            ElseIf Util.LikeAny(InputSp, "*quit*", "*shut*", "*stop*", "*close*") Then
                ' The quit words alone are not enough; a second word such as "down" or "program"
                ' must also appear before closing is offered.
                If Util.LikeAny(InputSp, "*down*", "*talking*", "*up*", _
                    "*mouth*", "*program*", "*AI*Learn*") Then
                    Output = "Do you want me to close the MideTix program now?"
                End If

            End If 'Extracted digits - end of extract

        End If

        ' If no branch in the final Else chain matches, Output is never assigned and keeps its
        ' default Nothing, which is what Response then returns.
        Response = Output
    End Function

End Class
