' Strips conversational lead-ins from the front of a user's sentence and may set a canned remark
' on MI. Response stores the text in a shared field, then runs a fixed list of prefix patterns in
' order through TT. TT tests each pattern against the current text, removes the matched prefix and
' overwrites MI.Remark. Because each test sees the result of the earlier ones, stripping only
' chains forward: "actually but hi there" loses all three prefixes, while "but actually x" keeps
' "actually". Text comparison makes Like ignore case.
Option Compare Text
Option Explicit On
Option Strict On

Public Class TrimBII
    ''' <summary>
    ''' Working text shared by Response and TT; Response resets it at the start of each call.
    ''' </summary>
    Private Shared Input As String
    Public Shared Function Response(ByVal UI As String) As String
        Input = UI
        ' Tested on the raw input, before punctuation is removed, since this pattern contains a
        ' comma.
        TT("Ella, *")
        Input = Util.NoPunc(UI)
        TT("a cause de *")
        TT("a little bit of *")
        TT("a little bit *")
        TT("a long time ago *")
        TT("actually *")
        TT("after that *")
        TT("again *")
        TT("ah *")
        TT("ahh *")
        TT("ahhh *")
        TT("all i know is that *")
        TT("all i want to know is *")
        TT("all my friends know*")
        TT("all my friends say *")
        TT("all my life *")
        TT("all right *")
        TT("allright *")
        TT("almost *")
        TT("already *")
        TT("alrighty *")
        TT("alright *")
        TT("also *")
        TT("although *")
        TT("always *")
        TT("among other things *")
        ' Only the leading "and " is removed: "and you and me"
        ' becomes "you and me".
        TT("and *")
        TT("another question for you *")
        TT("answer the question *")
        TT("answer this *")
        TT("anyways *")
        TT("anyway *")
        TT("apparently *")
        TT("are you convinced *")
        TT("are you telling me *")
        TT("as a chatterbot *")
        TT("as a human *")
        TT("as a machine *")
        TT("as a matter of fact *")
        TT("as a requirement *")
        TT("as a robot *")
        TT("as always *")
        TT("as an artificial intelligence *")
        TT("as an artificial life form *")
        TT("as are *")
        TT("as do i *")
        TT("as einstein said *")
        TT("as for *")
        TT("as freud said *")
        TT("as have i said *")
        TT("as i said *")
        TT("as in *")
        TT("as of *")
        TT("as they say *")
        TT("ask yourself *")
        TT("at best *")
        TT("at first *")
        TT("at least *")
        TT("at one time *")
        TT("at other times *")
        TT("at the moment *")
        TT("at times *")
        TT("aww *")
        TT("awww *")
        TT("baby *")
        TT("badly *")
        TT("barely *")
        TT("basically *")
        TT("because *")
        TT("besides chatterbots *")
        TT("besides *")
        TT("boy *")
        TT("btw *")
        TT("bullshit *")
        TT("bummer *")
        TT("but *")
        TT("by george *")
        TT("by the way *")
        ' From here on a match also sets a remark, and the last match decides it: for "hi just
        ' go", "hi *" sets "Hey []." and then "just *" clears it to empty.
        TT("good *", "Glad you approve.")
        TT("hi *", "Hey [].")
        TT("i am sure *", "You seem confident.")
        TT("i did *", "When and how?")
        TT("i know *", "How do you know?")
        TT("i mean *", "Oh, thanks for explaining.")
        TT("i think *", "Thinking is our specialty.")
        TT("just *")
        TT("maybe *", "Perhaps.")
        TT("now *", "Why now?")
        TT("oh *", "Yes?")
        TT("okay *", "Sure, okay.")
        TT("right *", "Understood.")
        TT("so *", "Interesting logic.")
        TT("um *", "Err,")
        ' Trim drops any space left behind by patterns whose literal part has no trailing space,
        ' such as "all my friends know*".
        Return Trim(Input)
    End Function
    Private Shared Sub TT(ByVal OldPatt As String, Optional ByVal Remark As String = "")
        If Input Like OldPatt = True Then
            ' Removing "*" leaves the literal prefix, and "*" in the pattern requires nothing
            ' after it, so "and *" needs "and " but accepts any remainder.
            OldPatt = Replace(OldPatt, "*", "")
            ' Start 1 and count 1 remove only the first occurrence, so a later repeat of the same
            ' words stays in the text.
            Input = Replace(Input, OldPatt, "", 1, 1)
            MI.Remark = Remark
        End If
    End Sub
End Class
