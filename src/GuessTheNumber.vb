' Plays one turn of a number guessing game per call: it takes the first usable integer from the
' user's text, compares it with the target in BI.GTNRandom, and builds a reply along with a
' matching Express expression. The guess count lives in BI.GTNTotal, so state carries between
' calls only through BI; a win or a quit sets that count back to -1 and moves BI.InfoStep. Option
' Compare Text makes the string comparisons and Like tests here case-insensitive.
Option Compare Text
Public Class GuessTheNumber
    Private Shared fUserInput, fResponse As String
    Private Shared fGuess As Integer

    Public Shared Function Response(ByVal UserInput As String) As String
        Dim Answer As String

        '-- initialization ----------------------------------------------------------
        If BI.GTNTotal = 0 Then BI.GTNRandom = MathUtil.RandInt(99, 1)
        BI.GTNTotal = BI.GTNTotal + 1
        fUserInput = UserInput
        fResponse = ""
        fGuess = 0


        '-- process user input ------------------------------------------------------
        fUserInput = MathUtil.ConvertASR(fUserInput)        'ASR output into numbers
        ' Scans word by word: if the first word yields digits they become the guess, otherwise
        ' that word is dropped and the rest is tried; the loop ends on a nonzero guess, on running
        ' out of words, or when the shared MI.DoMax passes MI.Max.
        Do
            If MathUtil.extNum(Util.Word1(fUserInput)) <> "" Then
                ' Digits beyond the Integer range count as no number.
                Try
                    fGuess = CInt(MathUtil.extNum(Util.Word1(fUserInput)))
                Catch ex As OverflowException
                    fGuess = 0
                End Try
            End If
            ' A value of 0 means no number was found, so a typed 0 is skipped like any other
            ' non-number word.
            If fGuess = 0 Then
                fUserInput = Util.FragAft(fUserInput, Util.Word1(fUserInput))
                If fUserInput = "" Then Exit Do
            End If

            'during loop processing, count loops so we do not run forever in a while loop when we don't understand what user is trying to say
            If MI.DoMax > MI.Max Then Exit Do
            MI.DoMax = MI.DoMax + 1
        Loop Until fGuess <> 0
        ' The loop consumed fUserInput, so the whole original text is restored for the quit, cheat
        ' and fun checks below.
        fUserInput = UserInput


        '-- produce response --------------------------------------------------------
        If fGuess = 0 Then                                              'user response does not contain a number
            fResponse = "I could not see a number in your response.  Please try again."
            ' Undoes this call's increment; for example, an entry count of 0 draws a target and
            ' becomes 1, then falls back to 0 with no number, so the next call draws a new target.
            BI.GTNTotal = BI.GTNTotal - 1                               'does not count as a guess attempt
            Express.Concern()
        ElseIf fGuess > BI.GTNRandom Then                               'user guessed high
            fResponse = MathUtil.RandNewResp4("Your guess of ", "Sorry, ", "Oops, ", "Back off a bit, ", "[], ") _
                      & fGuess _
                      & MathUtil.RandNewResp4(" is too high.  Attempts so far: ", " is too large.  Number of guesses: ", " is too high.  Total guesses so far: ", " is too big.  Guesses so far: ") _
                      & BI.GTNTotal
            Express.Curious()
        ElseIf fGuess < BI.GTNRandom Then                               'user guessed low
            fResponse = MathUtil.RandNewResp4("Yikes, ", "Bummer, ", "Goose it little, ", "[], ") _
                      & fGuess _
                      & MathUtil.RandNewResp4(" is too low.  Attempts so far: ", " is too low.  Number of guesses: ", " is too small.  Total guesses so far: ", " is too little.  Tries so far: ") _
                      & BI.GTNTotal
            Express.Shrug()
        Else                                                            'user got it!
            ' The count already includes this guess, so 3 means the third try won.
            Select Case BI.GTNTotal     'each case needs to be different
                Case 1 : fResponse = "Fantastic, you win in one amazing guess!  You are on the crest of a good luck wave." : Express.Smile()
                Case 2 : fResponse = "Fantastic, you win in two guesses!  Your luck is riding high." : Express.Smile()
                Case 3 : fResponse = "Fantastic, you win in three guesses!  Today is a lucky day for you." : Express.Smile()
                Case 4 : fResponse = "Great, you win in four guesses!  Much better than average." : Express.Smile()
                Case 5 : fResponse = "Congratulations, you win in five guesses!  Better that average." : Express.Smile()
                Case 6 : fResponse = "Congratulations, you win in six guesses!  Not too bad." : Express.Talk()
                Case 7 : fResponse = "Congratulations, you win in seven guesses!  About average I think." : Express.Talk()
                Case 8 : fResponse = "Finally, you win in eight guesses.  Not the greatest luck, but you made it." : Express.Shrug()
                Case 9 : fResponse = "Finally, you win in nine guesses!  It's time to consider using a better strategy, and not only rely on your luck." : Express.Shrug()
                Case Else : fResponse = "Finally, you win in " & BI.GTNTotal & " guesses!  Try this strategy: guess in the middle of the range of possibilities.  First 50, then 25 or 75, and so on." : Express.Shrug()
            End Select
            ' Unless InfoStep is already 10000 or more, it is set four past the running response
            ' total; the quit branch below does the same.
            If BI.InfoStep < 10000 Then BI.InfoStep = BI.RespTotal + 4
            BI.GTNTotal = -1
        End If

        ' Checked after scoring, so a quit replaces any reply already built, even a win.
        If GetInfo.ExtractQuit(fUserInput) Like "Quit" Then         'user wants to leave game
            fResponse = "Okay, we can quit.  It must be something urgent for you to bail out before you learn what condition your luck is in."
            If BI.InfoStep < 10000 Then BI.InfoStep = BI.RespTotal + 4
            BI.GTNTotal = -1
            Express.Concern()
        End If

        '-- extra add-ons --------------------------------------------------------
        Answer = ChatUtil.Cheater(fUserInput)                       'let's work something special for cheaters
        If Answer <> "" Then
            fResponse = fResponse & " " & Answer
            Express.Concern()
        End If

        Answer = ChatUtil.ThisIsFun(fUserInput)                     'be happy when user is happy
        If Answer <> "" Then
            fResponse = fResponse & " " & Answer
            Express.Smile()
        End If

        Response = fResponse

    End Function
End Class
