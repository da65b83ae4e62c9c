''' <summary>
''' Chat with Ella through the window: the Chat menu, then lines typed into the search box and
''' sent with Enter, which the window hands to MI.Response.
''' </summary>
<TestFixture> Public Class ChatTests

    ''' <summary>
    ''' Each test gets the window made in SetUp. Say types into it and reads the reply back from it.
    ''' </summary>
    Private w As GWB

    <SetUp> Public Sub SetUp()
        FreshData()
        w = Window()
        BI.loadInitialValues()
        ' The chat has to be running before the first Say, because SetUp's last step already
        ' expects a reply to the name.
        w.ChatMenu.PerformClick()
        Pump()
        ' Ella's first turn asks for a name; the next line gives it.
        Assert.That(Say("my name is Sam"), [Is].EqualTo("Okay, I will call you ""Sam."""))
    End Sub

    <TearDown> Public Sub TearDown()
        ' Continue is pressed only while the status is still Chat, so a test that has already left
        ' the chat is not moved on again.
        If Status.Now = Status.s.Chat Then w.btnContinue.PerformClick()
    End Sub

    Private Function Say(ByVal text As String) As String
        w.TextBoxSearch.Text = text
        ' ChrW(13) is Enter, so raising OnKeyPress with it sends the line as a typed Enter would.
        ' The reply is read from MIText straight afterwards, so it must be written during this
        ' call.
        Raise(w.TextBoxSearch, "OnKeyPress", New KeyPressEventArgs(ChrW(13)))
        Return w.MIText.Text
    End Function

    <Test> Public Sub ChatTurnShowsBothLinesAndContinueLeavesChat()
        ' The memo box keeps the transcript, so SetUp's opening lines are still in it here.
        Assert.That(w.MemoBox.Text, Does.Contain("my friend:  I am back.").And.Contain("Ella:  Hello, my name is Ella."))
        Say("a lot")
        ' The picture is taken after an ordinary turn, so the check below tests that the
        ' knock-knock turn changes it.
        Dim plain As Image = w.myEllaPic.EllaPicBox.Image
        Assert.That(Say("knock knock"), [Is].EqualTo("Who's there?"))
        Assert.That(w.MemoBox.Text, Does.Contain("Ella:  Who's there?"))
        Assert.That(Express.Emotion, [Is].EqualTo("Curious"))
        Assert.That(w.myEllaPic.EllaPicBox.Image, [Is].Not.Null.And.Not.SameAs(plain))
        ' Pressing Continue leaves the chat. The visible Yes button and the ProcessIntroResp
        ' status show that control has moved on.
        Press(w.btnContinue)
        Assert.That(w.btnYes.Visible, [Is].True)
        Assert.That(Status.Now, [Is].EqualTo(Status.s.ProcessIntroResp))
    End Sub

    <Test> Public Sub LearnsTheUsersName()
        Assert.That(Settings.UserName, [Is].EqualTo("Sam"))
        ' A new name is only offered back as a question. Settings.UserName changes after the
        ' following "yes".
        Assert.That(Say("call me Alice"), Does.Contain("Alice?"))
        Say("yes")
        Assert.That(Settings.UserName, [Is].EqualTo("Alice"))
    End Sub

    <Test> Public Sub ArithmeticAndUnits()
        Assert.That(Say("what is 2 plus 3"), Does.Contain("is equal to 5"))
        Assert.That(Say("subtract 4 from 10"), Does.Contain("is equal to 6"))
        Assert.That(Say("what is 5 divided by 0"), Does.Contain("cannot divide by zero"))
        ' 5 miles times 1.609344 gives 8.04672 kilometres, the exact figure the reply must
        ' contain.
        Assert.That(Say("convert 5 miles to kilometers"), Does.Contain("8.04672 kilometers"))
        ' The two minus signs cancel, so the sum must come out as 3 + 5 = 8.
        Assert.That(Say("what is 3 plus minus minus 5"), Does.Contain("is equal to 8"))
        ' The angle is read in degrees, since cos 60° = 0.5.
        Assert.That(Say("what is the cosine of 60"), Does.Contain("is equal to 0.5"))
    End Sub

    <Test> Public Sub DatesAndTheTime()
        Assert.That(Say("what day is tomorrow"), Does.Contain(Date.Today.AddDays(1).ToLongDateString()))
        Assert.That(Say("how many days in February"), Does.StartWith("February has 28 days"))
        Assert.That(Say("tell me the date"), Does.Contain(Date.Today.ToLongDateString()))
    End Sub

    <Test> Public Sub ColoursAndCapitals()
        Assert.That(Say("what color is a banana"), Does.Contain("yellow"))
        ' "tangerine" contains "tan", so the colour lookup must not match the shorter entry inside
        ' a longer word. The bare word "tan" does give cream.
        Assert.That(Say("what color is a tangerine"), Does.Not.Contain("cream"))
        Assert.That(Say("what color is tan"), Does.Contain("cream"))
        Assert.That(Say("what is the capital of France"), Does.Contain("Paris"))
    End Sub

    <Test> Public Sub CapitalsWhoseNameHoldsAnotherEntry()
        ' Each name in this test contains another place name (Romania holds Oman, Somalia holds
        ' Mali), and the reply must still name the right capital.
        Assert.That(Say("what is the capital of Romania"), Does.Contain("Bucharest"))
        Assert.That(Say("what is the capital of Somalia"), Does.Contain("Mogadishu"))
        Assert.That(Say("what is the capital of Papua New Guinea"), Does.Contain("Port Moresby"))
        Assert.That(Say("what is the capital of New South Wales"), Does.Contain("Sydney"))
        Assert.That(Say("what is the capital of Louisiana"), Does.Contain("Baton Rouge"))
        Assert.That(Say("what is the capital of the US Virgin Islands"), Does.Contain("Charlotte Amalie"))
    End Sub

    <Test> Public Sub RockPaperScissors()
        Assert.That(Say("let's play rock paper scissors"), Does.StartWith("Yes, we can play rock-paper-scissors"))
        ' A move is counted as soon as it is played, so the first one reports 1 move.
        Assert.That(Say("rock"), Does.Contain("1 total moves"))
        ' A word that is not a move gets the list of accepted entries instead of a round.
        Assert.That(Say("banana"), Does.Contain("I can take entries like"))
        Assert.That(Say("quit"), Does.StartWith("Okay, we can quit"))
    End Sub

    <Test> Public Sub GuessTheNumber()
        Assert.That(Say("play guess the number"), Does.StartWith("Yes, we can play guess-the-number"))
        ' A line with no number gets a prompt, and the game stays open for the next line.
        Assert.That(Say("hello"), Does.Contain("could not see a number"))
        ' The secret number is 1 to 99, so 100 never wins and the game goes on.
        Assert.That(Say("100"), Does.Match("100 is too (high|large|big)"))
        Assert.That(Say("I quit"), Does.StartWith("Okay, we can quit"))
        ' After quitting, an ordinary question is answered again, which shows the game no longer
        ' takes the input.
        Assert.That(Say("what is 2 plus 2"), Does.Contain("is equal to 4"))
    End Sub

    <Test> Public Sub SmallGamesAndOffers()
        Assert.That(Say("knock knock"), [Is].EqualTo("Who's there?"))
        ' A knock-knock joke runs over three lines: the opener, a name, then "name who".
        Assert.That(Say("Lettuce"), Does.Contain("who?"))
        Assert.That(Say("Lettuce who"), Does.StartWith("Verrrry funny"))
        Assert.That(Say("heads or tails"), Does.Match("(?i)heads|tails"))
        Assert.That(Say("give me a lottery number"), Does.Contain("PowerBall"))
        Assert.That(Say("I am 30"), Does.Contain("30 years old?"))
        Assert.That(Say("speak pig latin"), Does.Contain("Pig Latin"))
        Assert.That(Say("please stop talking"), Does.Contain("close the MideTix program"))
        Say("yes")
        Assert.That(w.Visible, [Is].False, "yes closes the program to the tray, as Exit does")
        ' Reopening from the tray brings the window back, so TearDown still finds a shown window.
        Mod1.aSysTray.TrayMenuOpen_Click(Nothing, EventArgs.Empty)
        Pump()
    End Sub

    <Test> Public Sub LikesProfanityAndSexualTopics()
        Assert.That(Say("do you like dogs"), Does.StartWith("Dogs are okay"))
        Assert.That(Say("which do you prefer, tea or coffee"), [Is].Not.Null.And.Not.Empty)
        Assert.That(Say("damn it"), Does.Contain("d**n"))
        ' The reply repeats the word only in masked form, and the transcript never holds the
        ' unmasked word.
        Assert.That(w.MemoBox.Text, Does.Not.Contain("damn"))
        Assert.That(Say("you are so sexy today"), Does.Contain("rather not talk about sex"))
    End Sub

    <Test> Public Sub RepeatsAndTables()
        ' The same line is sent three times in a row, and only the third reply is checked for the
        ' remark on repetition.
        Say("the sky")
        Say("the sky")
        Assert.That(Say("the sky"), Does.Contain("repitition"))
        ' Repeated words are collapsed to one "hi" before the reply is chosen. The reply uses the
        ' name given in SetUp.
        Assert.That(Say("hi hi hi"), Does.Contain("Hello to you also, Sam."))
        Assert.That(Say("who are you"), Does.Contain("robot").Or.Contain("human"))
        Assert.That(Say("a lot"), [Is].EqualTo("How about that."))
        Assert.That(Say("lol"), Does.Match("(?i)amuse|mood|smile|humor|laugh"))
        Assert.That(Say("HELLO THERE HOW ARE YOU TODAY"), Does.Contain("all-caps"))
        ' Even an empty line must get a reply.
        Assert.That(Say(""), [Is].Not.Empty)
    End Sub

    <Test> Public Sub EchoesSomeUnknownWords()
        Dim echoed As Boolean = False
        ' Unknown words are echoed only some of the time, so 50 made-up words are tried and one
        ' echo is enough. For example, i = 1 gives "zqbx1", i = 25 gives "zqzx25" and i = 26 gives
        ' "zqax26".
        For i As Integer = 1 To 50
            Dim word As String = "zq" & Chr(96 + (i Mod 26) + 1) & "x" & i
            If Say(word).Contains("""" & word) Then echoed = True
        Next
        Assert.That(echoed, [Is].True)
    End Sub

    <Test> Public Sub ReflectsStatementsBackAsQuestions()
        ' The statement comes back with its object kept. A line about a mother draws a reply about
        ' family.
        Assert.That(Say("I need a long vacation"), Does.Contain("a long vacation"))
        Assert.That(Say("my mother calls every day"), Does.Contain("family"))
    End Sub

End Class
