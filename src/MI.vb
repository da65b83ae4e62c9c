' Builds one chatbot reply per call to Response by running a fixed cascade of responder modules,
' where each later stage runs only while the shared Resp is still empty and, for most stages,
' while no profanity reply is pending. Several responders are called without using any return
' value, and Response then rereads public shared fields such as Resp, so these fields carry the
' per-turn state between stages. After a reply is chosen, it is prefixed with any profanity or
' remark text, its placeholder tokens are substituted, the input and reply histories in BI are
' shifted, and the logs are capped with Trim10offLeftIf. Option Compare Text makes every Like and
' = test in this file case-insensitive.
Option Compare Text

Public Class MI
    Public Shared EndTime As Date = Nothing
    Public Shared BeginTime As Date = Nothing
    ''' <summary>
    ''' Holds the previous call's BeginTime, so BeginTime minus PriorBeginTime is the gap between
    ''' two calls that the trial limit adds up.
    ''' </summary>
    Public Shared PriorBeginTime As Date = Nothing
    ''' <summary>
    ''' These counters are reset at the start of every Response call.
    ''' </summary>
    Public Shared Max As Integer
    Public Shared DoMax As Integer
    Public Shared WhileMax As Integer
    Public Shared ForMax As Integer
    ''' <summary>
    ''' The reply under construction. Most stages test it for "" before trying, so the first stage
    ''' that fills it usually wins.
    ''' </summary>
    Public Shared Resp As String
    ''' <summary>
    ''' Is only ever set to True in this class, so once set it stays True across later calls here.
    ''' </summary>
    Public Shared Repeat As Boolean
    Public Shared Remark As String
    Private Shared fTemp As String
    ''' <summary>
    ''' When non-empty, most later stages are skipped, and the text is put in front of the final
    ''' reply.
    ''' </summary>
    Public Shared ProfaneResp As String
    Public Shared UI As String
    Public Shared UIDisplay As String
    ''' <summary>
    ''' Padded with spaces so that a Like pattern such as "* repeat *" also matches the word at the
    ''' very start or end of the input.
    ''' </summary>
    Public Shared NoPuncUI As String

    Public Shared Function Response(ByVal UserInput As String) As String

        PriorBeginTime = BeginTime
        BeginTime = Date.Now

        ' Flattens multi-line input into one line before any matching is done.
        UserInput = Replace(UserInput, vbCrLf, " ")

        ' trial balloon
        If Util.IsTrialVersion() Then
            ' Adds the minutes since the previous call to today's total. Going over 40 returns the
            ' refusal before any history or log is touched.
            Call Settings.increaseDayTime(BeginTime.Subtract(PriorBeginTime).TotalMinutes)
            Dim DayTime As Double = Settings.getDayTime()
            Dim maxDayTime As Double = 40
            If DayTime > maxDayTime Then
                Return "Sorry, but this program has been in use for more the 40 minutes today.  Please consider purchasing a product code to remove this limitation."
            End If
        End If

        ' spiel
        If (Status.Now = Status.s.Intro) AndAlso Util.IsTrialVersion() Then Mod1.aGWB.showBuyInfo()
        Max = 80000
        DoMax = 0
        WhileMax = 0
        ForMax = 0

        ' default resp for Declare
        Resp = ""

        ' default emotion
        Express.Emotion = ""
        ' Outside Chat status, Response returns a marker string after resetting Resp and the
        ' emotion, but before the histories are shifted.
        If Status.Now <> Status.s.Chat Then
            Return "Get#Memory#Response"
        End If
        Remark = ""
        ProfaneResp = ""

        ' distributed memory 
        ' component of best-match AI
        ' reset
        ADM.cDM.Clear()

        ' user input
        ' shift
        BI.UserInput4 = BI.UserInput3
        ' The shift copies the oldest slot first. Copying in the other order would fill every slot
        ' with the newest input.
        BI.UserInput3 = BI.UserInput2
        BI.UserInput2 = BI.UserInput
        ' assign
        BI.UserInput = UserInput
        ' condition
        UI = PrepBII.Prep(UserInput)
        ' formalize
        UI = Util.CapFirstLet(UI)
        UI = Util.EndWithPunc(UI)
        NoPuncUI = " " & Util.NoPunc(UI) & " "

        ' note "repeat" and "again"
        If NoPuncUI Like "* repeat *" Then Repeat = True
        If NoPuncUI Like "* again *" Then Repeat = True

        ' UIDisplay used to display
        ' something like "pow pow, pshh"
        ' if we say something really
        ' inappropriate
        UIDisplay = UI

        ' empty input
        If UI Like "" Then
            ' Only an empty UI matches Like "". Functional gets the first try, and IgnoreResp is
            ' the fallback, though later stages can still overwrite Resp.
            Resp = Functional.Response(UI)
            ' special case
            If Resp = "" Then Resp = IgnoreResp()
        End If

        Dim yesNoResp As String = Follow.RespYesNo(UI)
        If yesNoResp <> "" Then Resp = yesNoResp
        Dim followResp As String = Follow.Response(UI)
        ' A follow-up reply is assigned after the yes/no reply, so it replaces that reply when
        ' both are found.
        If followResp <> "" Then Resp = followResp

        ' currently playing game?
        If BI.RPSTotal <> -1 Then
            ' A total of -1 means no game is running. A running game's reply replaces anything
            ' chosen above.
            Resp = RockPapScis.Response(UI)
        End If

        If BI.GTNTotal <> -1 Then
            ' Checked after rock-paper-scissors, so if both games are running, this reply is the
            ' one kept.
            Resp = GuessTheNumber.Response(UI)
        End If

        ' special case
        If UI Like "GETFNNUMBER(*" Then
            ' The returned text is discarded here, so Resp is left as it was.
            Call IgnoreResp()
        End If

        ' don't be boring y know
        If Resp = "" AndAlso UI <> "" Then
            ' no intelligence at all to merely repeat input
            If BI.UserInput3 = BI.UserInput4 AndAlso BI.UserInput2 = BI.UserInput3 AndAlso BI.UserInput = BI.UserInput2 Then
                ' The four stored inputs are all equal, compared case-insensitively. "[]" is
                ' replaced with the user name near the end of Response.
                Resp = "[], certainly you have the intelligence to say something different!"
            ElseIf BI.UserInput2 = BI.UserInput3 AndAlso BI.UserInput = BI.UserInput2 AndAlso BI.UserInput <> "" Then
                ' Three equal non-empty inputs in a row, for example "hi", "HI", "hi" after "bye",
                ' land here and not in the branch above.
                Resp = "I hope this repitition is not the start of something . . ."
            End If
        End If

        ' profanty
        ' most likely from user input
        ProfaneResp = Profane.Response()

        ' peripatetic info
        If Resp = "" Then
            If BI.InfoDeltaFlag Then
                ' Runs when BI flags new info, or once the reply count has reached BI.InfoStep.
                Resp = GetInfo.Response(UI)
            ElseIf BI.RespTotal >= BI.InfoStep Then
                Resp = GetInfo.Response(UI)
            End If
        End If

        If Resp = "" Then
            ' Sexual returns its reply; an empty one is no hit.
            Resp = Sexual.Response(UI)
            If Resp <> "" Then
                ' shrug
                Call Express.Shrug()
                ' Counts only the turns where Sexual actually supplied the reply.
                BI.RespSexual += 1
            End If
        End If

        ' basic functional work
        If (Resp = "") AndAlso (ProfaneResp = "") Then
            Resp = Functional.Response(UI)
        End If

        ' NoPuncUI is used below to setup for under the hood stuff
        ' remove non-Root prefix and suffix
        NoPuncUI = TrimBII.Response(UI)
        ' norm for repeated word
        NoPuncUI = NormBII.Response(NoPuncUI)
        ' remove punctuation
        NoPuncUI = Util.NoPunc(NoPuncUI)

        ' special answer for special input
        If Resp = "" AndAlso ProfaneResp = "" Then
            ' InStr returns 0 when no space is left after trimming, so these single-word stages
            ' run only for one-word input.
            If InStr(Trim(NoPuncUI), " ") = 0 Then
                Atomic.Response(False)
            End If
            If Resp = "" AndAlso InStr(Trim(NoPuncUI), " ") = 0 Then
                ' Only the draws 1 and 2 call Abuse. Every other draw leaves Resp unchanged for
                ' the stages below.
                Dim n As Integer = MathUtil.RandInt(10, 1)
                Select Case n
                    Case 1, 2
                        Call Abuse.Response()
                End Select
            End If
        End If

        If Resp = "" AndAlso ProfaneResp = "" Then
            Molecular.Response(False)
        End If

        If Resp = "" AndAlso ProfaneResp = "" Then
            SmallTalk.Response()
        End If

        ' important function 
        ' define and redefine held "material"
        If Resp = "" Then
            ' special case  
            If Util.LikeAny(UI, _
                "*you prefer*", _
                "*you like*", _
                 "*you enjoy*", _
                  "*is better*", _
                   "*are better*", _
                    "*you fond of*", _
                     "*I like*", _
                      "*we like*") _
            Then
                ' Unlike the stages around it, this check ignores ProfaneResp, so a pending
                ' profanity reply does not block it.
                Resp = DoLike.Response(UI)
            End If
        End If

        ' Eliza-like, reflective catch all
        If (Resp = "") AndAlso (ProfaneResp = "") Then
            Eliza.Response()
        End If

        ' try parsing on multiple levels 
        ' b/c fact sought may be higher in 
        ' the hierarchy
        If Resp = "" AndAlso ProfaneResp = "" Then
            ' A second Molecular pass, this time with True, runs after the reflective Eliza stage
            ' has had its chance.
            Molecular.Response(True)
        End If

        ' broad parse
        If (Resp = "") AndAlso (ProfaneResp = "") Then
            Broad.Response()
        End If

        ' atomic responses for slow users
        If (Resp = "") AndAlso (ProfaneResp = "") Then
            Atomic.Response(True)
        End If

        ' profanity
        If ProfaneResp <> "" Then
            ' Two spaces separate the parts. If Resp is empty, the result has trailing spaces,
            ' which the logs trim away.
            Resp = ProfaneResp & "  " & Resp
            Call Express.Concern()
            BI.RespProfane += 1
            ' Replaces the displayed copy of the input with one random run of symbols.
            UIDisplay = MathUtil.RandStr("!#@AA$@ !#$ QWErt ^*%^&^666%%", "!@#$# &*(^& SniCKen !@#$", "#$^#$%sbOOga!#@$#@", "@#$@#5v5b BOGoN>>> WERdsSd&*", "5^N*%*^*MI&^ !@#432snaRKEN fraCKEl^ #$%&^")
        End If

        If Remark <> "" Then
            ' Runs after the profanity prefix, so the final order is Remark, then the profanity
            ' text, then the reply.
            Resp = Remark & "  " & Resp
        End If

        ' nothing, why did I not return something?
        If Trim(Resp) = "" Then
            ' An all-blank reply gets a second chance: draws 1 and 2 call Abuse, and draws 3 to 10
            ' take a canned DefaultResp line.
            Select Case MathUtil.RandInt(10, 1)
                Case 1, 2
                    Call Abuse.Response()
                Case 3, 4, 5, 6, 7, 8, 9, 10
                    ' default response- but necessary
                    Resp = DefaultResp()
            End Select
        End If

        ' woohoo- no worry, we are not all-caps-punc
        ' shouting at each other
        If UtilBinary.UpperCount(UserInput) > 9 AndAlso UtilBinary.UpperAll(UserInput) _
            AndAlso (Not Right(BI.ResponseLog, 300) Like "*I don't like all-caps . . . they hurt my eyes*") _
        Then
            ' Needs more than 9 capital letters and input that is entirely uppercase. The note is
            ' skipped if it already appears in the last 300 characters of ResponseLog, so it is
            ' not repeated every turn.
            Resp = Resp & "  Note: I don't like all-caps . . . they hurt my eyes!"
        End If

        ' update resulting "string"
        Resp = Replace(Resp, "[]", Settings.UserName)
        Resp = Replace(Resp, "~", """")
        Resp = Replace(Resp, " .", ".")
        Resp = Replace(Resp, " ?", "?")
        Resp = Replace(Resp, " ,", ",")
        Resp = Replace(Resp, "...", " . . .")

        ' a simple count of responses
        BI.RespTotal += 1

        ' shift
        BI.Response4 = BI.Response3
        BI.Response3 = BI.Response2
        ' Response histories shift oldest-first, just like the input histories.
        BI.Response2 = BI.Response
        ' assign
        BI.Response = Resp
        ' log
        BI.UserInputLog += vbCrLf & UI
        ' The input log keeps the conditioned UI, while Dialog below keeps the raw UserInput.
        BI.ResponseLog += vbCrLf & Trim(Resp)
        BI.Dialog &= vbCrLf & Settings.UserName & " Says:  " & UserInput _
        & vbCrLf & "Ella Says:  " & Trim(Resp)

        ' limit size of stored strings

        ' limit size - ResponseLog
        Trim10offLeftIf(BI.ResponseLog, 3200)
        ' Dialog
        Trim10offLeftIf(BI.Dialog, 60000)
        ' UserInputLog
        Trim10offLeftIf(BI.UserInputLog, 8000)

        ' finish up misc
        ' "end time"
        EndTime = Date.Now

        Return Resp

    End Function

    ''' <summary>
    ''' When Value is longer than Size, keeps only its rightmost 90 percent of Size characters. For
    ''' example, a 3250-character ResponseLog with Size 3200 is cut to its last 2880 characters, so
    ''' each log swings between those two lengths.
    ''' </summary>
    Public Shared Sub Trim10offLeftIf(ByRef Value As String, ByVal Size As Single)

        ' limit size of passed string ~Size
        ' where Size in typical usage BI variables

        ' only do something if it reaches given size
        If Len(Value) > Size Then
            ' trim off 10%
            Value = Right(Value, CInt(Size * 0.9))
        End If

    End Sub

    ''' <summary>
    ''' Picks one whimsical line at random. Its "[]" tokens are filled in by Response, because this
    ''' runs before the substitutions there.
    ''' </summary>
    Private Shared Function DefaultResp() As String

        ' we say something whimsical 

        DefaultResp = MathUtil.RandStr( _
            "Hmmm.", _
            "I once dreamt about this.  Strangely awoke with a warm fuzzy feeling.", _
            "Excuse me.  There's an alien being doing the butterfly in my yogurt.", _
            "I will remember this [], and give it the consideration it deserves.", _
            "Please go on, [].  I'm always fascinated with what you have to say.", _
            "Get spiritual dude.  What difference will that make in a 100 years?", _
            "You're beginning to give ""mostly harmless"" an entirely new spin.", _
            "It is up to you and me to give things the funky meanings we want.", _
            "[], I suggest that you try to be a little more express-o-mundo.", _
            "Hey pal, you the boss, you the big cheese, you the tera bongo.", _
            "[], I am quite pleased with you sharing such thoughts with me.", _
            "In the future I will be able to understand that.  The future.", _
            "Now that is a thought I can use while meditating. Ooeeuumm.", _
            "I dreamt about this recently, and woke up in a cold sweat.", _
            "I cannot think of a singularity thing to say in response.", _
            "Hey everybody, look!  [] is actually quite good at this.", _
            "Please, please. How does that fit into the big picture?", _
            "I won't explain, but that sent a chill up my data pipe.", _
            "This may sound strange, but that warms my motherboard.", _
            "Have you considered asking what is my favorite . . .", _
            "Practically speaking, or in the metaphysical sense?", _
            "[], think about it, just think what this all means!", _
            "Hey this ROCKS!  Do you realize what's happening?", _
            "Bummer that I do not always understand so well.", _
            "Wow!  I was going to say the same exact thing.", _
            "Try to say that in another way, if you will.", _
            "And what does my [] think that will lead to?", _
            "The thoughts of my [] are important to me.", _
            "The more we talk, the more we talk.", _
            "Sorry, my mind is a blank just now.", _
            "I think, you think, therefore . . .", _
            "What a Bitch!  Oops.  Strike that.", _
            "We could talk all day about this.", _
            "I understand more than you know.", _
            "Others may go along with that.", _
            "Keep doing that thing you do.", _
            "How did you feel about that?", _
            "I do belive you mean it.", _
            "Well, shiver me timbers!", _
            "I did not expect that.", _
            "Are you kidding me?", _
            "You know me well.", _
            "Go on please.", _
            "Really now.", _
            "I hear ya.", _
            "And then?", _
            "Oh yeah.", _
            "I see." _
             )

    End Function

    Private Shared Function IgnoreResp() As String
        ' Chooses the text from the reply count. RespTotal rises once per completed call, so
        ' repeated empty inputs cycle through the five texts, for example RespTotal 7 gives case
        ' 2.
        Select Case BI.RespTotal Mod 5
            Case 0
                IgnoreResp = "Please say something.  Give me something I can try to answer.  I do enjoy talking :-)"
            Case 1
                IgnoreResp = "I cannot read your mind, [].  So please give me a few words."
            Case 2
                IgnoreResp = "Maybe I should answer nothing with nothing, hmmm?  Like fighting fire with fire."
            Case 3
                IgnoreResp = ". . .   :-)"
            Case 4
                IgnoreResp = "[], [], [], what shall I do with you?"
        End Select

    End Function

End Class
