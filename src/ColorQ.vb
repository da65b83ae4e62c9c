' Picks a canned answer about the color of whatever the user names. Response stores a normalized
' copy of the input and clears the result in shared fields, then calls zColor once per pattern in
' a fixed order. Each call tests the input with Like and stores its reply only while no reply is
' stored yet, so the first match wins and list order sets priority. If nothing matches, a fixed
' fallback reply is returned. Option Compare Text makes the Like tests ignore case, and because
' the state is shared, one Response call must finish before another starts.
Option Compare Text
Option Explicit On 
Option Strict On

Public Class ColorQ
	''' <summary>
	''' Input as returned by Util.OneSpaceEnds; set by Response before any zColor call reads it.
	''' </summary>
	Private Shared fInput As String
	''' <summary>
	''' Empty means no pattern has matched yet; otherwise it holds the first matching reply.
	''' </summary>
	Private Shared Color As String
	''' <summary>
	''' UserInput is passed ByRef but is only read, never assigned.
	''' </summary>
	Public Shared Function Response(ByRef UserInput As String) As String
		fInput = UserInput
		fInput = Util.OneSpaceEnds(fInput)

		' The reset is required because zColor acts only while Color is empty; a reply left over
		' from the previous call would block every match.
		Color = ""
		' The leading space and [!a-z] make tan a separate word. " tan." matches, but "tank" fails
		' on the k and "stand" fails because an s, not a space, comes before tan.
		zColor("* tan[!a-z]*", "The color would be sort of a cream color . . . I think :-)")
		zColor("*pink*", "That color would be pink . . . maybe :-)")
		zColor("*green*", "The color would be green . . . maybe :-)")
		zColor("*red*", "The color would be maybe . . . red?")
		zColor("*white*", "That color would be white . . . depending on the lighting :-)")
		zColor("*purple*", "The color would be purple . . . my favorite after blue.")
		zColor("*violet*", "The color would be purple . . . my favorite after blue.")
		zColor("*yellow*", "That color would be yellow . . . maybe :-)")
		zColor("*brown*", "The color should be brown . . . dark brown :-)")
		zColor("*black*", "That color should be black . . . dark black :-)")
		' An input holding both words, such as "sky blue", gets this reply because blue is tested
		' before sky.
		zColor("*blue*", "The color would be maybe . . . blue?")
		zColor("*gray*", "The color would be grey . . . depending on the lighting :-)")
		zColor("*grey*", "That color would be grey . . . depending on the lighting :-)")
		zColor("*club*", "The color should be black . . . dark black :-)")
		zColor("*spade*", "That color should be black . . . dark black :-)")
		zColor("*night*", "The color should be black . . . dark black :-)")
		zColor("*canary*", "That color would be yellow . . . maybe :-)")
		zColor("*cotton*", "The color would be white . . . maybe :-)")
		zColor("*wedding*", "The color would be white . . . maybe :-)")
		zColor("*rice*", "The color would be white . . . maybe :-)")
		zColor("*cloud*", "They should be white, but may be dark :-(")
		zColor("*blood*", "The color would be blood red . . . naturally!")
		zColor("*firetruck*", "The color would be red . . . maybe :-)")
		zColor("*leaves*", "The color would be green . . . maybe :-)")
		' The [] token is returned unchanged; no substitution happens here.
		zColor("*mirror*", "Hey [], I never said I was a philosopher!")
		zColor("*glass*", "Hey [], I never said I was a philosopher!")
		zColor("*plaid*", "Hey [], what sort of a trick question is this?")
		zColor("*zebra*", "Hey [], what sort of a trick question is this?  Maybe black and white?")
		zColor("*sky*", "That color would be sky-blue . . . maybe :-)")
		' The middle * allows any text between "robbin" and "egg".
		zColor("*robbin*egg*", "The color would be sky-blue . . . maybe :-)")
		zColor("*leaf*", "The color should be green . . . usually :-)")
		zColor("*tree*", "That color should be green . . . usually :-)")
		zColor("*heart*", "The color should be red . . . I think :-)")
		zColor("*valentine*", "The color should be red . . . I think :-)")
		zColor("*beige*", "The color would be sort of a cream color . . . I think :-)")
		zColor("*gold*", "That color would be golden . . . but you may be green when I have the gold :-)")
		zColor("*silver*", "Silver is silver . . . right?")
		zColor("*snow*", "Snow is usually white, except in Polar Bear country where it is often red, or yellow :-)")
		zColor("*light*", "Sunlight has all the colors of the rainbow.  I wish I saw rainbows more often.")
		zColor("*rainbow*", "A rainbow has all the colors of sunlight shining through a big fat diamond I wish my boyfriend would buy me.")
		zColor("*your hair*", "My hair is very black, and my eyes are dark brown, like most Chinese.")
		zColor("*your eyes*", "My eyes are dark brown, and my hair is black, like most Chinese.")
		zColor("*your skin*", "My skin is a nice natural tan, or so my boyfriend says.")
		' Pineapple must be tested before apple, since "*apple*" also matches "pineapple" and
		' would otherwise win.
		zColor("*pineapple*", "Pineapples are yellow, on the inside, that is.")
		zColor("*apple*", "Oh, I suppose an apple could be red, yellow, or green.   And a rotten apple could be brown.")
		zColor("*apricot*", "Apricots are sort of a peach color on the outside and an orange color on the inside.")
		zColor("*banana*", "Bananas are yellow and somewhat curved.")
		' "cherr" covers both "cherry" and "cherries".
		zColor("*cherr*", "Cherries are usually dark red.")
		zColor("*fig*", "Figs are brown or light-brown, at least the ones I have eaten.")
		' Grapefruit precedes grape for the same reason pineapple precedes apple.
		zColor("*grapefruit*", "Grapefruit can be yellow or pink.  I wonder why they call them ""grape"" fruit?")
		zColor("*grape*", "Grapes can be purple or green.")
		zColor("*lemon*", "Lemons are yellow inside and out.  And too sour for me!")
		zColor("*melon*", "Watermelons are green on the outside and red on the inside.")
		zColor("*nectarine*", "Nectarines are the color of peaches, but with a more glossy surface.")
		zColor("*orange*", "Oranges are orange, by definition ;-)")
		zColor("*peach*", "Peaches are peachy in color :-)  Fuzzy yellow with tinges of red in my experience.")
		zColor("*plum*", "Plums tend to be purple in color.")
		zColor("*prune*", "Prunes tend to be a dark purplish color.")

		Dim T As String
		' Reached with Color still empty only when no pattern matched.
		If Color = "" Then
			T = "I can tell you that color with my eyes closed . . . it is rather dark :-)"
		Else
			T = Color
		End If
		Return T
	End Function

	''' <summary>
	''' Both parameters are ByRef but only read. After the first match, every later call skips the
	''' Like test entirely.
	''' </summary>
	Private Shared Sub zColor(ByRef ColorPattern As String, ByRef Answer As String)
		If Color = "" Then
			If fInput Like ColorPattern Then
				Color = Answer
			End If
		End If
	End Sub

End Class
