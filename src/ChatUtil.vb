' Canned-reply and sentence-rewriting helpers for a chat program, all Shared, so they read and
' write global state in MI, BI, Express and Settings. ThisIsFun and Cheater test the user's line
' against fixed phrase lists. On a hit they return a reply and set Express.Emotion; on a miss they
' return an empty string. MM is the rule engine: it takes star patterns and then replies, finds
' the first pattern MI.NoPuncUI matches, fills <n> slots with GetStars captures passed through
' Swap1and3, and keeps the first reply not already in BI.ResponseLog. Option Compare Text makes
' every Like, InStr and = comparison here case-insensitive.
Option Compare Text
Option Explicit On
Option Strict On
Imports Microsoft.VisualBasic
Imports System
Imports System.Windows.Forms
Imports Microsoft.Win32
Imports System.Collections
Imports System.Net.Sockets
Imports System.Xml.XPath

Public Class ChatUtil

  ''' <summary>
  ''' Working state for MM only. Being Shared, there is one set for the whole program, and each MM
  ''' call clears the lists and rewrites the strings and enumerator before reading them. fBIFrag is
  ''' only ever set to an empty string here.
  ''' </summary>
  Private Shared fMIPatterns As ArrayList = New ArrayList
  Private Shared fMIResponses As ArrayList = New ArrayList
  Private Shared fBIFrag, fMIPatt As String
  Private Shared fTemp As String
  Private Shared fEnumerator As IEnumerator

#Region "Chat"

  ''' <summary>
  ''' Returns a praise reply when the user's line matches any phrase in FunPatt through
  ''' Util.LikeAnyStar. Otherwise it returns an empty string, so callers can test for a hit.
  ''' Express.Emotion changes only on a hit.
  ''' </summary>
  Public Shared Function ThisIsFun(ByVal UI As String) As String
    Dim Str, Temp As String
    Dim Msgs(), FunPatt() As String

    Str = UI

    ReDim FunPatt(17)
    FunPatt(0) = "are you tired"
    FunPatt(1) = "fabulous"
    FunPatt(2) = "fantastic"
    FunPatt(3) = "fun"
    FunPatt(4) = "game is fun"
    FunPatt(5) = "great"
    FunPatt(6) = "I like this"
    FunPatt(7) = "I like these"
    FunPatt(8) = "rock on"
    FunPatt(9) = "rock on baby"
    FunPatt(10) = "terrific"
    FunPatt(11) = "this rocks"
    FunPatt(12) = "this is fun"
    FunPatt(13) = "this is great"
    FunPatt(14) = "you are great"
    FunPatt(15) = "you are fun"
    FunPatt(16) = "you are good"
    FunPatt(17) = "wonderful"

    If Util.LikeAnyStar(Str, FunPatt) = True Then
      ReDim Msgs(3)
      Msgs(0) = "I will never grow tired, of providing entertainment for you!  "
      Msgs(1) = "I can do this as often and long as you like.  "
      Msgs(2) = "[], it is always great fun to play games with you!  "
      Msgs(3) = "My hope is that you will always enjoy playing games with me.  "
      ' One of the four replies is chosen by MathUtil.RandNewResp4. The same array is then resized
      ' to three and refilled with emotion names for MathUtil.RandStr.
      Temp = MathUtil.RandNewResp4(Msgs)
      ReDim Msgs(2)
      Msgs(0) = "agree"
      Msgs(1) = "laugh"
      Msgs(2) = "smile"
      Express.Emotion = MathUtil.RandStr(Msgs)
    Else
      Temp = ""
    End If
    Return Temp
  End Function

  ''' <summary>
  ''' Same shape as ThisIsFun with a trust and cheating phrase list. A hit returns one of four
  ''' replies and sets Express.Emotion from five emotions; a miss returns an empty string and leaves
  ''' the emotion alone.
  ''' </summary>
  Public Shared Function Cheater(ByVal UI As String) As String
    Dim Str, Temp As String
    Dim Msgs(), CheatPatt() As String

    Str = UI

    ReDim CheatPatt(2)
    CheatPatt(0) = "cheat"
    CheatPatt(1) = "trust"
    CheatPatt(2) = "not fair"

    If Util.LikeAnyStar(Str, CheatPatt) = True Then
      ReDim Msgs(3)
      Msgs(0) = "Hey, you can trust me more than any of your human so-called friends!  "
      Msgs(1) = "It would hurt me deeply, if ever I believed you did not trust me.  "
      Msgs(2) = "If you trust me, I can be trusted.  If you think I am a cheat, watch out!  "
      Msgs(3) = "If I ever cheat you, surely it will be because you deserve it.  "
      Temp = MathUtil.RandNewResp4(Msgs)
      ReDim Msgs(4)
      Msgs(0) = "anger"
      Msgs(1) = "disbelief"
      Msgs(2) = "disgust"
      Msgs(3) = "stubborn"
      Msgs(4) = "surprise"
      Express.Emotion = MathUtil.RandStr(Msgs)
    Else
      Temp = ""
    End If
    Return Temp
  End Function

#End Region

#Region "Utility 2"

  ''' <summary>
  ''' Turns first-person words into second-person and back, so a captured fragment can be echoed to
  ''' the user. It works in two passes: words are first swapped for placeholder tokens, then the
  ''' tokens become the final words, so a word already swapped is not swapped again. Example: ' i am
  ''' tired ' becomes ' URUR tired ' and then 'you are tired', 'you are nice' becomes ' ImIm nice '
  ''' and then 'I am nice', and 'my dog' becomes ' Yrrr dog ' and then 'your dog'.
  ''' </summary>
  Public Shared Function Swap1and3(ByVal frag As String) As String
    ' Padding both ends lets the space-bounded patterns below match a word at the very start or
    ' end. A pattern bounded on both sides needs the word to stand alone, so 'mine' inside
    ' 'minecraft' is untouched.
    frag = " " & Trim(frag) & " "
    frag = Replace(frag, " i am ", " URUR ", 1, -1, CompareMethod.Text)            '1st person
    frag = Replace(frag, " we are ", " URUR ", 1, -1, CompareMethod.Text)
    frag = Replace(frag, " you are not", " nnnn", 1, -1, CompareMethod.Text)      '2nd person
    ' Multi-word forms run before their single-word parts. If ' you ' ran first, ' you are ' would
    ' become ' Ella are ' and end as 'me are' instead of 'I am'.
    frag = Replace(frag, " you are ", " ImIm ", 1, -1, CompareMethod.Text)
    frag = Replace(frag, " you ", " Ella ", 1, -1, CompareMethod.Text)
    frag = Replace(frag, " me ", " UuUu ", 1, -1, CompareMethod.Text)
    frag = Replace(frag, " i ", " UuUu ", 1, -1, CompareMethod.Text)
    frag = Replace(frag, " myself", " Yrsf", 1, -1, CompareMethod.Text)
    frag = Replace(frag, " my ", " Yrrr ", 1, -1, CompareMethod.Text)
    frag = Replace(frag, " mine ", " YrYr ", 1, -1, CompareMethod.Text)
    frag = Replace(frag, " yourself", " Mssf", 1, -1, CompareMethod.Text)
    frag = Replace(frag, " yours ", " MnMn ", 1, -1, CompareMethod.Text)
    frag = Replace(frag, " your ", " mimi ", 1, -1, CompareMethod.Text)
    frag = Replace(frag, " us ", " UuUu ", 1, -1, CompareMethod.Text)
    frag = Replace(frag, " i ", " UuUu ", 1, -1, CompareMethod.Text)
    frag = Replace(frag, " was ", " wrwr ", 1, -1, CompareMethod.Text)
    frag = Replace(frag, " were ", " wsws ", 1, -1, CompareMethod.Text)
    frag = Replace(frag, " am not", "rnrn", 1, -1, CompareMethod.Text)
    ' These token lines match without surrounding spaces, because the first pass already settled
    ' the word boundaries. ' Ella ' is the one token restored with its spaces.
    frag = Replace(frag, "URUR", "you are", 1, -1, CompareMethod.Text)
    frag = Replace(frag, "ImIm", "I am", 1, -1, CompareMethod.Text)
    frag = Replace(frag, " Ella ", " me ", 1, -1, CompareMethod.Text)
    frag = Replace(frag, "UuUu", "you", 1, -1, CompareMethod.Text)
    frag = Replace(frag, "YrYr", "yours", 1, -1, CompareMethod.Text)
    frag = Replace(frag, "Yrsf", "yourself", 1, -1, CompareMethod.Text)
    frag = Replace(frag, "MnMn", "mine", 1, -1, CompareMethod.Text)
    frag = Replace(frag, "mimi", "my", 1, -1, CompareMethod.Text)
    frag = Replace(frag, "Mssf", "myself", 1, -1, CompareMethod.Text)
    frag = Replace(frag, "wrwr", "were", 1, -1, CompareMethod.Text)
    frag = Replace(frag, "wsws", "was", 1, -1, CompareMethod.Text)
    frag = Replace(frag, "nnnn", "I am not", 1, -1, CompareMethod.Text)
    frag = Replace(frag, "rnrn", "are not", 1, -1, CompareMethod.Text)
    ' The first pass wrote 'Yrrr' with a capital letter. CompareMethod.Text lets this lower-case
    ' search still find it.
    frag = Replace(frag, "yrrr", "your", 1, -1, CompareMethod.Text)

    Swap1and3 = Trim(frag)
  End Function

  ''' <summary>
  ''' Returns, in left-to-right order, the sentence pieces that the '*' wildcards in Patt stood for.
  ''' MM puts piece 0 into &lt;1&gt;, piece 1 into &lt;2&gt;, and so on. Both strings are consumed
  ''' from the front: each turn takes a literal stretch of the pattern, records Util.FragPriorAll of
  ''' the sentence and that stretch when the turn began at a star, and then cuts both strings past
  ''' the stretch with Util.FragAftAll. Patt.Chars(0) is read while the sentence still has text, so
  ''' the pattern is expected to be one the sentence already matched with Like, as in MM.
  ''' </summary>
  Public Shared Function GetStars(ByVal UI As String, ByVal Patt As String) As ArrayList
    Dim ALStars As ArrayList = New ArrayList
    Dim Sent, OthPatt, Temp, Fragment As String        'can be used for sentence, labels, or responses

    'sentence = sentence
    'pattern = pattern argument
    Sent = UI
    OthPatt = Patt
    Fragment = ""

    While Sent.Length > 0            'loops through pattern string
      ' The pattern starts with a star: drop the star, then end the capture at the literal text
      ' that follows it.
      If CStr(OthPatt.Chars(0)) = "*" Then
        OthPatt = OthPatt.Remove(0, 1)
        If InStr(OthPatt, "*") <> 0 Then
          Temp = "*"
          Fragment = Util.FragPriorAll(OthPatt, Temp)
          ALStars.Add(Util.FragPriorAll(Sent, Fragment))
        Else
          Fragment = OthPatt
          ' A trailing star with nothing after it captures the whole remaining sentence. A literal
          ' tail instead ends the capture where that tail is found.
          If OthPatt.Length = 0 Then
            ALStars.Add(Sent)
          Else
            ALStars.Add(Util.FragPriorAll(Sent, OthPatt))
          End If
        End If
      ElseIf OthPatt Like "*" Then
        Temp = "*"
        Fragment = Util.FragPriorAll(OthPatt, Temp)
      Else
        Fragment = OthPatt
      End If
      OthPatt = Util.FragAftAll(OthPatt, Fragment)
      Sent = Util.FragAftAll(Sent, Fragment)
      ' MI.DoMax is a shared loop guard that is never reset here. Once it passes MI.Max, this and
      ' later GetStars loops stop after one turn.
      If MI.DoMax > MI.Max Then Exit While
      MI.DoMax += 1
    End While
    Return ALStars
  End Function

#End Region

#Region "Utility 1"

  ''' <summary>
  ''' Returns Sent unchanged when it fits in Max characters. Otherwise it keeps the first Max
  ''' characters and cuts before the last occurrence of the first connective found, tried in the
  ''' fixed order because, but, except, or, and, if, unless; this order is a priority, not a
  ''' position. Example with Max 20: 'I like cats but not dogs at all' becomes 'I like cats but not
  ''' ', ' but ' is found at position 12, and Left with 11 gives 'I like cats'. With no connective,
  ''' the raw cut stays even if it splits a word.
  ''' </summary>
  Public Shared Function TrimSent(ByVal Sent As String, ByVal Max As Integer) As String
    If Sent.Length <= Max Then Return Sent
    Sent = Left(Sent, Max)
    ' The connective must have a space on both sides, so one split by the Max cut or standing at
    ' the very start is not found.
    If InStr(Sent, " because ") <> 0 Then
      Sent = Left(Sent, InStrRev(Sent, " because ") - 1)
    ElseIf InStr(Sent, " but ") <> 0 Then
      Sent = Left(Sent, InStrRev(Sent, " but ") - 1)
    ElseIf InStr(Sent, " except ") <> 0 Then
      Sent = Left(Sent, InStrRev(Sent, " except ") - 1)
    ElseIf InStr(Sent, " or ") <> 0 Then
      Sent = Left(Sent, InStrRev(Sent, " or ") - 1)
    ElseIf InStr(Sent, " and ") <> 0 Then
      Sent = Left(Sent, InStrRev(Sent, " and ") - 1)
    ElseIf InStr(Sent, " if ") <> 0 Then
      Sent = Left(Sent, InStrRev(Sent, " if ") - 1)
    ElseIf InStr(Sent, " unless ") <> 0 Then
      Sent = Left(Sent, InStrRev(Sent, " unless ") - 1)
    End If
    Return Sent
  End Function

#End Region

#Region "Special Roll"


  ''' <summary>
  ''' Tries one rule. Frag holds star patterns first and then replies. Every reply is an entry
  ''' without '*'; the replies are shuffled and tried in turn. The first reply whose text, with []
  ''' swapped for Settings.UserName, is not found in BI.ResponseLog stays in MI.Resp. MI.Resp stays
  ''' empty if no pattern matches or every reply was already logged.
  ''' </summary>
  Public Shared Sub MM(ByVal ParamArray Frag() As String)

    ' An earlier rule already produced a reply, so a chain of MM calls keeps the first successful
    ' one. MI.Resp has to be empty for any later call to do work.
    If MI.Resp <> "" Then Exit Sub
    fMIPatterns.Clear()
    fMIPatt = ""
    ' Only the leading run of star entries counts as patterns. A star entry placed after the first
    ' reply is ignored here and is also skipped as a reply below.
    fEnumerator = Frag.GetEnumerator          'Frag() input patterns changed to ArrayList for sorting & shuffling
    While fEnumerator.MoveNext
      fTemp = CStr(fEnumerator.Current)
      If InStr(fTemp, "*") > 0 Then
        fMIPatterns.Add(fTemp)
      Else
        Exit While
      End If
      ' MI.WhileMax is one guard counter shared by all four loops here and never reset in this
      ' method. Once it passes MI.Max, each loop stops after its first pass.
      If MI.WhileMax > MI.Max Then Exit While
      MI.WhileMax += 1
    End While

    fEnumerator = fMIPatterns.GetEnumerator
    While fEnumerator.MoveNext
      ' Patterns are tried in the order given, so the first one that matches wins even when a
      ' later one is more specific.
      If MI.NoPuncUI Like CStr(fEnumerator.Current) Then
        fMIPatt = fEnumerator.Current.ToString
        Exit While
      End If
      If MI.WhileMax > MI.Max Then Exit While
      MI.WhileMax += 1
    End While
    ' No pattern matched, so MI.Resp stays empty and the next MM call in a chain still gets its
    ' turn.
    If fMIPatt = "" Then Exit Sub

    fMIResponses.Clear()
    fBIFrag = ""
    fEnumerator = Frag.GetEnumerator
    While fEnumerator.MoveNext
      fTemp = CStr(fEnumerator.Current)
      If InStr(fTemp, "*") = 0 Then  'add responses to ArrayList; Frag() input replies to temp ArrayList
        fMIResponses.Add(fTemp)
      End If
      If MI.WhileMax > MI.Max Then Exit While
      MI.WhileMax += 1
    End While
    ' MathUtil.ArrayListShuffle reorders the list itself, since its result is not used. The call
    ' is skipped for a single reply.
    If fMIResponses.Count > 1 Then
      MathUtil.ArrayListShuffle(fMIResponses)
    End If

    fEnumerator = fMIResponses.GetEnumerator
    While fEnumerator.MoveNext

      MI.Resp = CStr(fEnumerator.Current)
      ' '#' in a Like pattern matches one digit, so this branch runs only for replies with a slot
      ' such as <1>. Example: with pattern 'i feel *' and reply 'why do you feel <1>', if the star
      ' captured 'my dog is sick', Swap1and3 turns it into 'your dog is sick' and the reply
      ' becomes 'why do you feel your dog is sick'.
      If MI.Resp Like "*<#>*" Then
        Dim I As Integer
        Dim ALStars As ArrayList = New ArrayList
        'get the stars from Fragmentd matchups
        ALStars = GetStars(MI.NoPuncUI, fMIPatt)
        'swap out 1st to 3rd person for each Fragment as it is shoved into the response
        For I = 0 To ALStars.Count - 1
          ALStars(I) = Swap1and3(ALStars(I).ToString)
          MI.Resp = Replace(MI.Resp, "<" & CStr(I + 1) & ">", ALStars(I).ToString, 1, -1, CompareMethod.Text)
          If MI.ForMax > MI.Max Then Exit For
          MI.ForMax += 1
        Next I
        MI.Resp = Util.NoDblSpace(MI.Resp)
      End If
      'remove any unused <#> Frag
      MI.Resp = Replace(MI.Resp, "<1>", "", 1, -1, CompareMethod.Text)
      ' Unfilled slots up to <3> are blanked. A reply with no slot passes through these lines
      ' unchanged.
      MI.Resp = Replace(MI.Resp, "<2>", "", 1, -1, CompareMethod.Text)
      MI.Resp = Replace(MI.Resp, "<3>", "", 1, -1, CompareMethod.Text)
      MI.Resp = Util.NoDblSpace(MI.Resp)

      'validate selected response is not same as its last usage
      If BI.ResponseLog Like "*" & Replace(MI.Resp, "[]", Settings.UserName, 1, -1, CompareMethod.Text) & "*" Then
        ' The reply, with [] standing for the user name, already appears in BI.ResponseLog, so it
        ' is dropped and the next shuffled reply is tried. Otherwise Exit Sub keeps it in MI.Resp.
        MI.Resp = ""
      Else
        Exit Sub
      End If
      If MI.WhileMax > MI.Max Then Exit Sub
      MI.WhileMax += 1
    End While

  End Sub

  ''' <summary>
  ''' True when the trimmed word is one of a fixed list of articles, pronouns, question words,
  ''' prepositions and conjunctions. With no wildcard characters, each Like acts as a
  ''' case-insensitive equality test, so 'The' and 'i' both count. Every test runs, with no early
  ''' return, and an empty or multi-word string gives False.
  ''' </summary>
  Public Shared Function IsGrammar(ByVal Word As String) As Boolean
    IsGrammar = False
    Word = Trim(Word)
    If Word Like "a" Then IsGrammar = True
    If Word Like "an" Then IsGrammar = True
    If Word Like "the" Then IsGrammar = True
    If Word Like "I" Then IsGrammar = True
    If Word Like "me" Then IsGrammar = True
    If Word Like "we" Then IsGrammar = True
    If Word Like "us" Then IsGrammar = True
    If Word Like "my" Then IsGrammar = True
    If Word Like "our" Then IsGrammar = True
    If Word Like "ours" Then IsGrammar = True
    If Word Like "you" Then IsGrammar = True
    If Word Like "your" Then IsGrammar = True
    If Word Like "yours" Then IsGrammar = True
    If Word Like "he" Then IsGrammar = True
    If Word Like "him" Then IsGrammar = True
    If Word Like "his" Then IsGrammar = True
    If Word Like "they" Then IsGrammar = True
    If Word Like "them" Then IsGrammar = True
    If Word Like "their" Then IsGrammar = True
    If Word Like "their" Then IsGrammar = True
    If Word Like "she" Then IsGrammar = True
    If Word Like "her" Then IsGrammar = True
    If Word Like "hers" Then IsGrammar = True
    If Word Like "it" Then IsGrammar = True
    If Word Like "its" Then IsGrammar = True
    If Word Like "myself" Then IsGrammar = True
    If Word Like "ourselves" Then IsGrammar = True
    If Word Like "yourself" Then IsGrammar = True
    If Word Like "himself" Then IsGrammar = True
    If Word Like "themselves" Then IsGrammar = True
    If Word Like "theirselves" Then IsGrammar = True
    If Word Like "herself" Then IsGrammar = True
    If Word Like "itself" Then IsGrammar = True
    If Word Like "all" Then IsGrammar = True
    If Word Like "another" Then IsGrammar = True
    If Word Like "any" Then IsGrammar = True
    If Word Like "anybody" Then IsGrammar = True
    If Word Like "anyone" Then IsGrammar = True
    If Word Like "anything" Then IsGrammar = True
    If Word Like "both" Then IsGrammar = True
    If Word Like "each" Then IsGrammar = True
    If Word Like "either" Then IsGrammar = True
    If Word Like "everybody" Then IsGrammar = True
    If Word Like "everyone" Then IsGrammar = True
    If Word Like "everything" Then IsGrammar = True
    If Word Like "few" Then IsGrammar = True
    If Word Like "many" Then IsGrammar = True
    If Word Like "more" Then IsGrammar = True
    If Word Like "most" Then IsGrammar = True
    If Word Like "neither" Then IsGrammar = True
    If Word Like "none" Then IsGrammar = True
    If Word Like "nothing" Then IsGrammar = True
    If Word Like "one" Then IsGrammar = True
    If Word Like "other" Then IsGrammar = True
    If Word Like "several" Then IsGrammar = True
    If Word Like "some" Then IsGrammar = True
    If Word Like "someone" Then IsGrammar = True
    If Word Like "something" Then IsGrammar = True
    If Word Like "this" Then IsGrammar = True
    If Word Like "that" Then IsGrammar = True
    If Word Like "these" Then IsGrammar = True
    If Word Like "those" Then IsGrammar = True
    If Word Like "what" Then IsGrammar = True
    If Word Like "which" Then IsGrammar = True
    If Word Like "who" Then IsGrammar = True
    If Word Like "whom" Then IsGrammar = True
    If Word Like "whose" Then IsGrammar = True
    If Word Like "why" Then IsGrammar = True
    If Word Like "where" Then IsGrammar = True
    If Word Like "when" Then IsGrammar = True
    If Word Like "how" Then IsGrammar = True
    If Word Like "about" Then IsGrammar = True
    If Word Like "above" Then IsGrammar = True
    If Word Like "at" Then IsGrammar = True
    If Word Like "by" Then IsGrammar = True
    If Word Like "for" Then IsGrammar = True
    If Word Like "from" Then IsGrammar = True
    If Word Like "in" Then IsGrammar = True
    If Word Like "into" Then IsGrammar = True
    If Word Like "like" Then IsGrammar = True
    If Word Like "of" Then IsGrammar = True
    If Word Like "on" Then IsGrammar = True
    If Word Like "to" Then IsGrammar = True
    If Word Like "up" Then IsGrammar = True
    If Word Like "with" Then IsGrammar = True
    If Word Like "and" Then IsGrammar = True
    If Word Like "but" Then IsGrammar = True
    If Word Like "or" Then IsGrammar = True
  End Function

  ''' <summary>
  ''' Returns a new list holding, in their original order, the items whose text IsGrammar rejects.
  ''' ALSent itself is not changed.
  ''' </summary>
  Public Shared Function ALNoGrammar(ByVal ALSent As ArrayList) As ArrayList
    Dim OutSent As ArrayList = New ArrayList
    OutSent.Clear()
    For I As Integer = 0 To ALSent.Count - 1
      If IsGrammar(ALSent(I).ToString) = False Then
        OutSent.Add(ALSent(I))
      End If
    Next
    ALNoGrammar = OutSent
  End Function

  ''' <summary>
  ''' Rebuilds the sentence from the words IsGrammar rejects, each followed by one space, so the
  ''' result keeps a trailing space. Example: 'what is the cat' gives 'is cat ', since 'is' is not
  ''' on the list.
  ''' </summary>
  Public Shared Function StrNoGrammar(ByVal Sent As String) As String
    Dim StrOut As String = ""
    Dim Words As String()
    Dim enumerator As IEnumerator
    ' Runs of spaces yield empty pieces. IsGrammar does not match an empty piece, so each one adds
    ' an extra space to the output.
    Words = Split(Sent, " ")
    enumerator = Words.GetEnumerator
    While enumerator.MoveNext
      If IsGrammar(enumerator.Current.ToString) = False Then
        StrOut &= enumerator.Current.ToString() & " "
      End If
    End While
    StrNoGrammar = StrOut
  End Function

#End Region

#Region "Core"

  ''' <summary>
  ''' Strips question and request wording so mainly the subject remains; for example, ' what is the
  ''' meaning of life ' becomes ' life '. Phrases are removed in list order, longer ones before the
  ''' shorter ones they contain; if ' what is ' ran first, the same input would keep ' the meaning
  ''' of life '. Single words such as say, spell, said and include are removed wherever they stand
  ''' alone.
  ''' </summary>
  Public Shared Function DelQuestPhrases(ByVal sent As String) As String
    ' Input with no inner space is returned untouched, without the padding or spacing clean-up
    ' below.
    If Trim(sent) Like "* *" = False Then Return sent

    Dim UI As String
    ' Every phrase below is bounded by spaces, so it matches only as whole words. A phrase at the
    ' start or end matches only if Util.OneSpaceEnds has put a space there.
    UI = Util.OneSpaceEnds(sent)
    UI = Replace(UI, " what is the meaning of ", " ", 1, -1, CompareMethod.Text)
    UI = Replace(UI, " how do you define ", " ", 1, -1, CompareMethod.Text)
    UI = Replace(UI, " how does one define ", " ", 1, -1, CompareMethod.Text)
    UI = Replace(UI, " what is the definition of ", " ", 1, -1, CompareMethod.Text)
    UI = Replace(UI, " define ", " ", 1, -1, CompareMethod.Text)
    UI = Replace(UI, " how do you say ", " ", 1, -1, CompareMethod.Text)
    UI = Replace(UI, " how do you spell ", " ", 1, -1, CompareMethod.Text)
    UI = Replace(UI, " how do you ", " ", 1, -1, CompareMethod.Text)
    UI = Replace(UI, " how does one ", " ", 1, -1, CompareMethod.Text)
    UI = Replace(UI, " say ", " ", 1, -1, CompareMethod.Text)
    UI = Replace(UI, " spell ", " ", 1, -1, CompareMethod.Text)
    UI = Replace(UI, " said ", " ", 1, -1, CompareMethod.Text)
    UI = Replace(UI, " what is the flag of ", " ", 1, -1, CompareMethod.Text)
    UI = Replace(UI, " who is the leader of ", " ", 1, -1, CompareMethod.Text)
    UI = Replace(UI, " who is the president of ", " ", 1, -1, CompareMethod.Text)
    UI = Replace(UI, " who is the ", " ", 1, -1, CompareMethod.Text)
    UI = Replace(UI, " who is ", " ", 1, -1, CompareMethod.Text)
    UI = Replace(UI, " who are the ", " ", 1, -1, CompareMethod.Text)
    UI = Replace(UI, " who are ", " ", 1, -1, CompareMethod.Text)
    UI = Replace(UI, " where are the ", " ", 1, -1, CompareMethod.Text)
    UI = Replace(UI, " where are ", " ", 1, -1, CompareMethod.Text)
    UI = Replace(UI, " when is the ", " ", 1, -1, CompareMethod.Text)
    UI = Replace(UI, " when is ", " ", 1, -1, CompareMethod.Text)
    UI = Replace(UI, " when are the ", " ", 1, -1, CompareMethod.Text)
    UI = Replace(UI, " when are ", " ", 1, -1, CompareMethod.Text)
    UI = Replace(UI, " what words end with ", " ", 1, -1, CompareMethod.Text)
    UI = Replace(UI, " what words begin with ", " ", 1, -1, CompareMethod.Text)
    UI = Replace(UI, " what words start with ", " ", 1, -1, CompareMethod.Text)
    UI = Replace(UI, " what words include ", " ", 1, -1, CompareMethod.Text)
    UI = Replace(UI, " end with ", " ", 1, -1, CompareMethod.Text)
    UI = Replace(UI, " include ", " ", 1, -1, CompareMethod.Text)

    UI = Replace(UI, " what are the synonyms of  ", " ", 1, -1, CompareMethod.Text)
    UI = Replace(UI, " synonyms of ", " ", 1, -1, CompareMethod.Text)
    UI = Replace(UI, " what is the antonym of ", " ", 1, -1, CompareMethod.Text)
    UI = Replace(UI, " what is an antonym of ", " ", 1, -1, CompareMethod.Text)

    UI = Replace(UI, " what are the types of ", " ", 1, -1, CompareMethod.Text)

    UI = Replace(UI, " what is the ", " ", 1, -1, CompareMethod.Text)
    UI = Replace(UI, " what are the ", " ", 1, -1, CompareMethod.Text)
    UI = Replace(UI, " what are ", " ", 1, -1, CompareMethod.Text)
    UI = Replace(UI, " what is ", " ", 1, -1, CompareMethod.Text)
    UI = Replace(UI, " where is the ", " ", 1, -1, CompareMethod.Text)
    UI = Replace(UI, " where are the ", " ", 1, -1, CompareMethod.Text)
    UI = Replace(UI, " where is ", " ", 1, -1, CompareMethod.Text)
    UI = Replace(UI, " where are ", " ", 1, -1, CompareMethod.Text)
    ' Phrases repeated from above act as a second pass. Each Replace swallows the space after a
    ' match, so a phrase repeated back to back, as in ' who is who is x ', loses only its first
    ' copy to the earlier line and its second copy here.
    UI = Replace(UI, " who is the ", " ", 1, -1, CompareMethod.Text)
    UI = Replace(UI, " who is ", " ", 1, -1, CompareMethod.Text)
    UI = Replace(UI, " who are the ", " ", 1, -1, CompareMethod.Text)
    UI = Replace(UI, " who are ", " ", 1, -1, CompareMethod.Text)
    UI = Replace(UI, " where are the ", " ", 1, -1, CompareMethod.Text)
    UI = Replace(UI, " where are ", " ", 1, -1, CompareMethod.Text)
    UI = Replace(UI, " when is the ", " ", 1, -1, CompareMethod.Text)
    UI = Replace(UI, " when is ", " ", 1, -1, CompareMethod.Text)
    UI = Replace(UI, " when are the ", " ", 1, -1, CompareMethod.Text)
    UI = Replace(UI, " when are ", " ", 1, -1, CompareMethod.Text)

    UI = Util.NoDblSpace(UI)
    Return UI
  End Function

  ''' <summary>
  ''' A narrower form of DelQuestPhrases: it drops the define and wh-question wording but keeps
  ''' verbs such as say and spell. So 'how do you spell cat' loses only ' how do you ' and leaves
  ''' 'spell cat', while DelQuestPhrases removes ' how do you spell ' first and leaves 'cat'.
  ''' </summary>
  Public Shared Function DelDefinePhrases(ByVal sent As String) As String
    ' Same single-word shortcut as DelQuestPhrases.
    If Trim(sent) Like "* *" = False Then Return sent

    Dim UI As String
    UI = Util.OneSpaceEnds(sent)
    UI = Replace(UI, " what is the meaning of ", " ", 1, -1, CompareMethod.Text)
    UI = Replace(UI, " how do you define ", " ", 1, -1, CompareMethod.Text)
    UI = Replace(UI, " how does one define ", " ", 1, -1, CompareMethod.Text)
    UI = Replace(UI, " what is the definition of ", " ", 1, -1, CompareMethod.Text)
    UI = Replace(UI, " define ", " ", 1, -1, CompareMethod.Text)
    ' ' how do you ' runs after the define phrases that contain it, so 'how do you define x' is
    ' removed whole.
    UI = Replace(UI, " how do you ", " ", 1, -1, CompareMethod.Text)
    UI = Replace(UI, " how does one ", " ", 1, -1, CompareMethod.Text)
    UI = Replace(UI, " who is the ", " ", 1, -1, CompareMethod.Text)
    UI = Replace(UI, " who is ", " ", 1, -1, CompareMethod.Text)
    UI = Replace(UI, " who are the ", " ", 1, -1, CompareMethod.Text)
    UI = Replace(UI, " who are ", " ", 1, -1, CompareMethod.Text)
    UI = Replace(UI, " where are the ", " ", 1, -1, CompareMethod.Text)
    UI = Replace(UI, " where are ", " ", 1, -1, CompareMethod.Text)
    UI = Replace(UI, " when is the ", " ", 1, -1, CompareMethod.Text)
    UI = Replace(UI, " when is ", " ", 1, -1, CompareMethod.Text)
    UI = Replace(UI, " when are the ", " ", 1, -1, CompareMethod.Text)
    UI = Replace(UI, " when are ", " ", 1, -1, CompareMethod.Text)
    UI = Replace(UI, " what are the synonyms of  ", " ", 1, -1, CompareMethod.Text)
    UI = Replace(UI, " synonyms of ", " ", 1, -1, CompareMethod.Text)
    UI = Replace(UI, " what is the ", " ", 1, -1, CompareMethod.Text)
    UI = Replace(UI, " what is ", " ", 1, -1, CompareMethod.Text)
    UI = Replace(UI, " what are the ", " ", 1, -1, CompareMethod.Text)
    UI = Replace(UI, " what are ", " ", 1, -1, CompareMethod.Text)
    UI = Replace(UI, " where is the ", " ", 1, -1, CompareMethod.Text)
    UI = Replace(UI, " where is ", " ", 1, -1, CompareMethod.Text)
    UI = Replace(UI, " where are the ", " ", 1, -1, CompareMethod.Text)
    UI = Replace(UI, " where are ", " ", 1, -1, CompareMethod.Text)
    UI = Replace(UI, " who is the ", " ", 1, -1, CompareMethod.Text)
    UI = Replace(UI, " who is ", " ", 1, -1, CompareMethod.Text)
    UI = Replace(UI, " who are the ", " ", 1, -1, CompareMethod.Text)
    UI = Replace(UI, " who are ", " ", 1, -1, CompareMethod.Text)
    UI = Replace(UI, " when is the ", " ", 1, -1, CompareMethod.Text)
    UI = Replace(UI, " when is ", " ", 1, -1, CompareMethod.Text)
    UI = Replace(UI, " when are the ", " ", 1, -1, CompareMethod.Text)
    UI = Replace(UI, " when are ", " ", 1, -1, CompareMethod.Text)
    UI = Util.NoDblSpace(UI)

    Return UI
  End Function

#End Region

End Class
