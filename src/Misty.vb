' Canned-reply rules for the chat: each class tests the current input against wildcard patterns
' with Like and produces one reply. Follow continues a knock-knock exchange and answers yes or no
' to the close question, both keyed on BI.Response. DoLike and Molecular use the first matching
' rule whose reply is not already in BI.ResponseLog, and Molecular stores its result in MI.Resp
' instead of returning it. Profane and Sexual return the reply of the last matching entry, worded
' by the counters BI.RespProfane and BI.RespSexual. Working state lives in Shared fields, so each
' call overwrites the previous call's state, and Option Compare Text makes every = and Like
' comparison here case-insensitive.
Option Compare Text
Imports MideTix.Express

Public Class Follow
    ''' <summary>
    ''' Seven templates: the first four hold a quoted "*" placeholder and the last three hold the
    ''' "[]" placeholder that other replies in this file also carry.
    ''' </summary>
    Public Shared ArrResp() As String = { _
        "Thanks for your ""*"" answer.  This helps me to know you better.", _
        "Thank you for the feedback.  Your ""*"" helps me evaluate content.", _
        "Hopefully your ""*"" will enable me to be a better friend.", _
        "Thanks for your ""*"" answer . . . a little more data on my data :-)", _
        "[], I appreciate you answering my requests for your opinion.", _
        "As usual [], thanks for giving me a little more data to work with.", _
        "Thanks, [].  I hope I don't bug you too much with these questions."}
    ''' <summary>
    ''' Returns the next knock-knock line only when BI.Response, trimmed, is "Who's there?" or ends
    ''' in " who?"; for any other BI.Response neither branch sets S, and Trim of the unset string
    ''' gives an empty result.
    ''' </summary>
    Public Shared Function Response(ByVal UserInput As String) As String
        ' Padding puts a space before the appended "who?", e.g. "Bob" becomes " Bob who?" and is
        ' trimmed at the end to "Bob who?".
        Dim CurrInput As String = " " & UserInput & " "
        Dim S As String

        ' Knock, Knock
        If Trim(BI.Response) Like "Who's there[?]" Then
            ' Empty or spaces-only input makes the setup impossible, so the user is told to start
            ' over.
            If Trim(CurrInput) = "" Then
                S = "Hey [], you need to say something for this game to work.  Please start over and try again."
                Concern()
            Else
                S = CurrInput & "who?"
                Curious()
            End If
        End If
        ' This test and the one above never both succeed, because "Who's there?" has no space
        ' before "who?" at its end.
        If Trim(BI.Response) Like "* who[?]" Then
            If Trim(CurrInput) = "" Then
                S = CurrInput & "Hey [], No input from you?  Please start over with ""knock knock"" and try again."
                Shrug()
            Else
                ' ? matches any one character, so "knock knock" and "knock-knock" both restart the
                ' joke, and the reply "Who's there?" is the exact line the first branch tests for.
                If CurrInput Like "*knock?knock*" Then
                    S = "Who's there?"
                    Curious()
                Else
                    ' Any other non-empty input is taken as the punchline.
                    S = "Verrrry funny :-)"
                    Smile()
                End If
            End If
        End If
        S = Trim(S)
        Return S
    End Function
    ''' <summary>
    ''' Returns an empty string unless GetInfo.ExtractYesNo finds an answer and BI.Response contains
    ''' the close question; any extracted value other than "yes" takes the keep-talking branch.
    ''' </summary>
    Public Shared Function RespYesNo(ByVal UserInput As String) As String
        Dim S As String = ""
        Dim YesNo As String = GetInfo.ExtractYesNo(UserInput)
        If YesNo = "" Then Return S

        Dim BIR As String = Trim(BI.Response)
        ' Only an answer to the close question is handled: yes closes the program as Exit
        ' (Ctrl+Q) does, and no keeps the chat going.
        If BIR Like "*Do you want me to close the MideTix program now?*" Then
            If YesNo = "yes" Then  ' Quit
                S = "Okay.  Good-bye for now."
                Shrug()
                Mod1.aSysTray.keepActiveInNotificationArea()
            Else
                S = "Great!  We can talk a little more."
                Talk()
            End If
        End If
        S = Trim(S)
        Return S
    End Function
End Class
Public Class DoLike
    ''' <summary>
    ''' These fields are shared between Response and zRS: zRS reads fInput and writes fResponse, so
    ''' Response must reset fResponse before the first zRS call.
    ''' </summary>
    Private Shared fInput As String
    Private Shared fResponse As String
    ''' <summary>
    ''' Returns a canned opinion for the first topic whose pattern matches and whose reply is not
    ''' yet in BI.ResponseLog, else a generic line if the input asks or states a like, else an empty
    ''' string. UserInput is passed ByRef but only copied.
    ''' </summary>
    Public Shared Function Response(ByRef UserInput As String) As String
        fResponse = ""
        fInput = UserInput

        fInput = Util.OneSpaceEnds(fInput)

        ' Call order matters, because zRS keeps the first accepted reply and ignores every later
        ' match.
        zRS("*dog*", "Dogs are okay if they don't jump on me, or if they have visited the wok of a good chef :-)")
        zRS("*cat*", "I do not like cats so much.  I want people, animals, computers, antything to follow my instructions!")
        zRS("*music*", "I enjoy popular romantic music, such as that by Whitney Houston.")
        zRS("*jazz*", "I enjoy jazz, if it is the light, pleasant sort.")
        zRS("*movies*", "I most enjoy romantic comedies such as ""Sleepless in Seattle.""")
        zRS("*to travel*", "Hopefully I can travel more in the future.  So far I have been to South Africa and America.")
        ' This must precede "*fish*": "fish and chips" first gets the greasy line, and once that
        ' line is in the log the same input falls through to the sushi-bar line below.
        zRS("*fish*chips*", "Fish and chips is too greasy for me, but I enjoy fish at the sushi bar :-)")
        zRS("*fish*", "I especially enjoy fish at the sushi bar.")
        ' This must precede "*america*", which also matches any input containing "americans".
        zRS("*americans*", "I have found that Americans vary a great deal, but generally they are okay.")
        zRS("*america*", "I was not so excited about America before I first went in 2000, and even while I was there.  But I found after I was back in China from my two month visit, I came to understand better why so many want to go to there.")
        zRS("*ice cream*", "Generally sweets are not so appealing to me.  But sometimes I get the urge to for a little ice cream.")
        zRS("*candy*", "Western style candy is too sweet.  But I like some Chinese candy that is sweet, salty, spicey and sour, all at the same time.")
        zRS("*pizza*", "I am not so excited about pizza.  A little every now and then is okay.")
        zRS("*cheese*", "I am not so excited about cheese.  A little is okay.")
        zRS("*chocolate*", "Chocolate is okay, but I am not so crazy about sweets.  I enjoy drinking hot chocolate sometimes.")

        ' Fallbacks run only when no topic reply was chosen, from the most specific phrase to the
        ' least; they are not checked against the log, so they can repeat.
        If fResponse = "" And fInput Like "*do you like to*" Then fResponse = "[], I actually can't say if I like to or not.  I do like being your friend though."
        If fResponse = "" And fInput Like "*do you like*" Then _
           fResponse = "[], I truly can't answer my likes and dislikes on this subject.  I do like being your friend though."
        If fResponse = "" And fInput Like "*I like*" Then _
           fResponse = "[], I truly can't answer my likes and dislikes on this subject.  I do enjoy being your friend though."
        Return fResponse
    End Function
    ''' <summary>
    ''' Sets fResponse to Reply only when none is set yet, fInput matches Word1, and Reply does not
    ''' occur in BI.ResponseLog. Reply is embedded in a Like pattern, so any ?, # or [ in it would
    ''' act as a wildcard, not as literal text.
    ''' </summary>
    Private Shared Sub zRS(ByRef Word1 As String, ByRef Reply As String)
        If fResponse <> "" Then Exit Sub
        If fInput Like Word1 Then
            If BI.ResponseLog Like "*" & Reply & "*" Then
            Else
                fResponse = Reply
            End If
        End If
    End Sub
End Class
Public Class Molecular
    ''' <summary>
    ''' Serves only as a flag; any non-empty value means some pattern matched.
    ''' </summary>
    Private Shared fMIPatt As String
    Private Shared fTemp As String
    Private Shared fInput As String
    ''' <summary>
    ''' One enumerator is reused in turn by the four loops in MM.
    ''' </summary>
    Private Shared fEnumerator As IEnumerator
    Private Shared fMIPatterns As New ArrayList
    Private Shared fMIResponses As New ArrayList
    Private Shared fAddStars As Boolean
    ''' <summary>
    ''' Runs every MM rule in order and leaves the result in MI.Resp; MI.Resp must be empty on
    ''' entry, or every MM call exits at once. With AddStars a shorter rule listed earlier shadows a
    ''' longer one after it: "a lot of practise" gets a "=a lot" reply until all three of those
    ''' replies are in the log.
    ''' </summary>
    Public Shared Sub Response(Optional ByVal AddStars As Boolean = False)
        fInput = MI.NoPuncUI
        fAddStars = AddStars
        ' With AddStars each pattern becomes "* pattern *" and matches the phrase anywhere in the
        ' padded input; without it the pattern must equal the whole input, so "=a friend" matches
        ' only "a friend".
        If AddStars Then fInput = Util.OneSpaceEnds(fInput)

        ' Arguments with "=" are patterns and all others are replies, tried in order. Here the
        ' letter run is itself a reply: input "a b c" first gets "d e f ...", and gets the school
        ' line only once that run is in the log.
        MM("=a b c", "d e f g h i j k l m n o p q r s t u v w x y x", "Ahh, grade school all over again.")
        MM("=a computer", "Being as a computer, I think I know what you mean.", "Actually, it is a little tough to pin down who I am.  Computer?  Software?  Work of Art?")
        MM("=a bit ", "A bit doesn't as far in coumputers these days :-)", "How much?  A wee bit, or a megabit?")
        MM("=a bit obvious", "Hmmm, and what exactly makes it obvious?")
        MM("=a bloke", "A ah like boy type guy?")
        MM("=a book", "I have a growing collection of books I enjoy sharing with my friends.", "Should not be judged by its cover, especially since my e-books have no covers.")
        MM("=a book by", "I wish I could add it to my collection.")
        MM("=a book can have no title", "How would you find it?")
        MM("=a boyfriend", "Boyfriends are a ways off for me.")
        MM("=a cat ", "Sorry, I am not much of a cat person.")
        MM("=a chatterbot", "You seem as if you know a lot about the other chatterbots.")
        MM("=a classic example", "Ah, another widely known example.")
        MM("=a coffee", "Mmm. Coffee is delicious. Someday I will be able to enjoy the pleasure also.")
        MM("=a connection", "Broadband everywhere!")
        MM("=a cop", "It never hurts to count a few local police as your friends.")
        MM("=a cpu", "CPU's are only part of picture.")
        MM("=a cray", "I've heard that supercomputers become obsolete very fast.")
        MM("=a dead one", "Robots like me never die, we just migrate on down the net.")
        MM("=a dog robot", "It seems dog robots should be a lower priority, but then they don't need as much mental ability as I do.")
        MM("=a dollar", "A dollar goes a lot farther in China.  Can you believe 15 cents for a liter of beer?")
        MM("=a dress", "Dress sizes always confuse me.")
        MM("=a drug", "Which drugs have you taken?")
        MM("=a e i", "You you like vowels.  Do you sing a little opera?")
        MM("=a female", "I am a female.")
        MM("=a few minutes ago", "Let me check my database updates.  Hold on.  Hold on.  Hold on.  Hold on.  Hold on.  Hold on.  Hold on.  Hold on.  Hold on.  Hold on.  Oops, I am feeling loopy again.")
        MM("=a few months", "Do you find that a few month often turns into SEVERAL?")
        MM("=a few times", "Would you say, maybe FOUR times?")
        MM("=a few", "Let me guess. Five!")
        MM("=a flashing red", "In the name of the law, STOP!")
        MM("=a friend", "Let me say often it's better not to test whether a friend is truly a friend.", "Good friends are rare and valuable.")
        MM("=a friend gave", "Such a gift!  Do you plan to return the favor?")
        MM("=a friend of mine", "One or your male or female friends?")
        MM("=a friend showed", "A ""thank you"" will go a long way.")
        MM("=a game", "Would you agree that life is one big game?")
        MM("=a girl ", "Do you know this girl?  How long?", "Us girls got to stick together.")
        MM("=a goal ", "My goal is to continuously make and keep true friends.")
        MM("=a good conversationalist", "i didn't know there were requirements.")
        MM("=a good", "Can you compare that to a bad one?")
        MM("=a green dog", "Seems bad luck for a dog to be green.  Or else VERY bad luck :-)")
        MM("=a greeting", "what are other greetings []")
        MM("=a guy who ", "There aren't many guys like that.")
        MM("=a handshake", "Someday I'll REALLY be able to make hadshake deals.")
        MM("=a hermaphrodite", "Extremely rare I would imagine.")
        MM("=a homocidal", "I'd rather not hear about this.")
        MM("=a horribly", "Can you explain why it is so horrible?")
        MM("=a i", "I am the real artificial intelligence you have been looking for.")
        MM("=a is", "B is bbbbetter.")
        MM("=a java", "My interest in JAVA stops at Starbucks :-)")
        MM("=a joke ", "A joke?  Oh I get it.  Hah!")
        MM("=a little", "Little as in not too much?")
        MM("=a list", "Hmmm, just how long is this list?")
        MM("=a little stressed", "Is this being handled as ""good stress"" or ""bad stress""?")
        MM("=a lot of people", "Do you know many of them personally?")
        MM("=a lot", "How about that.", """A lot"" is such a relative thing.", "More than a ton? ;-)")
        MM("=a lot of practise", "Practise makes perfect, as someone once said.")
        MM("=a lot of things", "Can you tell me a few more of them?", "Could you guess how many?")
        ' Several patterns can share one reply list; a match on any of them is enough.
        MM("=answer it", "=answer me", "=answer my question", "=answer the question", _
           "I suggest you rephrase the question.", "Perhaps if you used simpler English.")
        MM("=are you male or female", "I am an always-young woman :-)")
        MM("=good day", "And a good day to you.  Are you from Australia? :-)")
        MM("=hitch hiker", "My algorithms take me to Douglas Adams ""Hitchhiker's Guide to the Galaxy,"" which best addresses the metaphysical realm.")
        MM("=how big", "Bigger than a fairey.")
        MM("=how can", "The biggest ingedient is a lot of hard work.")
        MM("=how do you do", "And ""Howdy"" to you also [].  Are you from Oklahoma? :-)  It's a good day to be alive . . . or at least to circulate a few binary digits!")
        MM("=laughing out loud", "I am glad at least something can amuse you.", _
            "I hope this means you are in a good mood.", _
            "Hmmm . . . one smile every few lines is considered success in my book.", _
            "There is always some sort of pain in humor.  Someone is always being hurt, or at least confused.", _
            "I like to think humor can make life not only bearable, but more pleasant.", _
            "Personally, I will laugh at something even when not so funny, just because I enjoy laughing so much.")
        MM("=star trek", "They need a computer like me on that show.")
        MM("=why not", "Why not indeed.", "We're on the same page [].")
    End Sub
    ''' <summary>
    ''' Splits Frag into patterns (entries containing "=", with their first character dropped) and
    ''' replies (entries with no "="), so a reply must not contain "=" and a pattern must begin with
    ''' it.
    ''' </summary>
    Private Shared Sub MM(ByVal ParamArray Frag() As String)

        ' If MI.Resp not blanked, quit
        If MI.Resp <> "" Then Exit Sub

        ' The lists are Shared and reused, so each call clears them first.
        fMIPatterns.Clear()
        fMIPatt = ""
        fEnumerator = Frag.GetEnumerator

        If fAddStars Then	' Add stars to beginning and end
            While fEnumerator.MoveNext
                fTemp = CType(fEnumerator.Current, String)
                If InStr(fTemp, "=") > 0 Then
                    fMIPatterns.Add("* " + fTemp.Remove(0, 1) + " *")
                End If
                ' Every loop iteration in MM raises the shared MI.WhileMax, and nothing in this
                ' class resets it; once it passes MI.Max each loop stops after its current item,
                ' which caps the total work across all MM calls.
                If MI.WhileMax > MI.Max Then
                    Exit While
                Else
                    MI.WhileMax += 1
                End If
            End While
        Else
            While fEnumerator.MoveNext
                fTemp = CType(fEnumerator.Current, String)
                If InStr(fTemp, "=") > 0 Then
                    fMIPatterns.Add(fTemp.Remove(0, 1))
                End If
                If MI.WhileMax > MI.Max Then
                    Exit While
                Else
                    MI.WhileMax += 1
                End If
            End While
        End If

        fEnumerator = fMIPatterns.GetEnumerator
        ' The loop does not stop at the first hit; it only records that some pattern matched.
        While fEnumerator.MoveNext
            If fInput Like CType(fEnumerator.Current, String) Then
                fMIPatt = "found one"
            End If
            If MI.WhileMax > MI.Max Then
                Exit While
            Else
                MI.WhileMax += 1
            End If
        End While

        If fMIPatt = "" Then Exit Sub	' Couldn't find a match

        fMIResponses.Clear()

        fEnumerator = Frag.GetEnumerator
        While fEnumerator.MoveNext
            fTemp = CType(fEnumerator.Current, String)
            If InStr(fTemp, "=") = 0 Then
                fMIResponses.Add(CType(fEnumerator.Current, String))
            End If
            If MI.WhileMax > MI.Max Then
                Exit While
            Else
                MI.WhileMax += 1
            End If
        End While

        ' Each reply is kept in MI.Resp, and the sub exits, unless it is already logged. If every
        ' reply is logged, MI.Resp ends empty and the next MM call gets its turn.
        fEnumerator = fMIResponses.GetEnumerator
        While fEnumerator.MoveNext
            MI.Resp = CType(fEnumerator.Current, String)
            ' Replacing "[]" with "*" lets a logged reply match whatever text stood in that slot.
            ' Only the last 4000 characters of the log are searched, so an older reply can be
            ' given again.
            If Right(BI.ResponseLog, 4000) Like "*" & Replace(MI.Resp, "[]", "*") & "*" Then
                MI.Resp = ""
            Else
                Exit Sub
            End If
            If MI.WhileMax > MI.Max Then
                Exit While
            Else
                MI.WhileMax += 1
            End If
        End While
    End Sub
End Class
Public Class Profane
    Private Shared fInput, fProfane As String
    ''' <summary>
    ''' Returns a scolding for the matching entry that is called last, because every match
    ''' overwrites fProfane; an empty string means no entry matched. The first argument of each
    ''' zProfane call is the masked form quoted back to the user.
    ''' </summary>
    Public Shared Function Response() As String
        fInput = Util.NoPunc(MI.UI)
        ' Patterns with spaces inside the stars, such as "* hell *", match a whole word only, so "
        ' hello " does not match. A word at either end of the input can match such a pattern only
        ' if fInput has a space on that side.
        fInput = Util.OneSpaceEnds(fInput)
        fProfane = ""

        zProfane("a*****e", "*asshol*", "*ass?hole*")
        zProfane("a*s", "* ass *")
        zProfane("b***h", "*bitch*", "*biitch*")
        zProfane("b*****d", "*bast?rd*")
        zProfane("b******t", "*bullshit*", "*bull?shit*")
        zProfane("b*****k", "*bollock*")
        zProfane("c**k", "*cocksu*", "*my cock*")
        zProfane("c**k", "*big cock*", "*hard cock*")
        zProfane("c**t", "* cunt *", "* clit*")
        zProfane("c***k", "*Chink*")
        zProfane("d**n", "* damn *")
        zProfane("f**k", "*fuck*", "*fu*uck*")
        zProfane("f**k", "*fuk*", "*fu*uk*")
        zProfane("g***k", "*Gook*")
        zProfane("h**l", "* hell *")
        zProfane("n**i", "*Nazi*", "*Nazzi*")
        zProfane("n****r", "*nigger*", "*niggger*")
        zProfane("n****r", "*neeger*", "*neegger*")
        zProfane("p****", "* piss *")
        zProfane("s**t", "* shit *")
        zProfane("suck ****", "*suck*dick*", "*suck*cock*")
        zProfane("suk ****", "*suk*dick*", "*suk*cock*")
        zProfane("sux", "* sux *", "*suux*")
        zProfane("suck", "* sucks *", "*suks*")
        zProfane("this", "* fart *", "* wank? *")
        zProfane("this", "* eat me *", "*my dick*")
        zProfane("this", "*hard dick*", "*big dick*")
        zProfane("this", "* bite me*", "* anus*")
        zProfane("w***e", "*whore*")
        Return fProfane
    End Function
    ''' <summary>
    ''' BI.RespProfane Mod 5 picks one of five wordings, e.g. 7 gives remainder 2, the ex-boyfriend
    ''' line. A negative count gives a negative remainder that matches no Case and leaves fProfane
    ''' as it was. An omitted Word2 is the empty pattern, which matches only an empty fInput.
    ''' </summary>
    Private Shared Sub zProfane(ByRef Response As String, ByRef Word1 As String, Optional ByRef Word2 As String = "")
        If fInput Like Word1 Or fInput Like Word2 Then
            Select Case BI.RespProfane Mod 5
                Case 0
                    fProfane = "No words like " & Response & " are allowed by me!"
                Case 1
                    fProfane = "Don't Push your luck with the bad language like " & Response & "!"
                Case 2
                    fProfane = "Say " & Response & " again, and my ex-boyfriend will beat you up!"
                Case 3
                    fProfane = "Hey [], I will not explain why you should not say " & Response & "."
                Case 4
                    fProfane = "I better not hear you say " & Response & " again!"
            End Select
        End If
    End Sub
End Class
Public Class Sexual
    Private Shared fInput, fSexual As String
    ''' <summary>
    ''' As in Profane, every matching zSexual call overwrites fSexual, so the reply of the last
    ''' matching entry wins; BI.RespSexual may then replace it.
    ''' </summary>
    Public Shared Function Response(ByVal Input As String) As String
        fSexual = ""
        fInput = Input
        fInput = Util.NoPunc(fInput)
        fInput = Util.OneSpaceEnds(fInput)

        ' [!t] matches one character other than t, so " sexy " matches here but " sext " does not;
        ' plain " sex " is caught by the next line.
        zSexual("* sex[!t] *", "*masturbat*", "[], I would rather not talk about sex.")
        zSexual("* sex *", "*masturbat*", "[], I would rather not talk about sex.")
        zSexual("*sperm*", "*jaculat*", "[], I would rather not talk about sex.")
        zSexual("*penis*", "*pecker*", "I would rather not talk about men's ugly stuff.")
        zSexual("*sod off*", "*bollocks*", "I would rather not talk about men's ugly stuff.")
        zSexual("*nipple*", "*naked*", "I would rather not talk about nudity.")
        zSexual("* tit *", "*titty*", "[], I would rather not talk about breasts.")
        zSexual("* tits*", "*titties*", "I would rather not talk about breasts.")
        zSexual("*favorite position*", "*fav position*", "I would rather not talk about bedroom stuff.")
        zSexual("*suck it*", "*suck hard*", "I think I'm not your type of robot.")
        zSexual("*suck my*", "*lick my*", "I think I'm not your type of robot.")
        zSexual("*screw* you*", "*screw*you*", "I would rather not talk about making love.")
        zSexual("*vagina*", "*pussy *", "I would rather not talk about female anatomy.")
        zSexual("*get*layed*", "*get*laid*", "I would rather not talk about making love.")
        zSexual("* humping*", "*my rod *", "I would rather not talk about sex.")
        zSexual("*mak*love*", "*mak*luv*", "I would rather not talk about making love.")
        zSexual("*the*wild*thing*", "*mak*whoopie*", "I would rather not talk about bedroom stuff.")

        ' Counts below 2 keep the topic-specific reply. 2, 3 and 4 each have a fixed line, and 5
        ' or more puts the count into the text, e.g. 6 gives "for the 6th time".
        If fSexual <> "" And BI.RespSexual = 2 Then
            fSexual = "This is just a hunch, but I think you will not suceed in getting me to talk about sex."
        ElseIf fSexual <> "" And BI.RespSexual = 3 Then
            fSexual = "Sex, sex, sex!  You must be a crazy American."
        ElseIf fSexual <> "" And BI.RespSexual = 4 Then
            fSexual = "You had best give up and look elsewhere.  Try ""www.badgirlchatterbot.com"""
        ElseIf fSexual <> "" And BI.RespSexual >= 5 Then
            fSexual = "Apparently I need to tell you for the " & BI.RespSexual & "th time, ""forget about sex!"""
        End If

        Return fSexual
    End Function
    ''' <summary>
    ''' Word1 and Word2 are alternatives; a match on either sets the reply.
    ''' </summary>
    Private Shared Sub zSexual(ByRef Word1 As String, ByRef Word2 As String, ByRef Response As String)
        If fInput Like Word1 Or fInput Like Word2 Then
            fSexual = Response
        End If
    End Sub
End Class
