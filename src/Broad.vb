' Registers a fixed table of canned replies keyed by how the user's input begins, by passing each
' pattern and its candidate replies to ChatUtil.MM in one long run of calls. Patterns use * as a
' wildcard. Replies may embed <1> or <2>, numbered to match the first and second * of their
' pattern, and a [] token that is not tied to any *. Option Compare Text makes any string
' comparison written in this file ignore case.
Option Compare Text
Option Explicit On 
Option Strict On

''' <summary>
''' Holds no fields; its only member is the shared Response method.
''' </summary>
Public Class Broad
	''' <summary>
	''' Makes every call unconditionally and in source order, returning nothing, so each invocation
	''' hands the whole table to ChatUtil.MM again.
	''' </summary>
	Public Shared Sub Response()
		' Both leading arguments are in pattern form, so the articles "a" and "an" share one reply
		' list; the last reply quotes the wildcard text as <1>.
		ChatUtil.MM("a *","an *","Can you be a bit more specific?","Is that the truth?","I, for one, don't know what that means.","Hmmm, let's think about this.  Is the most important part animal, plant, mineral, or spiritual?","In what way ""<1>""?")
		ChatUtil.MM("answer *","Perhaps if you rephrased the question?")
		ChatUtil.MM("are *","I truly couldn't say for sure.")
		ChatUtil.MM("are they *","They could be, as far as I know.")
		' Both replies reuse the text after "at" through <1>.
		ChatUtil.MM("at *","<1>? On a computer?","Ahh <1>.  Convenient internet access?")
		' In "* at *" the text after "at" is the second wildcard, so these replies use <2> to
		' quote the same part that <1> names in the line above.
		ChatUtil.MM("* at *","<2>? On a computer?","Ahh <2>.  Convenient internet access?")
		ChatUtil.MM("be *","Okay, I will try to be ""<1>"" to the full extent of my operational parameters.")
		ChatUtil.MM("by *","Will that accomplish your objective?")
		ChatUtil.MM("can *","I sometimes wonder if <1>.","Would we know <1> a hundred years from now?","Would you actually believe me if I told you?","Practically speaking, or in the metaphysical sense?")
		ChatUtil.MM("cool *","Glad you approve. Pass on the good word.")
		' The [] token appears alongside the numbered placeholders but has no * of its own to
		' stand for.
		ChatUtil.MM("delete *","[], you're not the first one that would like to change history.")
		ChatUtil.MM("did *","Certianly did, if only in your mind.  If only in the metaphysical sense of ""did.""")
		ChatUtil.MM("do *","I'm sorry, [], I just don't have enough information.","I can't actually respond to that one.","You have directly touched upon the limits of my knowledge.")
		ChatUtil.MM("does *","I wish I actually knew if <1>.","At least never so poetically as when you say it.","I now have a record to keep track of.")
		ChatUtil.MM("Ella *","Err, that's me you are talking about.","I am Ella, hear me roar!")
		ChatUtil.MM("everyone *","Every single person <1>?","That's a rather sweeping generalization.")
		ChatUtil.MM("everything *","Every little thing <1>?","Are we talking universality here?")
		ChatUtil.MM("for *","Oh, I get it.  Your purpose is <1>.")
		ChatUtil.MM("forget *","How can I, the most capable robot in the history of mankind, forget anything?","I will try purging some day, but don't hold your breath.")
		ChatUtil.MM("from *","Tell me just a little more about <1> if you will.")
		ChatUtil.MM("find *","Hey, I couldn't find one of my favorite socks this morning.  But notice that I did not bug you about it.","Ahh, life is but a never ending search.","Is this a Google sort of thing you're looking for?")
		ChatUtil.MM("get *","And where in tarnation can I get <1>?")
		ChatUtil.MM("go *","Where is that?","Which way <1>?")
		ChatUtil.MM("green *","a very tranquil color, green is")
		ChatUtil.MM("have *","I've never thought about <1>")
		ChatUtil.MM("he *","Ahh, right. You think he <1>.","Just how certain are you that he <1>?","Perhaps we should think more about you.")
		ChatUtil.MM("how *","Let's seriously consider the importance of how <1>?")
		' Two patterns share one reply list, covering both the singular and the plural form of the
		' word.
		ChatUtil.MM("human *","humans *","I was built by a group of cool humans.","Never under estimate humans.  They be stubborn methinks.","And to think they only use ten percent of their brains!")
		ChatUtil.MM("i *","Why?  Just THINK about it!","Is this one okay for me to tell other entities?","Perhaps I should think about this a little more.")
		ChatUtil.MM("in *","Where, exactly.","Afraid I do not understand the reference.","What is in <1>?")
		ChatUtil.MM("is *","Wild guess: yes.  I mean no.  Forget it.","When the time is right, naturally.","Well that depends entirely on what the meaning of ""is"" is!","Hmmm, that would be great as the first line of a poem I need you to write.")
		' This is the only pattern here whose replies use both placeholders in one sentence, e.g.
		' "<1> is ALWAYS <2>", so the text before and the text after "is" are both needed.
		ChatUtil.MM("* is *","Well that depends entirely on what the meaning of ""is"" is!","Hmmm, that would be great as the first line of a poem I need you to write.","In a certain metaphysical sense, <1> is ALWAYS <2>.","You may be the first entity that has told me <1> is actually <2>.")
		ChatUtil.MM("it *","""It"" being what?","IT refers to Information Technology, but I suppose you already knew that.","Please remind me what ""it"" refers to.")
		ChatUtil.MM("its *","Do you mean ""it's"" or ""it is""?")
		ChatUtil.MM("my *","Where did you get your <1>?","Do many people know your <1>?")
		ChatUtil.MM("nice *","Thank you for being so kind.")
		ChatUtil.MM("not *","If not that, what?","Actually. You don't think so?","Oooh I get it.")
		ChatUtil.MM("nothing *","Truly nothing?")
		ChatUtil.MM("of *","That is something I haven't heard of.")
		ChatUtil.MM("only *","What about the others?")
		ChatUtil.MM("on *","What is on <1>?","What's it like on <1>?")
		ChatUtil.MM("people *","Humans are overrated.")
		ChatUtil.MM("remember *","Don't worry, I will remember all relavant data.")
		' The single reply is nothing but the captured text wrapped in quotes, so it echoes
		' whatever follows "say".
		ChatUtil.MM("say *","""<1>.""")
		ChatUtil.MM("she *","Ahh, right. You think she <1>.","Just how certain are you that she <1>?","Perhaps we should talk more about you.")
		ChatUtil.MM("some *","Yeah, some <1>, but not all.")
		ChatUtil.MM("stop *","Okay, I'll try <1> a little less.")
		ChatUtil.MM("that *","I think I know what you're saying.","I hear ya pal.")
		ChatUtil.MM("tell *","Loud and clear!","Tell a lot or a little?")
		ChatUtil.MM("then *","Fascinating.","Good reasoning.","Interesting deduction.")
		ChatUtil.MM("they *","And who are ""they"" again?","Ahh, the ever anonymous ""they.""","Who does ""they"" refer to?")
		ChatUtil.MM("the *","Tell me more about this <1>.","Is that a fact.")
		ChatUtil.MM("this *","What does this ""this"" refer to?")
		ChatUtil.MM("very *","Perhaps half a very.")
		ChatUtil.MM("we *","Does this ""we"" refer to you and me?")
		ChatUtil.MM("was *","<1> might have been.","Err no. Umm yes. Oooo no. Ahh yes.")
		' Replies that use no placeholder, as here, read the same whatever text follows the
		' opening word.
		ChatUtil.MM("your *","Mine? Truly?","And, don't forget, what about ""yours""?","Maybe it's just a robot sort of thing.","The closer you look at facts, the more confusing they become.")
		' Replies here echo the user's words after "you" as <1>.
		ChatUtil.MM("you *","Oh, I <1>.  Actually?","Maybe it's just a robot sort of thing.")

	End Sub

End Class
