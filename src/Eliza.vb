Option Compare Text
Option Explicit On
Option Strict On

Public Class Eliza
	''' <summary>
	''' The reflective catch-all: turns what the user says about themself back as a question. The
	''' first pattern that fits sets MI.Resp; when none fits, MI.Resp stays empty.
	''' </summary>
	Public Shared Sub Response()
		ChatUtil.MM("i am *","i'm *","How long have you been <1>?","Do you enjoy being <1>?","Why do you tell me you are <1>?")
		ChatUtil.MM("i feel *","Do you often feel <1>?","What makes you feel <1>?")
		ChatUtil.MM("i want *","What would it mean to you if you got <1>?","Why do you want <1>?")
		ChatUtil.MM("i need *","Why do you need <1>?","Would it really help you to get <1>?")
		ChatUtil.MM("i can't *","i cannot *","How do you know you can't <1>?","Perhaps you could <1> if you tried.")
		ChatUtil.MM("i think *","Do you really think so?","But you are not sure <1>?")
		ChatUtil.MM("you are *","What makes you think I am <1>?","Does it please you to believe I am <1>?")
		ChatUtil.MM("can you *","Do you believe I can <1>?","What if I could <1>?")
		ChatUtil.MM("why don't you *","Do you really think I don't <1>?","Perhaps eventually I will <1>.")
		ChatUtil.MM("because *","Is that the real reason?","What other reasons come to mind?")
		ChatUtil.MM("* mother *","* father *","Tell me more about your family.","How do you get along with your family?")
		ChatUtil.MM("* always *","Can you think of a specific example?","Really, always?")
	End Sub
End Class
