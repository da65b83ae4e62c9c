Option Compare Text
Option Explicit On

Imports System
Imports System.Drawing
Imports System.Windows.Forms
Public Class GetInfo

#Region "State"

    '   Remember to set an initial phrase in ChatBot Initial Memory Values

    Private Shared fUserInput As String
    Private Shared fStep As String
    ''' <summary>
    ''' fTemp is scratch space shared by every extractor. Each extractor resets it, so its value
    ''' does not survive a call to another extractor, including the ExtractYesNo calls inside
    ''' ExtractMarital.
    ''' </summary>
    Private Shared fTemp As String
    Private Shared bTemp As Boolean
    Private Shared iTemp As Integer
    Private Shared fCase As Integer
    Private Shared fResponse As String

#End Region
#Region "GetInfo Subs & Functions"

    ''' <summary>
    ''' Picks the step from InfoDeltaFlag when it is non-zero, else from InfoFlag, and returns the
    ''' reply text. A case that sets no text returns "". Steps that leave a question waiting (101
    ''' asking, 111, 120 asking, 130, 140) leave InfoStep alone. Steps that finish a stage set it to
    ''' RespTotal + 10.
    ''' </summary>
    Public Shared Function Response(ByVal UserInput As String) As String
        UserInput = Trim(UserInput)
        '   Assume that UserInput already trapped for length and profanity
        '   Assume that System731/Last Response already trapped for profanity
        fUserInput = ""
        ' Reset on every call so no value from the previous turn leaks into this one.
        fStep = ""
        fTemp = ""
        bTemp = False
        iTemp = 0
        fCase = 0
        fResponse = ""
        ' A pending correction, held in InfoDeltaFlag, takes priority over the main question flag.
        If BI.InfoDeltaFlag <> 0 Then
            fCase = BI.InfoDeltaFlag
        Else
            fCase = BI.InfoFlag
        End If
        '   E.g., in case 108, InfoFlag = 108 and InfoDeltaFlag = 0
        '   E.g., after RR;MyName2,111, InfoFlag = 108 and InfoDeltaFlag = 0
        '   If ExtractPhrase & SetInitialPhrase works correctly, InfoDeltaFlag = 0
        '       Before Response is called.
        '   E.g., in case 111, WantDontWant prevents InfoDeltaFlag from being set
        '       InfoFlag = 111 and InfoDeltaFlag = 0
        '   E.g., in case 112, WantDontWant allows InfoDeltaFlag to be set
        '       case 113 & 114 are needed to complete the minor branch
        '   E.g., after SetInfoDelta, InfoFlag = 112 and InfoDeltaFlag = 113
        '   Because of InfoDeltaFlag checks in ExtractPhrase & SetInitialPhrase,
        '      Response is only called when InfoDeltaFlag = 0

        Select Case fCase

            ' ExtractName turns a bare ". . ." into "My Friend", which the test below treats as no
            ' name because comparison is case-insensitive.
            Case 101
                '   When first called/visited
                If UserName <> "my friend" AndAlso UserName.Length <> 0 Then
                    If fCase = 101 Then ' in case new userinput already gave answer
                        fCase = 120  ' skips over establishing name
                        BI.InfoFlag = 120  ' InfoFlag = 120 normally created within a wb;do question.
                        BI.InfoStep = BI.RespTotal + 10
                        fResponse = "Hi " & UserName & ".  What shall we chat about now?"
                    End If
                Else
                    '   Initial hello by a name-unknown visitor.
                    fResponse = "Hello, my name is Ella.  Nice to meet you.  Please tell me what name I should call you."
                    ' The next call reads the reply as the answer to the name question.
                    BI.InfoFlag = 111
                    Express.Smile()
                End If
            Case 111
                '   Asked for name and expecting an answer
                If UserInput = "" Or ExtractName(UserInput) = "" Then
                    ' If ExtractName & UserInput trap, the cause does not cycle through here.
                    fResponse = "Please try again to tell me your name."
                Else
                    ' A profane reply keeps InfoFlag at 111, so the name question is asked again.
                    If ProfaneResp = "" Then
                        UserName = ExtractName(UserInput)
                        BI.InfoFlag = 120
                        BI.InfoStep = BI.RespTotal + 10
                        fResponse = "Okay, I will call you " & Chr(34) & UserName & "." & Chr(34)
                    Else
                        ' check for previously visited resp, static js etc
                        ' If on current topic then assume establishing name is more important
                        ' If no current topic then go there after logging establishing name
                        fResponse = "Please tell me your name instead."
                    End If
                End If
            ' Correction branch. The candidate value waits in BI.TempInfo and InfoDeltaFlag steps
            ' up by one, so the next reply lands in 116 for a yes/no confirmation. Cases 122, 132
            ' and 142 follow the same pattern with 123, 133 and 143.
            Case 115
                fResponse = "Your name is actually " & ExtractName(UserInput) & "?"
                BI.TempInfo = ExtractName(UserInput)
                BI.InfoDeltaFlag += 1

            Case 116
                ' Only "yes" replaces the name, while "no" and "maybe" keep the old one. An
                ' unrecognised reply gives an empty response, but the branch is still closed below
                ' and TempInfo is dropped.
                If ExtractYesNo(UserInput) <> "" Then
                    If ExtractYesNo(UserInput) = "yes" Then
                        UserName = BI.TempInfo
                        fResponse = "Okay, I will now call you " & UserName & "."
                    Else
                        fResponse = "Okay, I will continue to call you " & UserName & "."
                    End If
                End If
                ' Clearing InfoDeltaFlag hands control back to InfoFlag on the next call.
                BI.InfoDeltaFlag = 0
                BI.InfoStep = BI.RespTotal + 10


            Case 120 '   Asks year of birth
                ' Assumes UserInput has no response (already made or already asked and got)
                ' If not, then UserInput answers this question and Case 121 jumps to Case 130
                ' Strings that contain commas are handled by first extracting number
                ' Same for Case 130 & 140 and
                If Trim(BI.YearBorn) = "" Then
                    fResponse = "Hold that thought, and let me interrupt and ask which year you were born."
                    ' With empty input there is no earlier thought to hold, so the plainer opener
                    ' replaces it.
                    If UserInput = "" Then
                        fResponse = "Hmmm . . . let me ask which year you were born."
                    End If
                    BI.InfoFlag = 121
                    ' Go to 121 to extract the year pig called them born
                    '  else if year pig asked for then answers with a year
                    '       extract that answer into yearborn then adapt logic
                Else
                    ' The year is already known, so go straight on to marital status.
                    BI.InfoFlag = 130
                    BI.InfoStep = BI.RespTotal + 10
                End If

            Case 121
                ' ExtractBirth returns "" for anything CInt cannot convert, so only numeric
                ' replies are stored.
                If ProfaneResp = "" And ExtractBirth(UserInput) <> "" Then
                    '####This is what assumes user's UserInput is answer, rather than
                    ' a new request to be a philosopher or some activity
                    ' If the new request, find some way to turn to that.
                    BI.YearBorn = ExtractBirth(UserInput)
                    ' Format(Now, "yyyy") gives the current year. A later year and a year before
                    ' 1900 get joke replies, and anything in between gets an age.
                    If BI.YearBorn > CInt(Format(Now, "yyyy")) Then
                        fResponse = BI.YearBorn & "?  Cool . . . perhaps you have been to the Restaurant at the End of the Universe :-)"
                    ElseIf BI.YearBorn < 1900 Then
                        fResponse = BI.YearBorn & "?  Could I have a DNA sample to flesh out my investment portfolio?"
                    Else
                        ' The age is the current year minus the stated year and ignores whether
                        ' the birthday has passed, hence "about". A year ten before the current
                        ' one gives 10.
                        fResponse = BI.YearBorn & "?  I see.  And how do you feel being about " & CStr(CInt(Format(Now, "yyyy")) - CDbl(BI.YearBorn)) & _
                            " years old?  Let me say that in China you are considered to be one year old when you are born."
                    End If
                End If
                ' Moves on to marital status whether or not a year was extracted, so the year is
                ' asked only once.
                BI.InfoFlag = 130
                BI.InfoStep = BI.RespTotal + 10

            Case 122 '   Asks year of birth

                fResponse = "You were actually born in " & ExtractBirth(UserInput) & "?"
                BI.TempInfo = ExtractBirth(UserInput)
                BI.InfoDeltaFlag += 1

            Case 123
                ' A profane reply gives no text but still closes the correction branch below.
                If ProfaneResp = "" Then
                    ' Any reply other than "yes", including "maybe" or no match, keeps the stored
                    ' year.
                    If ExtractYesNo(UserInput) = "yes" AndAlso Trim(BI.TempInfo) <> "" Then
                        BI.YearBorn = BI.TempInfo
                        If BI.YearBorn > CInt(Format(Now, "yyyy")) Then
                            fResponse = BI.YearBorn & "?  Cool . . . perhaps you have been to the Restaurant at the End of the Universe :-)"
                        ElseIf BI.YearBorn < 1900 Then
                            fResponse = BI.YearBorn & "?  Could I have a DNA sample to flesh out my investment portfolio?"
                        Else
                            fResponse = "Okay, I will put you down as born in " & BI.YearBorn & "."
                        End If
                    Else
                        fResponse = "Okay, I will keep my earlier record that you were born in " & BI.YearBorn & "."
                    End If
                End If
                BI.InfoDeltaFlag = 0
                BI.InfoStep = BI.RespTotal + 10

            Case 130
                If Trim(BI.Marital) = "" Then
                    fResponse = "Again, let me change the subject a little and ask you to tell me if you are married."
                    BI.InfoFlag = 131
                Else
                    BI.InfoFlag = 140
                    BI.InfoStep = BI.RespTotal + 10
                End If
                ' Go to 130, unless at RR;MyName5, 182 &/or more directly external pig.

            Case 131
                ' An unrecognised reply leaves Marital empty and gives no text. The flow still
                ' moves to occupation, so the question is not repeated.
                If ExtractMarital(UserInput) <> "" Then
                    BI.Marital = ExtractMarital(UserInput)
                    fResponse = "I see.  And how do you feel about being " & BI.Marital & "?  I am pretty sure that being " & _
                    BI.Marital & " can be either a blessing or a curse.  How is it for you?"
                End If

                BI.InfoFlag = 140
                BI.InfoStep = BI.RespTotal + 10

            Case 132
                fResponse = "You are actually " & ExtractMarital(UserInput) & "?"
                BI.TempInfo = ExtractMarital(UserInput)
                BI.InfoDeltaFlag += 1

            Case 133
                If ExtractYesNo(UserInput) = "yes" Then
                    BI.Marital = BI.TempInfo
                    fResponse = "Thanks, I will put you down as " & Chr(34) & BI.Marital & "." & Chr(34)
                Else
                    fResponse = "Okay, I will keep you down as " & BI.Marital & "."
                End If
                BI.InfoDeltaFlag = 0
                BI.InfoStep = BI.RespTotal + 10


            Case 140
                If Trim(BI.Career) = "" Then
                    fResponse = "Again, please let me be nosey and ask what is your occupation."
                    BI.InfoFlag = 141
                Else
                    BI.InfoFlag = 150
                    BI.InfoStep = BI.RespTotal + 10
                End If
                '   Go to 140 unless at RR;MyName5, 191 &/or more directly external pig.

            Case 141
                ' As with marital status, an unrecognised reply stores nothing and the flow still
                ' moves on to 150.
                If ExtractOccupation(UserInput) <> "" Then
                    BI.Career = ExtractOccupation(UserInput)
                    fResponse = "Thanks, I will put your occupation down as " & Chr(34) & BI.Career & "." & Chr(34)
                End If
                BI.InfoFlag = 150
                BI.InfoStep = BI.RespTotal + 10

            Case 142
                fResponse = "You consider your occupation to be " & ExtractOccupation(UserInput) & "?"
                BI.TempInfo = ExtractOccupation(UserInput)
                BI.InfoDeltaFlag += 1

            Case 143
                If ExtractYesNo(UserInput) = "yes" Then
                    BI.Career = BI.TempInfo
                    fResponse = "Thanks, I will put you down as " & Chr(34) & BI.Career & "." & Chr(34)
                Else
                    fResponse = "Okay, I will keep you down as " & Chr(34) & BI.Career & "." & Chr(34)
                End If
                BI.InfoDeltaFlag = 0
                BI.InfoStep = BI.RespTotal + 10


            Case 150
                '   Finished with current Getting information goals
                '   Set InfoStep and InfoFlag to begin division of information goals
                BI.InfoStep = 10000
                ' The empty reply means this class adds no text once every fact has been gathered
                ' or skipped.
                fResponse = ""

            Case 160

            Case 170

            Case 180

            Case 190

            Case 191

            Case 192

            Case 193

            Case 194

            Case 195

            Case 196

            Case 197

            Case 198

            Case 199

            Case 200

        End Select

        Response = fResponse
    End Function

    ''' <summary>
    ''' The first pattern to match wins, so longer phrases come before their shorter forms ("name is
    ''' just " before "name is "). The result is put in ProperCase.
    ''' </summary>
    Public Shared Function ExtractName(ByVal UI As String) As String
        '   Assume that UI has already trapped for length and profanity
        If UI Like ". . ." Then
            ' Like with no wildcard matches only the exact text ". . .", so only a bare ellipsis
            ' becomes "My Friend".
            UI = "My Friend"
        End If
        UI = EndWithOutPunc(UI)
        UI = OneSpaceEnds(UI)
        fTemp = ""
        If fTemp = "" Then
            fTemp = FragAft(UI, "name is just ")
        End If
        If fTemp = "" Then
            fTemp = FragAft(UI, "name is actually ")
        End If
        If fTemp = "" Then
            fTemp = FragAft(UI, "name is really ")
        End If
        If fTemp = "" Then
            fTemp = FragAft(UI, "name is ")
        End If
        If fTemp = "" Then
            fTemp = FragAft(UI, "would be ")
        End If
        If fTemp = "" Then
            fTemp = FragAft(UI, "call me ")
        End If
        If fTemp = "" Then
            fTemp = FragAft(UI, "called ")
        End If
        If fTemp = "" Then
            fTemp = FragAft(UI, "known as ")
        End If
        If fTemp = "" Then
            fTemp = FragAft(UI, "I am ")
        End If
        If fTemp = "" Then
            fTemp = FragAft(UI, " to be ")
        End If
        If fTemp = "" Then
            fTemp = FragAft(UI, " just ")
        End If
        If fTemp = "" Then
            fTemp = FragAft(UI, "is actually ")
        End If
        If fTemp = "" Then
            fTemp = FragAft(UI, "is really ")
        End If
        If fTemp = "" Then
            fTemp = FragAft(UI, "name to be ")
        End If
        If fTemp = "" Then
            fTemp = FragAft(UI, "name to ")
        End If
        If fTemp = "" Then
            fTemp = FragAft(UI, "name be ")
        End If
        If fTemp = "" Then
            fTemp = FragAft(UI, "name, ")
        End If
        If fTemp = "" Then
            fTemp = FragAft(UI, "name: ")
        End If
        If fTemp = "" Then
            fTemp = FragAft(UI, "name ")
        End If
        If fTemp = "" Then
            fTemp = FragAft(UI, "name? ")
        End If
        If fTemp = "" Then
            fTemp = FragAft(UI, "name! ")
        End If
        If fTemp = "" Then
            fTemp = FragAft(UI, "name ")
        End If
        If fTemp = "" Then
            fTemp = FragAft(UI, " it is ")
        End If
        If fTemp = "" Then
            fTemp = FragAft(UI, " is: ")
        End If
        If fTemp = "" Then
            fTemp = FragAft(UI, " is! ")
        End If
        If fTemp = "" Then
            fTemp = FragAft(UI, " is? ")
        End If
        ' These trims only matter for the fallback below, used when no lead-in phrase matched.
        ' E.g. "Sam is okay" yields "Sam". " is okay" is tried before " is ok" so that "ay" is not
        ' left behind.
        If UI Like "* is okay*" Then
            UI = FragPrior(UI, " is okay")
        End If
        If UI Like "* is ok*" Then
            UI = FragPrior(UI, " is ok")
        End If
        If UI Like "* is all*" Then
            UI = FragPrior(UI, " is all")
        End If
        If UI Like "* is what*" Then
            UI = FragPrior(UI, " is what")
        End If
        If UI Like "* is it*" Then
            UI = FragPrior(UI, " is it")
        End If
        If UI Like "* is my name*" Then
            UI = FragPrior(UI, " is my name")
        End If
        If fTemp = "" Then
            fTemp = Trim(UI)
        End If
        ' Worked example: a 10-letter first name, a space and a 5-letter surname make 16
        ' characters. The cap cuts this to 15, and InStrRev finds the space at position 11, so
        ' Substring(0, 11) keeps the first name and its space. Trim then drops the space.
        If fTemp.Length > 15 Then
            '   Trim most likely has to have last name to keep string length <= 15
            '   Assume that first name is likely to be no more than 15 characters.
            fTemp = fTemp.Substring(0, 15)
            If InStrRev(fTemp, " ") > 2 Then
                '   Reject occurances where name is at begining of UserInput.
                fTemp = fTemp.Substring(0, InStrRev(fTemp, " "))
            End If
        End If
        fTemp = Trim(fTemp)
        ' A title maps only when the whole extracted name is the title. The case-insensitive
        ' compare also catches "MR" or "Dr.".
        If fTemp = "mr." Or fTemp = "mr" Then
            fTemp = "Mister"
        End If
        If fTemp = "mrs." Or fTemp = "mrs" Then
            fTemp = "Missus"
        End If
        If fTemp = "ms." Or fTemp = "ms" Then
            fTemp = "Mizz"
        End If
        If fTemp = "dr." Or fTemp = "dr" Then
            fTemp = "Doctor"
        End If
        If fTemp = "lt." Or fTemp = "lt" Then
            fTemp = "Lieutenant"
        End If
        If fTemp = "cpt." Or fTemp = "cpt" Then
            fTemp = "Captain"
        End If
        If fTemp = "rev." Or fTemp = "rev" Then
            fTemp = "Reverend"
        End If
        If fTemp = "dr." Or fTemp = "dr" Then
            fTemp = "Doctor"
        End If
        ExtractName = StrConv(fTemp, VbStrConv.ProperCase)
    End Function

    ''' <summary>
    ''' Returns the word after the first matching phrase, or the first word if none match. Longer
    ''' phrases come first so that "born" alone is tried last. Any value CInt cannot convert
    ''' (non-numeric, or outside the Integer range) raises an error, and the handler returns "".
    ''' </summary>
    Public Shared Function ExtractBirth(ByVal UserInput As String) As String
        On Error GoTo L0
        ExtractBirth = ""
        fTemp = ""
        If fTemp = "" Then
            fTemp = WordAft(UserInput, "my birth year to")
        End If
        If fTemp = "" Then
            fTemp = WordAft(UserInput, "born in is")
        End If
        If fTemp = "" Then
            fTemp = WordAft(UserInput, "born in")
        End If
        If fTemp = "" Then
            fTemp = WordAft(UserInput, "year is")
        End If
        If fTemp = "" Then
            fTemp = WordAft(UserInput, "born is")
        End If
        If fTemp = "" Then
            fTemp = WordAft(UserInput, "birth is")
        End If
        If fTemp = "" Then
            fTemp = WordAft(UserInput, "would be")
        End If
        If fTemp = "" Then
            fTemp = WordAft(UserInput, "born")
        End If
        If fTemp = "" Then
            fTemp = Word1(UserInput)
        End If
        ExtractBirth = fTemp
        ExtractBirth = EndWithOutPunc(ExtractBirth)
        ' This conversion is the numeric test: a failure jumps to L0.
        iTemp = CInt(ExtractBirth)
        Exit Function
L0:
        Return ""
    End Function

    ''' <summary>
    ''' Every test runs and the last match wins, so negations come after the plain words. "not
    ''' married" gives single even though "*married*" matched first. With no match the function
    ''' returns Nothing, which VB's = and &lt;&gt; treat as "", so callers' &lt;&gt; "" tests still
    ''' work.
    ''' </summary>
    Public Shared Function ExtractMarital(ByVal UI As String) As String
        '   Expects Yes/No
        '   Assume that UI has already trapped for length and profanity
        UI = NoPunc(UI)
        UI = Trim(UI)
        If UI Like "*i am*" AndAlso Not (UI Like "*divorced*" OrElse UI Like "*widowed*" OrElse UI Like "*engaged*") Then
            ExtractMarital = "married"
        End If
        If ExtractYesNo(UI) = "yes" Then
            ExtractMarital = "married"
        End If
        If ExtractYesNo(UI) = "no" Then
            ExtractMarital = "single"
        End If
        If UI Like "*married*" Then
            ExtractMarital = "married"
        End If
        If UI Like "*single*" Then
            ExtractMarital = "single"
        End If
        If UI Like "*i am single*" Then
            ExtractMarital = "single"
        End If
        If UI Like "*i am available*" Then
            ExtractMarital = "single"
        End If
        If UI Like "*not married*" Then
            ExtractMarital = "single"
        End If
        If UI Like "*not single*" Then
            ExtractMarital = "married"
        End If
    End Function

    ''' <summary>
    ''' The first match wins, so "call me an" is tried before "call me a". Otherwise "call me a"
    ''' would also match "call me an engineer" and leave the "n". The result is lowercased and
    ''' trailing punctuation is removed.
    ''' </summary>
    Public Shared Function ExtractOccupation(ByVal UI As String) As String
        '   Assume that UI has already trapped for length and profanity
        '   UI is proper pig response so that response removes very little text
        fTemp = ""
        If fTemp = "" Then
            fTemp = FragAftP(UI, "occupation is")
        End If
        If fTemp = "" Then
            fTemp = FragAftP(UI, "career is")
        End If
        If fTemp = "" Then
            fTemp = FragAftP(UI, "profession is")
        End If
        If fTemp = "" Then
            fTemp = FragAftP(UI, "title is")
        End If
        If fTemp = "" Then
            fTemp = FragAftP(UI, "call me an")
        End If
        If fTemp = "" Then
            fTemp = FragAftP(UI, "call me a")
        End If
        If fTemp = "" Then
            fTemp = FragAftP(UI, "called an")
        End If
        If fTemp = "" Then
            fTemp = FragAftP(UI, "called a")
        End If
        If fTemp = "" Then
            fTemp = FragAftP(UI, "known as an")
        End If
        If fTemp = "" Then
            fTemp = FragAftP(UI, "known as a")
        End If
        If fTemp = "" Then
            fTemp = FragAftP(UI, "I am an")
        End If
        If fTemp = "" Then
            fTemp = FragAftP(UI, "I am a")
        End If
        If fTemp = "" Then
            fTemp = FragAftP(UI, "I'm an")
        End If
        If fTemp = "" Then
            fTemp = FragAftP(UI, "I'm a")
        End If
        If fTemp = "" Then
            fTemp = FragAftP(UI, "would be")
        End If
        If fTemp = "" Then
            fTemp = FragAftP(UI, "it is")
        End If
        If fTemp = "" Then
            fTemp = FragAftP(UI, "it was")
        End If
        If fTemp = "" Then
            fTemp = Trim(UI)
        End If
        ExtractOccupation = StrConv(fTemp, VbStrConv.Lowercase)
        ExtractOccupation = EndWithOutPunc(ExtractOccupation)
    End Function

    ' === Extractors to Store Specific Information

    Public Shared Function ExtractYesNo(ByVal UserInput As String) As String
        '  Returns yes or no unless chatter is ambivalent

        '   Maybe refine with emotional meaning of "maybe" and "no"?

        '   Check to see if any decision has already been made
        '   This is a first stage filter to avoid the extraction of non-decision responses
        '       That would have already been made in a SubQuestion
        UserInput = NoPunc(UserInput)
        UserInput = OneSpaceEnds(UserInput)
        ' Every test runs and the last match wins, so an override sits after the pattern it
        ' overrides. For "i am not sure", "*sure*" gives yes, "* not *" gives no, then "*not
        ' sure*" gives maybe. Returns "" when nothing matches. A pattern with a space at each end
        ' only matches a word with spaces on both sides.
        fTemp = ""
        If UserInput Like "* off *" Then fTemp = "no"
        If UserInput Like "* on *" Then fTemp = "yes"
        If UserInput Like "* nix*" Then fTemp = "no"
        If UserInput Like "*never*" Then fTemp = "no"
        If UserInput Like "*uh huh*" Then fTemp = "yes"
        If UserInput Like "*unh uh*" Then fTemp = "no"
        If UserInput Like "*sure*" Then fTemp = "yes"
        If UserInput Like "*okay*" Then fTemp = "yes"
        If UserInput Like "*go ahead*" Then fTemp = "yes"
        If UserInput Like "* do it *" Then fTemp = "yes"
        '   Maybe put something in here to acknowlege questions.
        If UserInput Like "*of course*" Then fTemp = "yes"
        If UserInput Like "*absolutely*" Then fTemp = "yes"
        If UserInput Like "*affirmative*" Then fTemp = "yes"
        If UserInput Like "*definitely*" Then fTemp = "yes"
        If UserInput Like "*without question*" Then fTemp = "yes"
        If UserInput Like "*without a doubt*" Then fTemp = "yes"
        If UserInput Like "* hate*" Then fTemp = "no"
        If UserInput Like "*doubtlessly*" Then fTemp = "yes"
        If UserInput Like "*you should*" Then fTemp = "yes"
        If UserInput Like "*you may*" Then fTemp = "yes"
        If UserInput Like "*I would*" Then fTemp = "yes"
        If UserInput Like "*I want*" Then fTemp = "yes"
        If UserInput Like "*da?? straight*" Then fTemp = "yes"
        If UserInput Like "*i do *" Then fTemp = "yes" ' Notice rigid space, as compared to "I don't"
        If UserInput Like "*hit me*" Then fTemp = "yes"
        If UserInput Like "*sure*" Then fTemp = "yes"
        If UserInput Like "*any time*" Then fTemp = "yes"
        If UserInput Like "*later*" Then fTemp = "no"
        If UserInput Like "*can not imagine*" Then fTemp = "no"
        If UserInput Like "*every time*" Then fTemp = "yes"
        If UserInput Like "* yes *" Then fTemp = "yes"
        If UserInput Like "* aye *" Then fTemp = "yes"
        If UserInput Like "* never * yes *" Then fTemp = "no"
        If UserInput Like "* nope *" Then fTemp = "no"
        If UserInput Like "* yeah *" Then fTemp = "yes"
        If UserInput Like "* yup *" Then fTemp = "yes"
        '   End with catch-all for don't want
        If UserInput Like "* not *" Then fTemp = "no"
        If UserInput Like "*why not *" Then fTemp = "yes"
        If UserInput Like "* no *" Then fTemp = "no"
        If UserInput Like "* no doubt *" Then fTemp = "yes"
        If UserInput Like "* no problem *" Then fTemp = "yes"
        If UserInput Like "* not no *" Then fTemp = "yes"
        If UserInput Like "*negative*" Then fTemp = "no"
        If UserInput Like "*negative no*" Then fTemp = "yes"
        If UserInput Like "*do*n*t*think*so*" Then fTemp = "no"
        ' The maybe group runs last, so a hedge beats any yes or no found earlier.
        If UserInput Like "*maybe*" Then fTemp = "maybe"
        If UserInput Like "*possibly*" Then fTemp = "maybe"
        If UserInput Like "*perhaps*" Then fTemp = "maybe"
        If UserInput Like "*perchance*" Then fTemp = "maybe"
        If UserInput Like "*peradventure*" Then fTemp = "maybe"
        If UserInput Like "*uncertain*" Then fTemp = "maybe"
        If UserInput Like "*do not know*" Then fTemp = "maybe"
        If UserInput Like "*not sure*" Then fTemp = "maybe"
        If UserInput Like "*not certain*" Then fTemp = "maybe"
        If UserInput Like "*sometime*" Then fTemp = "maybe"
        ' Look at timing and timing defaults for maybe answers.
        ExtractYesNo = fTemp

    End Function ' Called by Response routine by case select.

    Public Shared Function ExtractQuit(ByVal UI As String) As String
        '   Assume that UI has already trapped for length and profanity
        UI = NoPunc(UI)
        UI = OneSpaceEnds(UI)
        ' Returns "Quit" when any pattern matches, else "".
        ExtractQuit = ""
        If UI Like "* quit *" Then
            ExtractQuit = "Quit"
        End If
        If UI Like "*i quit*" Then
            ExtractQuit = "Quit"
        End If
        If UI Like "*let me quit*" Then
            ExtractQuit = "Quit"
        End If
        If UI Like "*better quit*" Then
            ExtractQuit = "Quit"
        End If
        If UI Like "*otta quit*" Then
            ExtractQuit = "Quit"
        End If
        If UI Like "*ought to quit*" Then
            ExtractQuit = "Quit"
        End If
        If UI Like "*wan* to quit*" Then
            ExtractQuit = "Quit"
        End If
        ' With no wildcard this matches only when the whole string is " exit ".
        If UI Like " exit " Then
            ExtractQuit = "Quit"
        End If
        If UI Like "*exit now*" Then
            ExtractQuit = "Quit"
        End If
        If UI Like "*let exit*" Then
            ExtractQuit = "Quit"
        End If
        If UI Like "*want* to exit*" Then
            ExtractQuit = "Quit"
        End If
        If UI Like "*stop *" Then
            ExtractQuit = "Quit"
        End If
        If UI Like "* end this *" Then
            ExtractQuit = "Quit"
        End If
        If UI Like "*enough*" Then
            ExtractQuit = "Quit"
        End If
        If UI Like "*I give up*" Then
            ExtractQuit = "Quit"
        End If
        If UI Like "*uncle*" Then
            ExtractQuit = "Quit"
        End If
        If UI Like "*no more for me*" Then
            ExtractQuit = "Quit"
        End If
        If UI Like "*uncle*" Then
            ExtractQuit = "Quit"
        End If
        If UI Like "*uncle*" Then
            ExtractQuit = "Quit"
        End If

    End Function

#End Region

End Class
