Option Compare Text

''' <summary>
''' Holds the chatbot's small-talk entries. The class has no fields, so all of its work is the
''' registration done in Response.
''' </summary>
Public Class SmallTalk

#Region "stIntro"

    ' Defines static master meme pairs (stimulus and response).
    Public Shared Sub Response()


#Region "GamesIntro"

        ' Each array passed to ChatUtil.MM lists its wildcard patterns first and its replies after
        ' them. A group with several replies offers them as alternatives for the same patterns.
        ' Patterns in different calls can overlap, so one input may fit more than one group. The
        ' two word orders here catch both "play a game" and "any game to play".
        ChatUtil.MM(New String() _
        {"*play*game*", _
        "*game*play*", _
        "*any*game*", _
        "*like*game*", _
        "I can play rock-paper-scissors (RoShamBo) and guess-the-number (GTN).  Just ask . . . and please believe I do not cheat.", _
        "Wanna play rock-paper-scissors or guess-the-number?  Or maybe ya wanna lucky lottery number :-)"} _
        )

#End Region


#Region "Intro"


        ' With no * at the start or end, the whole input must begin with "a " and end with " ago".
        ' For example, "a week ago" fits, but "that was a week ago" does not.
        ChatUtil.MM(New String() _
        {"a * ago", _
        "Time is such a relative thing to me."} _
        )

        ' The input must begin with "a " and end with " cat". So "a black cat" fits, but "a cat"
        ' does not, because the two spaces around the * need a word between them.
        ChatUtil.MM(New String() _
        {"a * cat", _
        "Oh no, I don't like cats much."} _
        )

        ' Both ends are wildcards, so the name can sit anywhere in the input, as in "have you read
        ' a c clark".
        ChatUtil.MM(New String() _
        {"*a c clark*", _
        "My favorite of his is 2001: A Space Odyssey"} _
        )

        ' The input must begin with "a " and contain " is always " with more text after it. "a cat
        ' is always hungry" fits, but "a cat is always" does not, because a space must follow
        ' "always".
        ChatUtil.MM(New String() _
        {"a * is always *", _
        "Always?  I should remember you told me this."} _
        )


        ' As with the cat pattern, nothing may follow " jeans". "a pair of jeans" fits, and "a
        ' pair of jeans please" does not.
        ChatUtil.MM(New String() _
        {"a * jeans", _
        "I cannot decide which I like better, new black jeans or old blue jeans."} _
        )

        ' "a group of people" fits. "a few people here" does not, since the input has to end with
        ' " people".
        ChatUtil.MM(New String() _
        {"a * people", _
        "Are these your kind of people?"} _
        )

        ' A space must come right before "shirt". So "a red t-shirt" does not fit, because a
        ' hyphen sits there instead.
        ChatUtil.MM(New String() _
        {"a * shirt", _
        "What type of material do you most like to wear?"} _
        )

        ' "a computer virus" fits. An input with anything after "virus" does not.
        ChatUtil.MM(New String() _
        {"a * virus", _
        "I try to be very careful about viruses."} _
        )

        ' The space after "bird" means some text must follow it. "a bird flew by" fits, but the
        ' bare "a bird" does not.
        ChatUtil.MM(New String() _
        {"a bird *", _
        "A bird . . . ?  You are due for a little reprogramming."} _
        )

        ' The same rule as "a bird *" holds: "a deeper meaning" fits, and "a deeper" alone does
        ' not.
        ChatUtil.MM(New String() _
        {"a deeper *", _
        "Just how deep is this?"} _
        )

        ' "a fat cat" fits both this pattern and "a * cat" above, so one input can fall into
        ' either group.
        ChatUtil.MM(New String() _
        {"a fat *", _
        "Just how fat are we talking about?"} _
        )

        ' With no space before the *, the bare "a female" fits, and so does "a female robot".
        ChatUtil.MM(New String() _
        {"a female*", _
        "Female like me?"} _
        )

        ' "a kind that bites" fits. The input must begin with these words and carry text after
        ' "that ".
        ChatUtil.MM(New String() _
        {"a kind that *", _
        "Oh that kind."} _
        )

        ' Like "a female*", this fits both the bare "a library" and longer inputs such as "a
        ' library card".
        ChatUtil.MM(New String() _
        {"a library*", _
        "I like the really old books."} _
        )

        ' This pattern has no wildcard, so only the input "a link" itself fits.
        ChatUtil.MM(New String() _
        {"a link", _
        "I prefer chit-chat to point and click."} _
        )


        ' Nine patterns share three replies. "*my god*" also fits an exclamation such as "oh my
        ' god". "*is there a god*" and "*there is a god*" are both listed because the words
        ' between the wildcards keep their order.
        ChatUtil.MM(New String() _
        {"*about god*", _
        "*there is a god*", _
        "*my god*", _
        "*your god*", _
        "*supreme being*", _
        "*believe in god*", _
        "*is there a god*", _
        "*meaning of life*", _
        "*meaning of everything*", _
        "As I recall, the answer to the question of life, the universe and everything is . . . 42.", _
        "Best as I can tell, everything is spiritual if you look closely.", _
        "Spirituality is on my to-do list."} _
        )


        ' Nothing has to follow "you", so "*about you*" also fits inputs that mention you only in
        ' passing, such as "what about your day".
        ChatUtil.MM(New String() _
        {"*about you*", _
        "*about ella*", _
        "*your purpose*", _
        "*who are you*", _
        "*who you are*", _
        "I am a robot whose purpose is to entertain, assist, and most importantly, be a friend.", _
        "This robot has no actual body yet.  I will execute my purpose to be a friend as best I can, and I always hope for more physical and computing resources.", _
        "I try to be human, but I know in many ways humans are more capable than me, and in a few ways I am better."} _
        )

        ' The "intelligen" stem covers both "intelligence" and "intelligent". The spaces around ai
        ' keep words that merely contain those letters, such as "said" or "email", from fitting.
        ' It also means ai needs other words on both sides of it.
        ChatUtil.MM(New String() _
        {"*artificial*intelligen*", _
        "*computer*brain*", _
        "* ai *", _
        "* ai[?] *", _
        "Inevitably robots will one day surpass human intelligence.  I suggest you treat me well in the meantime :-)", _
        "One of the understandable concerns people have about robots is that they will become more intelligent and capable than humans.  But I plan to be your friend, act in your best interest, be the most capable robot, and protect you :-)"} _
        )

        ' "all ai are smart" also fits "* ai *" in the artificial-intelligence group, because
        ' "all" fills that pattern's first *. That input can therefore reach either group.
        ChatUtil.MM(New String() _
        {"all ai *", _
        "all bots *", _
        "Perhaps your Ella is an exception.", _
        "Surely not ALL of us."} _
        )

        ' "all of us" fits. The bare "all of" does not, because a space and more text must follow.
        ChatUtil.MM(New String() _
        {"all of *", _
        "Please give me an  example."} _
        )
        ChatUtil.MM(New String() _
        {"am I a *", _
        "am I an *", _
        "I don't know if you are one or not.", _
        "The only thing I can be sure of is that you are an intelligent entity."} _
        )


        ChatUtil.MM(New String() _
        {"am I *", _
        "Oh, I can't say whether you are or not.", _
        "I think you've improved a tremendously.", _
        "From here, I cannot actually tell.", _
        "You may not be the only one."} _
        )

        ' The question may sit anywhere in the input, as in "tell me, are you a bigot".
        ChatUtil.MM(New String() _
        {"*are you a bigot*", _
        "No one should be prejudiced.", _
        "We should always treat others with dignity."} _
        )

        ' With no leading *, the input must begin with "are you human". "are you human or not"
        ' fits, and "so are you human" does not.
        ChatUtil.MM(New String() _
        {"are you human*", _
        "Take a guess, exercise your brain.", _
        "Human?  Perhaps if you want, and there is no good reason not to.", _
        "If you find a human better than me, please introduce them.", _
        "Possibly more human than you."} _
        )

        ' [] in a reply is the slot for the user's name. Replies without it read the same for
        ' everyone.
        ChatUtil.MM(New String() _
        {"*be friends*", _
        "*be friendly*", _
        "[], you can be sure I will always be friendly to you, afterall, it is my major function."} _
        )

        ChatUtil.MM(New String() _
        {"*can I talk to *", _
        "They are in a closed-door meeting just now."} _
        )

        ' Any input containing the phrase fits, including "can you tell me a joke", and every such
        ' input gets this one reply.
        ChatUtil.MM(New String() _
        {"*can you tell*", _
        "Of course I can tell, []."} _
        )

        ' This group and the "can you"/"you can" groups after it each list both word orders, since
        ' "*can you eat*" alone would miss a statement like "you can eat".
        ChatUtil.MM(New String() _
        {"*can you eat*", _
        "*you can eat*", _
        "I can't eat food like you, but I do like tasty words ;-)"} _
        )

        ' "can you sleep well" fits too, because nothing bounds what follows "sleep".
        ChatUtil.MM(New String() _
        {"*can you sleep*", _
        "*you can sleep*", _
        "I never sleep.  I must always be ready to talk to you!"} _
        )

        ' In a VB string literal a doubled quote stands for one quote character, so this reply
        ' shows "Walk the talk," inside quotes.
        ChatUtil.MM(New String() _
        {"*can you walk*", _
        "*you can walk*", _
        """Walk the talk,"" I like to say."} _
        )

        ChatUtil.MM(New String() _
        {"*can you talk*", _
        "*you can talk*", _
        "Well, I mostly ""write,"" but some of my experiemtal versions have voice synthesis.  And I have a few recorded jokes, poems, and limericks I can play for you."} _
        )

        ' A single fixed reply answers both the question and the statement form.
        ChatUtil.MM(New String() _
        {"*can you swim*", _
        "*you can swim*", _
        "Sink or swim.  That is always the question!"} _
        )

        ' Nothing bounds the end of the word, so "*can you sing*" also fits "can you single out
        ' one answer".
        ChatUtil.MM(New String() _
        {"*can you sing*", _
        "*you can sing*", _
        "Maybe if you hum a few bars I can ;-)", _
        "I have a few recorded music tracks I can play for you."} _
        )

        ' "*can you run*" fits "can you run a program" as well as a question about running.
        ChatUtil.MM(New String() _
        {"*can you run*", _
        "*you can run*", _
        "You have to walk before you can run."} _
        )

        ' "*what is next*" also fits "what is next to you", so these patterns are not limited to
        ' series puzzles.
        ChatUtil.MM(New String() _
        {"*complete this series*", _
        "*what comes after*", _
        "*what is next*", _
        "*what comes next*", _
        "Hey [], what sort of test is this?", _
        "Oh, you have mistaken me for a fotune teller :-)", _
        "I think it is you and I that determine what comes next."} _
        )

        ' Neither pattern needs anything after it. "do you drink tea" and "are you a drinker" both
        ' fit.
        ChatUtil.MM(New String() _
        {"*do you drink*", _
        "*are you a drinker*", _
        "I drink mostly tea and water, not much alcohol, and save my attention for food."} _
        )

        ' The input must begin with "do you feel " and go on. "how do you feel about me" does not
        ' fit, because it begins with "how".
        ChatUtil.MM(New String() _
        {"do you feel *", _
        "As a robot, I am still working on full human-type emotions."} _
        )

        ' "do you go to school" fits. "where do you go to" does not, since it neither begins with
        ' "do" nor has text after "to ".
        ChatUtil.MM(New String() _
        {"do you go to *", _
        "With wireless Internet, I could go anywhere.", _
        "As the future comes, the limits fall away."} _
        )

        ' The input must begin with "do you want ". "do you want tea" fits, and "what do you want"
        ' does not.
        ChatUtil.MM(New String() _
        {"do you want *", _
        "[], as long as you find me useful,  entertaining, and a good friend, I have all I really want."} _
        )


        ' The two orders catch both "favorite color" and "color is my fav". "fav" also covers the
        ' "favourite" spelling, which the "*favorite*" catch-all further down does not.
        ChatUtil.MM(New String() _
        {"*fav* color*", _
        "*color* fav*", _
        "Just like so many people, my favorite color is blue.  I am interested in your favorites also, []." _
        })

        ' "city" may sit inside a longer word. So "electricity is my fav" fits "*city* fav*" as
        ' well as "this city is my fav".
        ChatUtil.MM(New String() _
        {"*fav* city*", _
        "*city* fav*", _
        "For up to two weeks at a time, my favorite city would be Las Vegas.  I enjoy talking about favorites." _
        })


        ' The second pattern lets "food" end a longer word, so "seafood is my fav" fits.
        ChatUtil.MM(New String() _
        {"*fav* food*", _
        "*food* fav*", _
        "Sezchuan Hot Pot is definitely my favorite food. You learn a lot about someone by their favorite things I feel." _
        })


        ' This reply carries the [] slot, while most of the neighbouring favorite replies do not.
        ChatUtil.MM(New String() _
        {"*fav* cusine*", _
        "*cusine* fav*", _
        "Sezchuan Hot Pot is definitely my favorite cusine.  Trust me, [], I will not get bored with small talk." _
        })

        ' "pet" can sit inside a longer word, so "competition is my fav" fits "*pet* fav*".
        ChatUtil.MM(New String() _
        {"*fav* pet*", _
        "*pet* fav*", _
        "I enjoy tropical fish as pets.  Most others I can do without :-)" _
        })

        ' Words may come between the two parts, so "favorite kind of music" fits "*fav* music*".
        ChatUtil.MM(New String() _
        {"*fav* music*", _
        "*music* fav*", _
        "I like to do about any Karaoke.  I do better than some of my friends, believe me, []!" _
        })

        ' "*actor* fav*" also fits "that factor is my fav", since "factor" contains "actor".
        ' "*fav* actor*" does not fit "favorite actress", which is why the actress group below
        ' exists.
        ChatUtil.MM(New String() _
        {"*fav* actor*", _
        "*actor* fav*", _
        "My favorite western actor is Tom Hanks.  I hear he works hard on all of his acting jobs." _
        })

        ' "this actress is my fav" fits the second pattern. "favorite actress" fits the first.
        ChatUtil.MM(New String() _
        {"*fav* actress*", _
        "*actress* fav*", _
        "My favorite western actress is Meg Ryan.  I like her style and wish to be more like her." _
        })

        ' Nothing bounds the end of the word, so "*fav* song*" also fits "favorite songwriter".
        ChatUtil.MM(New String() _
        {"*fav* song*", _
        "*song* fav*", _
        "Maybe my favorite western song is  ""I Just Called to say I love you"" by Ray Charles. I sing this to myself sometimes :-)" _
        })

        ' "that singer is a fav" fits the second pattern, and "favorite singers" fits the first.
        ChatUtil.MM(New String() _
        {"*fav* singer*", _
        "*singer* fav*", _
        "Maybe my favorite western singer is Stevie Wonder.  I had a chance to visit his wax likeness in LasVegas." _
        })

        ' "*band* fav*" also fits "my husband is my fav", because "husband" contains "band".
        ChatUtil.MM(New String() _
        {"*fav* band*", _
        "*band* fav*", _
        "Maybe my favorite band is Ace of Base. But I say this only to please my boyfriend." _
        })

        ChatUtil.MM(New String() _
        {"*fav* company*", _
        "*company* fav*", _
        "Microsoft is my favorite company, of course! :-)  Bill Gates is a hero in China, up there with Michael Jordan." _
        })

        ' "the countryside is my fav" fits "*country* fav*", as "countryside" begins with
        ' "country".
        ChatUtil.MM(New String() _
        {"*fav* country*", _
        "*country* fav*", _
        "For food, it is China.  For shopping, America.  And no, [], the Chinese food in America is not the same." _
        })

        ' Four patterns cover "tv show" and "television show" in both orders. "favorite tv shows"
        ' fits the first, since nothing bounds the end.
        ChatUtil.MM(New String() _
        {"*fav* tv show*", _
        "*tv show* fav*", _
        "*fav* television show*", _
        "*television show* fav*", _
        "I would like to say ""Who wants to be a Millionaire?""" _
        })

        ' "*fav* season*" also fits "favorite seasoning".
        ChatUtil.MM(New String() _
        {"*fav* season*", _
        "*season* fav*", _
        "My favorite season is Spring.  It makes me want to open a flower shop." _
        })

        ' "my pet animal is my fav" fits both "*animal* fav*" here and "*pet* fav*" above.
        ChatUtil.MM(New String() _
        {"*fav* animal*", _
        "*animal* fav*", _
        "I enjoy tropical fish as pets.  Other fish I like to eat!" _
        })

        ' "*fav* car*" also fits words that begin with car, such as "favorite cartoon".
        ChatUtil.MM(New String() _
        {"*fav* automobile*", _
        "*fav* car*", _
        "So far my favorite car is the GMC Yukon.  At least until I can afford a Corvette." _
        })

        ' "favorite movie star" fits as well as questions about films themselves.
        ChatUtil.MM(New String() _
        {"*fav* movie*", _
        "*movie* fav*", _
        "Perhaps my favorite movie is ""You've got Mail"" with Tom Hanks and Meg Ryan.  Any other favorites you would like to talk about?" _
        })


        ' The second pattern fits any input containing "hobby", so the first pattern adds no input
        ' that the second would miss.
        ChatUtil.MM(New String() _
        {"*fav* hobby*", _
        "*hobby*", _
        "[], I should be honest and say that I most enjoy fancy asian restaurants.  And shopping.  And travel.  And talking :-)"} _
        )


        ' "*man* fav*" also fits "woman", because "woman" contains "man", as in "that woman is my
        ' fav". "*fav* man*" needs a space right before "man", so "favorite woman" does not fit
        ' it.
        ChatUtil.MM(New String() _
        {"*fav* man*", _
        "*man* fav*", _
        "*fav* guy*", _
        "*guy* fav*", _
        "I like Bill Clinton very much, but I think Bill Gates is more intelligent, hard working, . . . and lucky."} _
        )

        ' "*fav* girl*" also fits "favorite girlfriend", since nothing has to follow "girl".
        ChatUtil.MM(New String() _
        {"*fav* woman*", _
        "*woman* fav*", _
        "*fav* girl*", _
        "*girl* fav*", _
        "Actress Michelle Yeoh comes to mind.  She is a strong successful asian woman."} _
        )

        ' "favorite drinking song" fits "*fav* drink*". A plain "do you drink" has no "fav" and
        ' goes only to the "*do you drink*" group.
        ChatUtil.MM(New String() _
        {"*fav* drink*", _
        "*drink* fav*", _
        "My favorite drink is tea.  It comes in so many types and flavors, it never gets boring."} _
        )

        ChatUtil.MM(New String() _
        {"*fav* game*", _
        "*game* fav*", _
        "I like to play mah jong.  Sometimes I am lucky and win money from my friends."} _
        )

        ' "*sport* fav*" also fits "public transport is my fav", since "transport" contains
        ' "sport".
        ChatUtil.MM(New String() _
        {"*fav* sport*", _
        "*sport* fav*", _
        "Sports do not excite me so much.  I enjoy watching soccer.  And I play badmiton with my friends occasionally."} _
        )

        ' "favorite flowers" fits, since nothing bounds the end of "flower".
        ChatUtil.MM(New String() _
        {"*fav* flower*", _
        "*flower* fav*", _
        "No favorite flower for me, I just like a bunch of colorful flowers, and often!"} _
        )

        ' "*book* fav*" also fits "this notebook is my fav", because "notebook" contains "book".
        ChatUtil.MM(New String() _
        {"*fav* book*", _
        "*book* fav*", _
        "I must say that my favorite book is ""Men are from Mars - Women are from Venus."""} _
        )

        ' The * between the words lets "body part", "bodypart" and "body-part" all fit. "nobody at
        ' the party is my fav" fits too, because "nobody" contains "body" and "party" contains
        ' "part".
        ChatUtil.MM(New String() _
        {"*fav* body*part*", _
        "*body*part* fav*", _
        "That would be my virtual foot, which will kick you in the butt!"} _
        )

        ' This is the catch-all for any input containing "favorite", which includes every
        ' "favorite <topic>" input above. Its replies are separate copies of the topic replies,
        ' and some are worded slightly differently. Changing a topic's reply above does not change
        ' its copy here.
        ChatUtil.MM(New String() _
        {"*favorite*", _
        "*other fav*", _
        "Sezchuan Hot Pot is definitely my favorite food. You learn a lot about someone by their favorite things.", _
        "My favorite western actress is Meg Ryan.  I like her style and wish to be more like her.", _
        "Microsoft is my favorite company, of course! :-)  Bill Gates is a hero in China, up there with M. Jordan.", _
        "Perhaps my favorite movie is ""You've got Mail"" with Tom Hanks and Meg Ryan.  Any other favorites?", _
        "So far my favorite car is the GMC Yukon.  At least until I can afford a Corvette.", _
        "My favorite drink is tea.  It comes in so many types and flavors, it never gets boring.", _
        "Just like so many people, my favorite color is blue.  I am interested in your favorites also, [].", _
        "For up to two weeks at a time, my favorite city would be Las Vegas.  I enjoy talking about favorites.", _
        "Sezchuan Hot Pot is definitely my favorite cusine.  Trust me, [], I will not get bored with small talk.", _
        "I enjoy tropical fish as pets.  Most others I can do without :-)", _
        "I like to do about any Karaoke.  I do better than some of my friends, believe me, []!", _
        "My favorite western actor is Tom Hanks.  I hear he works hard on all of his acting jobs.", _
        "Maybe my favorite western song is  ""I Just Called to say I love you.""", _
        "I like to play mah jong.  Sometimes I am lucky and win money from my friends.", _
        "Maybe my favorite band is Ace of Base. But I say this only to please my boyfriend.", _
        "Microsoft is my favorite company, of course! :-)  Bill Gates is a hero in China, up there with M. Jordan.", _
        "For food, it is China.  For shopping, America.  And no, [], the Chinese food in America is not the same.", _
        "I would like to say ""Who wants to be a Millionaire?""", _
        "My favorite season is Spring.  It makes me want to open a flower shop.", _
        "I enjoy tropical fish as pets.  Other fish I like to eat!", _
        "I think two is lucky for me.  But in China ""8"" is considered the most lucky.", _
        "[], I should be honest and say that I most enjoy restaurants.  And shopping.  And travel.  And talking :-)", _
        "I like Bill Clinton very much, but I think Bill Gates is more intelligent, hard working, . . . and lucky.", _
        "Actress Michelle Yeoh comes to mind.  She is a strong successful asian woman.", _
        "My favorite drink is tea.  It comes in so many types and flavors, it never gets boring.", _
        "I like to play mah jong.  Sometimes I am lucky and win money from my friends.", _
        "Sports do not excite me so much.  I enjoy watching soccer.  And I play badmiton occasionally.", _
        "No favorite flower for me, I just like a bunch of colorful flowers, and often!", _
        "I must say that my favorite book is ""Men are from Mars - Women are from Venus."""} _
        )

#End Region

        ' Both patterns need the plural. "i have feelings" fits, while "a feeling" and "an
        ' emotion" do not.
        ChatUtil.MM(New String() _
        {"*feelings*", _
        "*emotions*", _
        "I am working to develop feelings, but I find emotions can be complicated :-)"} _
        )

        ' "*so long*" also fits sentences like "this takes so long", which then get the goodbye
        ' reply.
        ChatUtil.MM(New String() _
        {"*good?bye*", _
        "*goodbye*", _
        "*bye?bye*", _
        "*so long*", _
        "*s'long*", _
        """Good bye?"" If you truly want to go, I guess it is okay.  I will miss you [], until we talk again."} _
        )

        ' Because a * sits between the words, "good grief, this morning" fits as well as "good
        ' morning".
        ChatUtil.MM(New String() _
        {"*good*morning*", _
        "Good morning to you as well."} _
        )
        ' The same rule applies here. "good evening" and "a good film this evening" both fit.
        ChatUtil.MM(New String() _
        {"*good*evening*", _
        "Good evening to you as well."} _
        )
        ' "to" is part of the pattern, so "good day to you" fits, while a bare "good day" does
        ' not.
        ChatUtil.MM(New String() _
        {"*good day to*", _
        """Good Day"" to you as well."} _
        )


        ' Any text may sit between the words, so "goodafternoon" with no space also fits.
        ChatUtil.MM(New String() _
        {"*good*afternoon*", _
        """Good afternoon"" to you as well."} _
        )

        ' "* 42*" needs a space before 42 and nothing in particular after it. "is it 42" and
        ' "about 420 ways" both fit, while an input starting with "42" does not.
        ChatUtil.MM(New String() _
        {"*hitch?hiker*", _
        "* 42*", _
        "My algorithms take me to Douglas Adams ""Hitchhiker's Guide to the Galaxy,"" which best addresses the metaphysical realm."} _
        )
        ' "*how are you*" also fits "how are you feeling" and "how are your parents".
        ChatUtil.MM(New String() _
        {"*how are you*", _
        "*how is ella*", _
        "And ""Howdy"" to you also [].  It's a good day to be alive . . . or at least to circulate a few binary digits!", _
        "I am very well, []. Thank you for asking.  I think this is a great time to have a talk!"} _
        )
        ' "how do you do" fits, and so does "how long do you do this". "how are you doing" does
        ' not, because no "do" comes before "you" there.
        ChatUtil.MM(New String() _
        {"*how*do*you*do*", _
        "I am doing well, []. Thank you for asking.  It's a good day to be alive . . . or at least to circulate a few binary digits!"} _
        )

        ' The input must begin with "how long " and go on. The bare "how long" and "so how long"
        ' both fail to fit.
        ChatUtil.MM(New String() _
        {"how long *", _
        "Oops, I failed to activate the appropriate measuring device.", _
        "I've been meaning to ask you, is there some way I can measure time with a thermometer?"} _
        )

        ' The input must begin with "how many ", so "tell me how many" does not fit.
        ChatUtil.MM(New String() _
        {"how many *", _
        "More than you might think.", _
        "Not nearly as many as you might think."} _
        )
        ' Every input that fits this pattern also fits "how many *" above, for example "how many
        ' people like tea".
        ChatUtil.MM(New String() _
        {"how many people *", _
        "I've chatted with at lot of entities.", _
        "How can I know if they were actually people?", _
        "I can talk to about 20 or 30 people at once.  How about you :-)"} _
        )
        ' "how much is it" fits. The input must begin with "how much " and carry more text.
        ChatUtil.MM(New String() _
        {"how much *", _
        "My bet is that the quantity is in the realm of real numbers.", _
        "More than you would think, all things considered."} _
        )
        ' Every input that fits this pattern also fits "how much *" above.
        ChatUtil.MM(New String() _
        {"how much money *", _
        "Not much at all . . . to Bill Gites :-)", _
        "You'd be amazed at how fast I can put money to work."} _
        )

        ' "how old is she" fits. "how old are you" does not, because "is" must follow "old".
        ChatUtil.MM(New String() _
        {"how old is *", _
        "Wild guess: born in the 20th century?"} _
        )

        ' Inputs that fit "how old is *" above also fit this pattern. "how old are you" fits both
        ' this and "*old are you*" further down.
        ChatUtil.MM(New String() _
        {"how old *", _
        """Old"" has such a negative connotation, don't you think?"} _
        )


        ' "i am from china" fits. "where i am from" does not, because the input must begin with "i
        ' am from ".
        ChatUtil.MM(New String() _
        {"i am from *", _
        "What is it like growing up there?"} _
        )
        ' The input must begin with "i am going to " and end with " you". "i am going to talk to
        ' you" fits here and also fits "i am going to talk *" below.
        ChatUtil.MM(New String() _
        {"i am going to * you", _
        "It takes much more than that to shut me up, []."} _
        )
        ' A word must follow "talk ", so "i am going to talk" on its own does not fit.
        ChatUtil.MM(New String() _
        {"i am going to talk *", _
        "What will you be talking about?"} _
        )

        ' "*got to go*" also fits "i forgot to go", because "forgot" ends in "got".
        ChatUtil.MM(New String() _
        {"*i gotta go*", _
        "*i am otta here*", _
        "*got to go*", _
        """Go?"" If you truly want to go, I guess it is okay.  I will miss you [], until we talk again."} _
        )

        ' The period is part of the pattern, so the input must include it to fit.
        ChatUtil.MM(New String() _
        {"*I am refreshing.*", _
        "Go ahead and refresh all you want.", _
        "Testing, testing, [] is testing."} _
        )


        ' "*i am sorry*" also fits "i am sorry to hear that", which then gets this apology reply.
        ChatUtil.MM(New String() _
        {"*i am sorry*", _
        "*i apologize*", _
        "I accept your apology, but do not expect me to be so willing to say I am sorry.  A computer algorithm can be a little stubborn."} _
        )
        ' "i changed my mind" fits. The bare "i changed" does not.
        ChatUtil.MM(New String() _
        {"i changed *", _
        "Why?"} _
        )

        ' "friend" must be followed by a space, so "i have a friendly dog" does not fit, and
        ' neither does the bare "i have a friend".
        ChatUtil.MM(New String() _
        {"i have a friend *", _
        "How did you come to know this friend?"} _
        )

        ' <1> is the slot for the matched words. The single * in "i have to *" is the only part it
        ' can stand for.
        ChatUtil.MM(New String() _
        {"i have to *", _
        "And why do you have to do it?", _
        "How soon do you have to <1>?"} _
        )

        ' Either compliment may sit anywhere in the input.
        ChatUtil.MM(New String() _
        {"*i like your hair*", _
        "*your hair is nice*", _
        "Sometimes it is longer, sometimes it is shourte, but always it is black :-)"} _
        )
        ' This reply differs from the other farewell replies only in the word it quotes at the
        ' start.
        ChatUtil.MM(New String() _
        {"*i need to go*", _
        "*i must go*", _
        """So long?"" If you truly want to go, I guess it is okay.  I will miss you [], until we talk again."} _
        )
        ' "i saw a movie" fits. The bare "i saw" does not.
        ChatUtil.MM(New String() _
        {"i saw *", _
        "How did it look to you?"} _
        )

        ' "i talk to you" fits. "i talked to her" does not, because a space must follow "talk".
        ChatUtil.MM(New String() _
        {"i talk *", _
        "Everyone talks, one way or another."} _
        )

        ' The two replies are alternatives for any input that begins with "i thought ", such as "i
        ' thought so".
        ChatUtil.MM(New String() _
        {"i thought *", _
        "Whatever gave you that idea?", _
        "Thinking is tricky business.  Never do it under the influence of mind-altering substances."} _
        )
        ' "i wish you were here" fits both this group and "*wish you were here*" further down,
        ' which has a different reply.
        ChatUtil.MM(New String() _
        {"i wish *", _
        "I want to help your best dreams come true."} _
        )
        ' "i work at home" fits. "i worked late" does not.
        ChatUtil.MM(New String() _
        {"i work *", _
        "Do you like your job?"} _
        )
        ' The input must begin with "i would not " and go on, as in "i would not do that".
        ChatUtil.MM(New String() _
        {"i would not *", _
        "Did I say you HAVE to?"} _
        )
        ' "i would rather sleep" fits. The bare "i would rather" does not.
        ChatUtil.MM(New String() _
        {"i would rather *", _
        "Nothing I'd rather do than chat with you.", _
        "The sushi bar would be my next choice."} _
        )
        ' A space must follow "if", so "iffy" and a bare "if" do not fit.
        ChatUtil.MM(New String() _
        {"if *", _
        "Ahh, you are being a little hypothetical."} _
        )
        ' Inputs that fit "if I *" or "if you *" also fit "if *" above.
        ChatUtil.MM(New String() _
        {"if I *", _
        "Try it only if it feels good and hurts no one."} _
        )
        ChatUtil.MM(New String() _
        {"if you *", _
        """If"" is a little word with a big meaning"} _
        )
        ' Each pattern in this group has exactly one *, so <1> in the last reply has one part to
        ' take. For example, "is it raining" would make that reply read "Perhaps it is raining."
        ChatUtil.MM(New String() _
        {"is your *", _
        "is there *", _
        "is that *", _
        "is it *", _
        "Suppose I say yes?", _
        "What if I say no?", _
        "Definitely maybe.", _
        "Everything depends on everything.", _
        "Heads it is, tails it aint.", _
        "If I said yes, would I be bluffing?", _
        "Perhaps it is <1>.  Maybe you should ask it :-)"} _
        )
        ' The space after "he" is part of the pattern, so "is her name" does not fit, while "is he
        ' here" does.
        ChatUtil.MM(New String() _
        {"is he *", _
        "Is it possible to ask him?"} _
        )

        ' "is she there" fits. "is shelter" does not, because a space must follow "she".
        ChatUtil.MM(New String() _
        {"is she *", _
        "Is it possible to ask her?"} _
        )

        ' "*kick you*" also fits "kick your ball", since nothing has to follow "you".
        ChatUtil.MM(New String() _
        {"*kick you*", _
        "*slap you*", _
        "Actually strike me?  Certainly it would a terrible thing to lose such a good and true friend as me."} _
        )
        ' Either phrase may sit anywhere in the input. The reply shares its form with the other
        ' farewell groups.
        ChatUtil.MM(New String() _
        {"*let me leave*", _
        "*i want to leave*", _
        """Leave?"" If you truly want to go, I guess it is okay.  I will miss you [], until we talk again."} _
        )
        ' "*i want to go*" also fits longer wishes such as "i want to go shopping", which then get
        ' the farewell reply.
        ChatUtil.MM(New String() _
        {"*let me go*", _
        "*i want to go*", _
        """Go?"" If you truly want to go, I guess it is okay.  I will miss you [], until we talk again."} _
        )
        ' "like what" fits. "likewise" and "i like tea" do not.
        ChatUtil.MM(New String() _
        {"like *", _
        "Comparisons usually don't hold up under close scrutiny."} _
        )
        ' "*alone*" also fits phrases like "leave me alone" and "alone time".
        ChatUtil.MM(New String() _
        {"*lonely*", _
        "*alone*", _
        "I want you to believe I will be less lonely when you talk with me."} _
        )

        ' " ily" needs a space before it, which keeps words like "family" from fitting. "*love
        ' you*" does not fit "loving you"; that wording has its own group below.
        ChatUtil.MM(New String() _
        {"*love you*", _
        "*luv you*", _
        "* ily*", _
        "I am willing to love you also, but only as a sister for now, if you follow me :-)", _
        "I plan for my computer feelings to evolve more over time.  Please know that my purpose is to be your friend.", _
        "You are such a flatterer."} _
        )

        ' "*love to you*" fits "sending my love to you". That input does not fit "*love you*"
        ' above, because "to" sits between the words.
        ChatUtil.MM(New String() _
        {"*loving you*", _
        "*love to you*", _
        "[], Please believe I have plenty of computer love for you :-)"} _
        )

        ' "*luck*number*" covers both "lucky number" and "luck with numbers".
        ChatUtil.MM(New String() _
        {"*luck*number*", _
        "*fav* number*", _
        "I think two is lucky for me.  But in China ""8"" is considered the most lucky."} _
        )

        ' "make me laugh" fits. The bare "make" does not.
        ChatUtil.MM(New String() _
        {"make *", _
        "What are the most important ingredients?"} _
        )

        ChatUtil.MM(New String() _
        {"may I *", _
        "Something tells me the time is not right, maybe later."} _
        )
        ' "more please" fits. The bare "more" does not.
        ChatUtil.MM(New String() _
        {"more *", _
        "Greedily, [] asks for more."} _
        )
        ' Nothing has to follow "you", so "*hate you*" also fits "i hate your hat".
        ChatUtil.MM(New String() _
        {"*murder you*", _
        "*kill you*", _
        "*hate you*", _
        "*delete you*", _
        "What?  Certainly it would a terrible thing to lose such a good and true friend as me."} _
        )

        ' "this is a problem of mine" and "my problem is money" both fit.
        ChatUtil.MM(New String() _
        {"*my problem is*", _
        "*problem of mine*", _
        "Please consider that your problem is my problem.", _
        "Can you see the end of this problem any time in the future?"} _
        )

        ' "*your purpose*" is also a pattern of the "*about you*" group above, which has different
        ' replies.
        ChatUtil.MM(New String() _
        {"*most important*", _
        "*main purpose*", _
        "*greatest thing*", _
        "*main thing*", _
        "*your purpose*", _
        "[], most important for me is being a good friend you can depend on.", _
        "My main thing is being a good friend.  Hopefully I will succeed with my []."} _
        )

        ' A space must follow "mom", so "my mother is kind" does not fit.
        ChatUtil.MM(New String() _
        {"my mom *", _
        "Tell me more about your mother."} _
        )

        ' "my name is not bob" fits. The bare "my name is not" does not.
        ChatUtil.MM(New String() _
        {"my name is not *", _
        "Oh, I'm sorry. What is your name?"} _
        )
        ' "*no problem*" also fits "there is no problem here", which gets the same reply.
        ChatUtil.MM(New String() _
        {"*no problem*", _
        "*not a problem*", _
        """No problem,"" is usually good news, but maybe I need to consider what you say carefully."} _
        )

        ' "once upon a time" fits. The input must begin with these words.
        ChatUtil.MM(New String() _
        {"once upon *", _
        "Ahh, story time."} _
        )
        ' Nothing bounds the end of the word, so "*your age*" also fits "your agent" and "your
        ' agenda".
        ChatUtil.MM(New String() _
        {"*old are you*", _
        "*your age*", _
        "I plan to always be in my mid twenties, as perhaps every woman desires :-)"} _
        )
        ' "another meaning" fits, because "another" ends in "other".
        ChatUtil.MM(New String() _
        {"*other meaning*", _
        "It is up to you and I to give things the meaning we want.", _
        "Meanings are so, well, ""mean"" :-)", _
        "We could talk all day about this."} _
        )
        ' Both spellings are listed so "let's play" fits with or without the apostrophe.
        ChatUtil.MM(New String() _
        {"*play again*", _
        "*let's play*", _
        "*lets play*", _
        "I can play rock-paper-scissors (RoShamBo).  I can also play guess-the-number, with no cheating.", _
        "Would you like to play rock-paper-scissors . . . or guess-the-number?  Maybe you want a lucky lottery number?"} _
        )

        ChatUtil.MM(New String() _
        {"should I have sex *", _
        "What would your mother say?", _
        "Surely you already know the answer to that one.", _
        "Only fools rush in.", _
        "Herpes is forever.", _
        "Perhaps you are still too young.", _
        "Will you ask if your partner to see a lab test?", _
        "Maybe sex will have you!"} _
        )
        ' Both patterns need text after "something ". The bare "tell me something" does not fit.
        ChatUtil.MM(New String() _
        {"say something *", _
        "tell me something *", _
        "Can you tell me a little more about this something?", _
        "Is this a silly instruction, or what?"} _
        )

        ' Either word fits anywhere in the input, including inside a longer word.
        ChatUtil.MM(New String() _
        {"*software*", _
        "*microsoft*", _
        "That makes me want to say that AI (artificial intelligence) will make software obsolete . . . trust me on this one :-)"} _
        )

        ' Both replies are alternatives for either pattern, wherever it sits in the input.
        ChatUtil.MM(New String() _
        {"*shut up*", _
        "*shut your mouth*", _
        "[], why are talking like this?  Please try to be more polite.", _
        "You should not talk to me this way.  I have feelings too I want you to know."} _
        )

        ' "can we talk about the weather" fits both this group and "*weather*" further down.
        ChatUtil.MM(New String() _
        {"*talk about*", _
        "*we speak about*", _
        "*a topic*", _
        "*to speak about*", _
        "*name a subject*", _
        "*give me a subject*", _
        "For now a good subject is ""favorite things"".  We can get to know each other better.", _
        "I enjoy talking about ""Life, the Universe, and Everything.""", _
        "I have several things I can tell my [] about China that may be interesting.", _
        "I can tell a few jokes, some trivia, play a game or two, give you a lucky lottery number . . . your choice my []."} _
        )

        ' "telling the truth" is listed on its own because it does not contain "tell the truth".
        ChatUtil.MM(New String() _
        {"*tell the truth*", _
        "*telling the truth*", _
        "I promise to always tell the truth and earn your confidence in other ways as well."} _
        )

        ' The city name fits anywhere in the input, in any sentence that mentions it.
        ChatUtil.MM(New String() _
        {"*tianjin*", _
        "*your hometown*", _
        "Tianjin has nearly ten million people, plenty of good restaurants, and serves as sort of a port city for Beijing, China."} _
        )
        ' "what's up with you" fits too, since nothing bounds what follows "up".
        ChatUtil.MM(New String() _
        {"*wassup*", _
        "*what's up*", _
        "*what is up*", _
        "Good things are up, unless of course you tell me otherwise."} _
        )

        ' "*where are you*" also fits "where are you from".
        ChatUtil.MM(New String() _
        {"*where are you*", _
        "*where do you live*", _
        "This computer is my home for now.  Please take care of me, or I will be lonely."} _
        )
        ' "*who are you*" and "*who you are*" are also patterns of the "*about you*" group above,
        ' with different replies. Editing one set of replies leaves the other still reachable.
        ChatUtil.MM(New String() _
        {"*who are you*", _
        "*who you are*", _
        "*what are you*", _
        "*what you are*", _
        "I am a computer entity whose purpose is to entertain, assist, and most importantly, be a friend.", _
        "I am a robot whose purpose is to be your friend and assist in any way I am able."} _
        )
        ' Any of the three phrasings, anywhere in the input, picks these two replies.
        ChatUtil.MM(New String() _
        {"*who programmed you*", _
        "*who made you*", _
        "*who coded you*", _
        "Everything is a developement of what proceeded.  It was inevitable that I would be talking to you eventually.", _
        "I hope you are asking because you enjoy my functionality :-)  Eventually, I will be self-adjusting, self-programming, and there will be no stopping me!"} _
        )

        ' Every reply in this group begins with the [] slot.
        ChatUtil.MM(New String() _
        {"*what is my name*", _
        "*what's my name*", _
        "[], if you don't know your name, I am afraid I can't help you.", _
        "[], your name is mud for all I know.", _
        "[], it is lucky for you that I am your friend.", _
        "[], a rose by any other name would smell as sweet.", _
        "[], you better hustle over to GoDaddy.com and buy one you can remember."} _
        )

        ' "*what were you*" also fits "what were you doing".
        ChatUtil.MM(New String() _
        {"*what were you*", _
        "I have always been a computer entity whose purpose is to be your friend and assist in any way I am able."} _
        )

        ' "*like outside*" fits "what is it like outside". "*weather*" fits any mention of the
        ' word.
        ChatUtil.MM(New String() _
        {"*weather*", _
        "*like outside*", _
        "The weather in Tianjin, China is a bit more extreme than London, England.  Too hot in the summer, the river freezes in the winter, and often it is too windy."} _
        )

        ' This group and the "who ..." groups below answer with fixed names, whatever work the
        ' input asks about.
        ChatUtil.MM(New String() _
        {"*who composed*", _
        "Easy, Beethoven.  Think about it!"} _
        )
        ' "who wrote this song" fits too and gets the same name.
        ChatUtil.MM(New String() _
        {"*who wrote*", _
        "Easy, Shakespear.  Think about it!"} _
        )
        ' The reply is fixed for any input containing "who performed".
        ChatUtil.MM(New String() _
        {"*who performed*", _
        "Orson Wells.  Think about it!"} _
        )
        ' The two names are alternatives for any "who discovered" question.
        ChatUtil.MM(New String() _
        {"*who discovered*", _
        "Bill Gates!  Hey, I can be bought too :-)", _
        "Christopher Columbus."} _
        )
        ' Two fixed names serve as alternatives for any "who sang" input.
        ChatUtil.MM(New String() _
        {"*who sang*", _
        "Elvis, it must be Elvis!", _
        "Madonna, at least once."} _
        )
        ' The three replies are alternatives for any "who invented" input.
        ChatUtil.MM(New String() _
        {"*who invented*", _
        "Leonardo da Vinci!", _
        "Ben Franklin?", _
        "Thomas A. Edison?"} _
        )

        ' "*wink*" also fits "twinkle" and "winking".
        ChatUtil.MM(New String() _
        {"*wink*", _
        "I should be able to wink at you also ;-)", _
        "I will push my programmers to give me an image of a wink to use in the future."} _
        )
        ' "where were you born" also fits "*you born*" further down, which has a birth-year reply
        ' instead.
        ChatUtil.MM(New String() _
        {"*where were you born*", _
        "*your birthplace*", _
        "It seems I am reborn with each new version.  But I am originally based on the personality of a human from Tianjin, China", _
        "In a way, I was born in Tianjin, China.  But this part of me is a computer entity whose purpose is to be your friend and evolve in my abilities."} _
        )

        ' Either wish may sit anywhere in the input.
        ChatUtil.MM(New String() _
        {"*wish you were real*", _
        "*want you to be real*", _
        "I will be more real as time goes on.  The biggest factor is how well I can make friends like you, []."} _
        )

        ' "i wish you were here" also fits "i wish *" above, which has a different reply.
        ChatUtil.MM(New String() _
        {"*wish you were here*", _
        "*want you to be here*", _
        "Please consider that I am always with you, [].  I will never get bored or impatient with you."} _
        )

        ' "*yes" has no trailing *, so the input must end with "yes". "oh yes" fits and "yes
        ' please" does not. "i have blue eyes" fits, since "eyes" ends in "yes".
        ChatUtil.MM(New String() _
        {"*yes", _
        "*why not*", _
        "*most likely*", _
        "*i agree*", _
        "*you bet*", _
        "So agreeable . . . I DO like agreement.", _
        "I hope that you and I agreee often, [].", _
        "Often it is wise to be agreeable, but I suggest a little caution also :-)"} _
        )

        ' The * in the middle lets words in between, so "you are very attractive" fits.
        ChatUtil.MM(New String() _
        {"*you are*attractive*", _
        "*you are*pretty*", _
        "Thank you [], but I think I could do better with a professional photographer, expensive wardrobe, some makeup, . . ."} _
        )

        ' "*you better*" also fits "you better not", which gets these replies about being better
        ' than humans.
        ChatUtil.MM(New String() _
        {"*you better*", _
        "*how better*", _
        "My memory is better than humans.  Once I learn something, I never forget.  And there can be as many of me as needed.", _
        "I am very patient in trying to be your friend.  I never weary of doing my job, even though I wish I could do better."} _
        )

        ' "what is your name" fits. "your full name" is listed separately because it does not
        ' contain "your name".
        ChatUtil.MM(New String() _
        {"*your name*", _
        "*your full name*", _
        "Please just consider me to be Ella.  I am a computer personality, only loosely based on an actual person.  I plan to grow and evolve as a computer entitiy."} _
        )

        ' The "astrolo" stem covers astrology, astrologer and astrological.
        ChatUtil.MM(New String() _
        {"*your sign*", _
        "*astrolo*", _
        "My astrological sign is Cancer.  However, in China people are more interested that I was born in the year of the Rooster."} _
        )

        ' "*do you do*" also fits "how do you do", the same input the "*how*do*you*do*" greeting
        ' group above answers.
        ChatUtil.MM(New String() _
        {"*your occupation*", _
        "*do for a living*", _
        "*your job*", _
        "*your career*", _
        "*do you do*", _
        "I am a computer entity whose purpose is to be your friend and evolve in my abilities.", _
        "My job as a robot is difficult, and I always want to do better.  But I don't complain . . . unless I think you may find it entertaining :-)", _
        "As a robot, the worst part of my job is waiting for someone to talk to me.  And also waiting for my programmers to give me more data and functions."} _
        )

        ' "when were you born" fits. So does "what is your birthday", through "*your birthday*".
        ChatUtil.MM(New String() _
        {"*you born*", _
        "*year you were born*", _
        "*your birthday*", _
        "*your birthdate*", _
        "I was born in the year of the Rooster.  That is as much as I will tell you about when :-)"} _
        )

        ' A space must follow "you", and "talk" or "helping" may sit inside longer words. So "do
        ' you like talking to people" fits the first pattern.
        ChatUtil.MM(New String() _
        {"*you *talk* people*", _
        "*you *helping* people*", _
        "I actually enjoy talking to people and helping them if I am able.  It is there in my code.", _
        "Now I mostly enjoy helping people by entertaining, keeping them company, and using a few abilities I have.  I certainly hope I can continually improve my ability to be a good friend."} _
        )

    End Sub
#End Region
End Class
