' Plays one Rock-Paper-Scissors move per call: it picks a random move for Ella, reduces the user's
' text to r, p or s, and reports the outcome with the running score kept in BI.RPSUserScore,
' BI.RPSEllaScore and BI.RPSTotal. A quit resets all three and moves BI.InfoStep, while input that
' matches no move gets a help message and is not counted. Option Compare Text makes the = and Like
' tests case-insensitive, so "R" plays as rock.
Option Compare Text
Public Class RockPapScis
    Private Shared fUserInput, EllaInput, fResponse As String
    Private Shared Random As Integer

    Public Shared Function Response(ByVal UserInput As String) As String

        '-- initialization -----------------------------------------------------
        Random = MathUtil.RandInt(3, 1)
        ' The move is counted before the reply is built, so each message reports a total that
        ' includes this move; from the -1 reset, the first call brings it to 0.
        BI.RPSTotal = BI.RPSTotal + 1                                           'keep track of total moves

        Select Case Random
            Case 1 : EllaInput = "r"
            Case 2 : EllaInput = "p"
            Case 3 : EllaInput = "s"
        End Select

        ' Only Trim is applied, so an exact single letter such as r or p plays as typed, while any
        ' other text must contain roc, pap or sci.
        fUserInput = Trim(UserInput)
        fResponse = ""


        '-- following the range of possible input from the user
        If fUserInput Like "*roc*" Then fUserInput = "r"                        'handle "rocket"
        ' The tests run in order and each overwrites the last, so text naming several moves plays
        ' the last match: rock then paper gives p, and anything containing sci ends as s.
        If fUserInput Like "*pap*" Then fUserInput = "p"
        If fUserInput Like "*sci*" Then fUserInput = "s"


        '-- handling the game logic --------------------------------------------------------
        If EllaInput = "r" And fUserInput = "r" Then                            'rock - rock
            fResponse = "My ROCK equals your ROCK, so the score stays at:" & vbCrLf & vbCrLf & " . . . " _
                      & BI.RPSUserScore & " for you, and " & BI.RPSEllaScore & " for me, with " _
                      & BI.RPSTotal & " total moves."
            Express.Talk()
        ElseIf EllaInput = "r" And fUserInput = "s" Then                        'rock - scissors
            BI.RPSEllaScore = BI.RPSEllaScore + 1
            Express.Smile()
            fResponse = "My ROCK dulls your SCISSORS, making the score:" & vbCrLf & vbCrLf & " . . . " _
                      & BI.RPSUserScore & " for you, and " & BI.RPSEllaScore & " for me, with " _
                      & BI.RPSTotal & " total moves."
        ElseIf EllaInput = "r" And fUserInput = "p" Then                        'rock - paper
            BI.RPSUserScore = BI.RPSUserScore + 1
            Express.Concern()
            fResponse = "Your PAPER covers my ROCK, making the score:" & vbCrLf & vbCrLf & " . . . " _
                      & BI.RPSUserScore & " for you, and " & BI.RPSEllaScore & " for me, with " _
                      & BI.RPSTotal & " total moves."

        ElseIf EllaInput = "p" And fUserInput = "r" Then                        'paper - rock
            BI.RPSEllaScore = BI.RPSEllaScore + 1
            Express.Smile()
            fResponse = "My PAPER hides your ROCK, making the score better:" & vbCrLf & vbCrLf & " . . . " _
                      & BI.RPSUserScore & " for you, and " & BI.RPSEllaScore & " for me, with " _
                      & BI.RPSTotal & " total moves."
        ElseIf EllaInput = "p" And fUserInput = "s" Then                        'paper - scissors
            BI.RPSUserScore = BI.RPSUserScore + 1
            Express.Concern()
            fResponse = "Your SCISSORS cut my PAPER, making the score worse:" & vbCrLf & vbCrLf & " . . . " _
                      & BI.RPSUserScore & " for you, and " & BI.RPSEllaScore & " for me, with " _
                      & BI.RPSTotal & " total moves."
        ElseIf EllaInput = "p" And fUserInput = "p" Then                        'paper - paper
            Express.Shrug()
            fResponse = "My PAPER matches your PAPER, leaving the score:" & vbCrLf & vbCrLf & " . . . " _
                      & BI.RPSUserScore & " for you, and " & BI.RPSEllaScore & " for me, with " _
                      & BI.RPSTotal & " total moves."

        ElseIf EllaInput = "s" And fUserInput = "r" Then                        'scissors - rock
            BI.RPSUserScore = BI.RPSUserScore + 1
            Express.Concern()
            fResponse = "Your ROCK dulls my SCISSORS, worsening the score:" & vbCrLf & vbCrLf & " . . . " _
                      & BI.RPSUserScore & " for you, and " & BI.RPSEllaScore & " for me, with " _
                      & BI.RPSTotal & " total moves."
        ElseIf EllaInput = "s" And fUserInput = "s" Then                        'scissors - scissors
            Express.Curious()
            fResponse = "My SCISSORS attack your SCISSORS, but the score is still:" & vbCrLf & " . . . " _
                      & BI.RPSUserScore & " for you, and " & BI.RPSEllaScore & " for me, with " _
                      & BI.RPSTotal & " total moves."
        ElseIf EllaInput = "s" And fUserInput = "p" Then                        'scissors - paper
            BI.RPSEllaScore = BI.RPSEllaScore + 1
            Express.Smile()
            fResponse = "My SCISSORS slice your PAPER, improving the score:" & vbCrLf & vbCrLf & " . . . " _
                      & BI.RPSUserScore & " for you, and " & BI.RPSEllaScore & " for me, with " _
                      & BI.RPSTotal & " total moves."
        End If
        '-------------------------------------------------------------------------------------


        If GetInfo.ExtractQuit(fUserInput) Like "Quit" Then                     'user wants to quit the game
            fResponse = "Okay, we can quit for now.  Let me say that I rather enjoyed our little game :-)"
            Express.Talk()
            ' Because fResponse is no longer empty after this, the help branch below does not
            ' fire, and RPSTotal stays at -1.
            If BI.InfoStep < 10000 Then BI.InfoStep = BI.RespTotal + 4
            BI.RPSUserScore = 0
            BI.RPSEllaScore = 0
            BI.RPSTotal = -1
        End If

        ' Only an unmatched entry leaves fResponse empty; subtracting one undoes the increment at
        ' the top, so a typo does not count as a move.
        If fResponse = "" Then                                                  'user entry not understood
            fResponse = "I can take entries like roc, rock, pap, paper, sci, and scissors.  If you want to leave this game, try ""quit"" or ""uncle"" :-)"
            Express.Talk()
            BI.RPSTotal = BI.RPSTotal - 1                                       'invallid entry does not count for total moves
        End If

        ' Also tested on the mapped text, so a complaint that names a move, such as "not fair
        ' rock", has already become r and gets no extra line.
        If Util.LikeAny(fUserInput, "*cheat*", "*trust*", "*not fair*") Then    'be especially nice to the cheater
            Express.Concern()
            fResponse = "Hey, you can trust me more than any of your human so-called friends :-)  " & fResponse
        End If

        Response = fResponse
    End Function


End Class
