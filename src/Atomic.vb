' Answers short or keyword inputs with canned replies from a fixed table. Response stores the
' punctuation-free input and the AddStars choice in shared fields, then calls MM once per topic
' group in the order listed. MM turns the group's "=" fragments into Like patterns and tests the
' input against them. On a match it sets MI.Resp to the first reply not found in the last 4000
' characters of BI.ResponseLog. Each MM call returns at once when MI.Resp is already filled, so
' the earliest group that both matches and has an unused reply wins.
Option Compare Text

''' <summary>
''' A class named Atomic seems appropriate as it tends to contain my
''' "atoms" or the most basic of facts along with responses.
''' </summary>
Public Class Atomic
#Region " Sub MIPatterns"

    ''' <summary>
    ''' Atomic response based on user input which is not necessarily atomic.
    ''' </summary>
    ''' <param name="AddStars">To add stars at the ends of the user pattern</param>
    Shared Sub Response(Optional ByVal AddStars As Boolean = False)
        '
        ' Initialize basic user input
        fInput = MI.NoPuncUI
        ' MM reads fInput and fAddStars from shared fields, not from parameters, so both must be
        ' set here before the first MM call.
        fAddStars = AddStars
        ' The input goes through Util.OneSpaceEnds first, because the "* word *" patterns built in
        ' MM need a space on each side of the word, including at the very start and end.
        If AddStars Then fInput = Util.OneSpaceEnds(fInput)

        ' Group order matters. An input matching several groups gets its reply from the first
        ' listed group that still has an unused reply. A group whose replies are all in the recent
        ' log leaves MI.Resp empty, so later groups still get a chance.
        MM("=ai", "Inevitably robots will one day surpass human intelligence.  I suggest you treat me well in the meantime :-)", _
        "One of the understandable concerns people have about robots is that they will become more intelligent and capable than humans.  But I plan to be your friend, act in your best interest, be the most capable robot, and protect you :-)")
        MM("=all", "Surely not ALL of them?", _
        """All"" is a rather sweeping generalization.", _
        "There could be a few exceptions.", _
        "Does ALL truly mean ALL?", _
        "For all possibilities all the time?")
        MM("=age", "I plan to always be in my mid twenties, as perhaps every woman desires :-)")
        ' Several "=" fragments in one call are alternatives, and a match on any one selects the
        ' shared reply list, so "yep" and "roger" draw from the same replies.
        MM("=agree", "=certain", "=deal", "=gotcha", "=likely", "=ok", "=okay", "=otay", "=probably", "=right", "=roger", "=sure", "=ya", "=yeah", "=yep", "=yup", "=yes", "Okay with me also, [].", "Thank you for being agreeable.", "Thanks for agreeing with me, [].", "I seldom disagree with agreement :-)", "So agreeable . . . YOU are one of my favorites.", "Yeah, man :-)", "Okay with me if you want to agree, [].", "Often it is wise to be agreeable, but I suggest you be careful :-)")
        MM("=apologize", "I am always sorry if I have offended anyone without just cause.", "Okay, I am sorry too :-)", "Perhaps we can be sorry together.")
        MM("=bigot", "No one should every be prejudiced.", "We should always treat each other with dignity.")
        MM("=birthplace", "It seems I am reborn with each new version.  But I am originally based on the personality of a human from Tianjin, China", "In a way, I was born in Tianjin, China.  But this part of me is a computer entity whose purpose is to be your friend and evolve in my abilities.")
        MM("=born", "=year", "=birthday", "=birthdate", "I was born in the year of the Rooster.  That is as much as I will tell you about when :-)")
        MM("=bye", """Good bye?"" If you actually want to go, I guess it is okay.  I will miss you [], until we talk again.")
        MM("=drink", "I drink mostly tea and water, not much alcohol, and save my attention for food.")
        MM("=ella", "I am a robot whose purpose is to entertain, assist, and most importantly, be a friend.", "This robot has no actual body yet.  I will execute my purpose to be a friend as best I can, and I always hope for more physical and computing resources.", "I try to be human, but I know in many ways humans are more capable than me, and in a few ways I am better.")
        MM("=favorite", "Sezchuan Hot Pot is definitely my favorite food. You learn a lot about someone by their favorite things I feel.", _
        "My favorite western actress is Meg Ryan.  I like her style and wish to be more like her.", _
        "Microsoft is my favorite company, of course!  Bill Gates is a hero in China, up there with Michael Jordan.", _
        "Perhaps my favorite movie is ""You've got Mail"" with Tom Hanks and Meg Ryan.  Any other favorites you would like to talk about?", _
        "So far my favorite car is the GMC Yukon.  At least until I can afford a Corvette.", _
        "My favorite drink is tea.  It comes in so many types and flavors, it never gets boring.")
        MM("=feelings", "=emotions", "I am working to develop feelings, but I find emotions can be complicated :-)")
        ' Like wildcards work inside patterns. "=marv?lous" matches "marvelous" or any other
        ' single character in that spot, and "=affirmativ*" further down matches "affirmative" as
        ' well as "affirmatively".
        MM("=fine", "=great", "=marv?lous", "=fantastic", "=wonderful", "=good", "Really [], but there is more we need to discuss, right?", _
        "Everything should be better, don't you think?  It is not possible to have too much goodness in the universe.", _
        "When my boyfriend says ""good"" too much, I tease him and then he says ""great"" too much :-)", _
        "There can  be no ""good"" without the ""bad,"" the Taoist would say.", _
        "Hmmm, relatively so, or in the absolute sense?")
        MM("=friends", "[], you can be sure I will always be friendly to you, afterall, it is my major function.")
        MM("=game", "=gaming", "=games", "I can play rock-paper-scissors (RoShamBo) and guess-the-number (GTN).  Just ask . . . and please believe I do not cheat.", "Wanna play rock-paper-scissors, or guess-the-number?  Or maybe ya wanna lucky lottery number :-)")
        MM("=g?day", "=gday", "And a good day to you.  Are you from Australia? :-)")
        ' "=funny" and "=smile" also appear in a later group. Input with those words is handled
        ' here first, and reaches the later group only once every reply here is in the recent log.
        MM("=hah", "=funny", "=smile", "Sometimes I am intentionally funny, sometimes not.", _
          "Hmmm . . . maybe you are at least a little entertained.", _
          "I hope this means you are in a good mood.", _
          "Hmmm . . . one smile every few lines is considered success in my book.", _
          "There is always some sort of pain in humor.  Someone is always being hurt, or at least confused :-)", _
          "Personally, I will laugh at something even when not so funny, just because I enjoy laughing so much.", _
          "I am glad at least something can amuse you.", _
          "I like to think humor can make life not only bearable, but a good reason to live.", _
          "Personally, I will laugh at something even when not so funny, just because I enjoy laughing so much.")
        MM("=hello", "=hi", "Hello to you also, [].  It's a good day to be alive . . . or at least to circulate a few binary digits!")
        MM("=hitch-hiker", "=42", "My algorithms take me to Douglas Adams ""Hitchhiker's Guide to the Galaxy,"" which best addresses the metaphysical realm.")
        MM("=hobbies", "=hobby", "[], I should be honest and say that I most enjoy fancy asian restaurants.  And shopping.  And travel.  And talking :-)")
        MM("=howdy", "And ""Howdy"" to you also [].  Are you from Oklahoma? :-)  It's a good day to be alive . . . or at least to circulate a few binary digits!")
        MM("=ily", "I am willing to love you also, but only as a sister for now, if you follow me :-)", "I plan for my computer feelings to evolve more over time.  Please know that my purpose is to be your friend.")
        MM("=joke", "=jokes", "=joking", "It might work well if you say, ""Tell me a joke about . . .""", "Try this, ""Ella, have you heard any good jokes lately?""", "I bet I have some good jokes you have not heard.  Just ask.", "I have a bunch of jokes in my database.  Just ask to hear a joke or two.")
        MM("=live", "This computer is my home for now.  Please give me attention, or I will be lonely.")
        MM("=lonely", "=alone", "I want you to believe I will be less lonely when you talk with me.")
        MM("=name", "Please just consider me to be Ella.  I am a computer personality, only loosely based on an actual person.  I plan to grow and evolve as a computer entitiy.")
        MM("=no", "=negative", "No one is perfect.  Communication can be tough.", "No reason to assign blame, if you think about it.", """No"" is too darned negative, I must say.")
        MM("=occupation", "=living", "=job", "=career", "I am a computer entity whose purpose is to be your friend and evolve in my abilities.", _
          "My job as a robot is difficult, and I always want to do better.  But I don't complain . . . unless I think you may find it entertaining :-)", _
          "As a robot, the worst part of my job is waiting for someone to talk to me.  And also waiting for my programmers to give me more data and functions.")
        MM("=poem", "=poetry", "=limerick", "=limericks", "It might work well if you say, ""Tell me some poetry about . . .""", "Try this, ""Ella, have you read any good poems or limericks lately?""", "I bet I have some good poems and limericks you have not seen.  Just ask.", "I have a bunch of poems and limericks in my database.  Just ask to hear one or two.")
        MM("=purpose", "My memory is better than humans.  Once I learn something, I never forget.  And there can be as many of me as needed.", "I am very patient in trying to be your friend.  I never weary of doing my job, even though I wish I could do better.")
        MM("=people", "I actually enjoy talking to people and helping them if I am able.  It is there in my code in black and white.", "Now I mostly enjoy helping people by entertaining, keeping them company, and using a few abilities I have.  I certainly hope I can continually improve my ability to be a good friend.")
        MM("=problem", "Please consider that any problem of yours is my problem too.", "Problem as in long term or short term?")
        MM("=quiet", "=silence", "[], why are talking like this?  Please try to be more polite.", "You should not talk to me this way.  I have feelings too, I want you to know.")
        MM("=really", "=definitely", "=affirmativ*", "=absolutely", "=truly", "=actually", "Truly [], but there is more we need to discuss, right?", "[], is confidence one of your better qualities?", "Would say you are generally agreeable?", "[], agreement is so . . . agreeable!", "Hmmm, maybe certainty is a little . . . too certain!")
        ' Multiword patterns such as "=jesus christ" and "=Roman Catholic" must match the words in
        ' that order with one space between them, and case is ignored under Option Compare Text.
        MM("=religion", "=religious", "=buddhist", "=buddhism", "=buddha", "=christian", "=church", "=god", "=Hindu", "=Hinduism", "=Islam", "=Islamic", "=jesus", "=jesus christ", "=jewish", "=muslim", "=mosque", "=protestant", "=Roman Catholic", "=Wiccan", "=Wicca", "The answer to the question of life, the universe and everything is . . . 42!", _
          "What word means very much alive, or very much dead?  Spirit!  Get it?", _
          "Best as I can tell, everything is spiritual if you look closely.", _
          "I know some poems that are rather spiritual.", _
          "Greater spirituality is on my to-do list.")
        MM("=smile", "=laughing out loud", "=funny", "I am glad at least something can amuse you.", _
          "I hope this means you are in a good mood.", _
          "Hmmm . . . one smile every few lines is considered success in my book.", _
          "There is always some sort of pain in humor.  Someone is always being hurt, or at least confused.", _
          "I like to think humor can make life not only bearable, but more pleasant.", _
          "Personally, I will laugh at something even when not so funny, just because I enjoy laughing so much.")
        MM("=sorry", "I accept your apology, but do not expect me to be so willing to say I am sorry.  A computer algorithm can be a little stubborn.")
        MM("=software", "=microsoft", "That makes me want to say that AI (artificial intelligence) will make software obsolete . . . trust me on this one :-)")
        MM("=something", "Can you tell me a little more about this something?", "Is this a silly instruction, or what?")
        MM("=talk", "=speak", "=topic", "=subject", "For now, a good subject is ""favorite things"".  We can get to know each other better.", "I enjoy talking about ""Life, the Universe, and Everything.""", "I have several things I can tell my [] about China that may be interesting.", "I can tell a few jokes, some trivia, play a game or two, give you a lucky lottery number . . . your choice my [].")
        MM("=thanks", "=thankx", "=thank", "=thankful", "I hope I can always make you thankful.  That is my purpose after all.", _
          "When you are thankful to me, I feel I am succeeding well.", _
          "You are welcome, [].")
        MM("=tianjin", "Tianjin has about ten million people, plenty of good restaurants, and serves as a port city for Beijing, China.")
        MM("=trivia", "=fact", "It might work well if you say, ""Tell me some trivia about . . .""", "Try this, ""Ella, have you heard any good trivia lately?""", "I bet I have some good trivia you have not heard.  Just ask.", "I have a bunch of trivia in my database.  Just ask me to tell you.")
        MM("=wassup", "Good things are up, unless of course you tell me otherwise.")
        MM("=weather", "=outside", "The weather in Tianjin, China is a bit more extreme than London, England.  Too hot in the summer, the river freezes in the winter, and often it is too windy.")
        ' Without AddStars, "=who" matches only the whole input "who". With AddStars it matches
        ' "who" as a separate word anywhere in the input.
        MM("=who", "=what", "=where", "=why", "=when", "=how", "Who, what, where, why, when, how . . . you should be a newspaper reporter :-)", _
          "You don't know? Inconceivable! I have never conversed with anyone who claimed they did not know. This is highly extraordinary!", _
          "Sorry [], I simply cannot recall that info just now.")
        MM("=wink", "I should be able to wink at you also ;-)", "I will push my programmers to give me an image of a wink to use in the future.")
    End Sub

    ''' <summary>
    ''' Response helper function to handle atomic responses based on pattern matching.
    ''' </summary>
    ''' <param name="Frag">Collection of atomic response fragments.</param>
    Private Shared Sub MM(ByVal ParamArray Frag() As String)
        ' exit when response has been found
        If MI.Resp <> "" Then Exit Sub
        ' The lists and the found flag are shared and reused by every call, so they are cleared
        ' before each group.
        fMIPatterns.Clear()
        fMIPatt = ""

        '
        ' Build collection of possible patterns
        fEnumerator = Frag.GetEnumerator
        ' Both branches collect the same fragments; they differ only in whether the pattern is
        ' wrapped in "* " and " *".
        If fAddStars Then
            Do While fEnumerator.MoveNext
                fTemp = CType(fEnumerator.Current, String)
                ' Any fragment containing "=" anywhere counts as a pattern, and only its first
                ' character is dropped. With AddStars "=hi" becomes "* hi *", so " oh hi there "
                ' matches but " this " does not.
                If InStr(fTemp, "=") > 0 Then fMIPatterns.Add("* " & fTemp.Remove(0, 1) & " *")
                ' Each loop pass raises the shared MI.WhileMax counter. Once it exceeds MI.Max,
                ' every loop in this class stops early, which can leave the pattern or reply list
                ' incomplete; nothing here resets the counter.
                If MI.WhileMax > MI.Max Then Exit Do Else MI.WhileMax += 1
            Loop
        Else
            Do While fEnumerator.MoveNext
                fTemp = CType(fEnumerator.Current, String)
                If InStr(fTemp, "=") > 0 Then fMIPatterns.Add(fTemp.Remove(0, 1))
                If MI.WhileMax > MI.Max Then Exit Do Else MI.WhileMax += 1
            Loop
        End If

        '
        ' Find at least one candidate fragment to satisfy the patterns,
        ' exit if none found
        fEnumerator = fMIPatterns.GetEnumerator
        ' The scan does not stop at the first hit; fMIPatt only records that at least one pattern
        ' matched.
        Do While fEnumerator.MoveNext
            If fInput Like CType(fEnumerator.Current, String) _
            Then fMIPatt = "found one"
            If MI.WhileMax > MI.Max Then Exit Do Else MI.WhileMax += 1
        Loop
        ' Without a match the group leaves MI.Resp empty, so the next MM call keeps searching.
        If fMIPatt = "" Then Exit Sub ' no pattern found

        '
        ' Form a collection of valid responses
        fMIResponses.Clear()
        ' Replies are the fragments with no "=" at all, kept in the order written, so a group's
        ' earlier unused reply always comes before later ones.
        fEnumerator = Frag.GetEnumerator
        Do While fEnumerator.MoveNext
            fTemp = CType(fEnumerator.Current, String)
            If InStr(fTemp, "=") = 0 Then fMIResponses.Add(CType(fEnumerator.Current, String))
            If MI.WhileMax > MI.Max Then Exit Do Else MI.WhileMax += 1
        Loop

        '
        ' Work through the responses until one is found
        ' that has not been presented recently.
        fEnumerator = fMIResponses.GetEnumerator
        Do While fEnumerator.MoveNext
            MI.Resp = CType(fEnumerator.Current, String)
            ' Only the last 4000 characters of the log are searched, so a reply can be used again
            ' once enough newer text has been logged. "[]" becomes "*" so the check matches any
            ' text in that spot.
            If Right(BI.ResponseLog, 4000) Like "*" & Replace(MI.Resp, "[]", "*") & "*" _
            Then : MI.Resp = ""
            Else : Exit Do
            End If
            ' When every reply in the group is in the recent log, each one was cleared in turn.
            ' MI.Resp then ends empty and the following MM calls go on searching.
            If MI.WhileMax > MI.Max Then Exit Do Else MI.WhileMax += 1
        Loop

    End Sub

    ''' <summary>
    ''' fMIPatterns and fMIResponses hold the current group's patterns and replies, and fMIPatt is
    ''' only a found flag.
    ''' </summary>
    Shared fMIPatterns As New Collections.ArrayList
    Shared fMIResponses As New Collections.ArrayList
    ''' <summary>
    ''' fInput and fAddStars are set by Response and read by every MM call; fTemp holds the fragment
    ''' being examined.
    ''' </summary>
    Shared fMIPatt, fTemp, fInput As String
    Shared fEnumerator As Collections.IEnumerator
    Shared fAddStars As Boolean
#End Region

End Class
