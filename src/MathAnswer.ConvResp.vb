' ConvResp turns a spoken or typed conversion request into one reply sentence. It keeps only
' numbers, unit-operator words and recognized units from the input. It then runs a fixed sequence
' of passes over that token list, folding number fragments into single values: digit runs,
' multipliers, additions, "and", decimals, powers of ten, products and negatives. It then picks a
' quantity, a source unit and a target unit, and converts with ConvFact ratios or the temperature
' formulas. Every loop advances the shared MI.WhileMax counter and stops once it passes MI.Max,
' and this function never resets it, so one budget spans all the loops. Option Compare Text makes
' the "=" and Like tests against words such as "and", "point" and "Celsius" ignore case.
Option Compare Text

Imports System.Math

Partial Public Class MathAnswer

#Region "Unit Conversion"

    ''' <summary>
    ''' Returns "" when there are fewer than two useful tokens or no source unit can be found, a
    ''' fixed message on overflow, incompatible units or a temperature below absolute zero, and
    ''' otherwise a sentence such as "... 3 ... is equal to ...". Each pass below edits WordArray in
    ''' place, so the passes depend on running in this order.
    ''' </summary>
    Private Shared Function ConvResp(ByVal Sentence As String) As String

        ' This function responds with unit equivalents

        Dim Item, NumbItem, Response As String
        Dim WordArray As ArrayList

        Sentence = Trim(Sentence)
        ' Turns "a meter" into "1 meter" so a quantity exists. Only an "a" with spaces on both
        ' sides matches, so a leading "a" left after Trim is not replaced.
        Sentence = Replace(Sentence, " a ", " 1 ")
        WordArray = New ArrayList

        ' Words are read one at a time and only those kept by the three tests are stored, in their
        ' original order; the loop ends when no word is left.
        Item = Util.Word1WP(Sentence)
        While Item <> ""
            If IsNumeric(Item) Then
                WordArray.Add(Item)
            ElseIf IsUnitOper(Item) Then
                WordArray.Add(Item)
            ElseIf BaseUnit(Item) <> "" Then
                ' Recognized units are flagged here
                ' We are not concerned with other words
                WordArray.Add(Item)
            End If
            Sentence = Util.FragAft(Sentence, " ")
            Item = Util.Word1WP(Sentence)

            ' MI.WhileMax is shared and not reset here, so long inputs can cut a later loop short
            ' once earlier loops have used up the budget.
            If MI.WhileMax > MI.Max Then Exit While  ' Infinite Loop Prevention
            MI.WhileMax = MI.WhileMax + 1
        End While

        ' Exit if not enough info to solve a conversion problem
        If WordArray.Count < 2 Then Return ""

        ' Stage 1 - Get what numbers we have

        Dim NumItem, DensItem, LastB4Numb As String
        Dim Numb As Integer
        Dim Max As Integer

        ' Go through and Retain Old Numbers
        ' This allows the new numbers to replace them

        Response = ""
        LastB4Numb = ""
        Max = WordArray.Count - 1
        Numb = 0

        ' Joins runs of whole numbers of at most two characters by string concatenation, e.g.
        ' "2","5","meters" becomes "25","meters". After a join, Numb steps back one, so the same
        ' index is read again and now holds the following token.
        While Numb <= Max

            NumbItem = WordArray(Numb).ToString

            ' Get Previous Numbers
            If IsNumeric(NumbItem) AndAlso (Math.Round(CDbl(NumbItem)) = CDbl(NumbItem)) AndAlso _
                Len(NumbItem) <= 2 Then

                ' LastB4Numb keeps the growing joined string, so a third short number extends it,
                ' e.g. "1","2","3" gives "12" and then "123".
                If LastB4Numb <> "" Then
                    LastB4Numb = LastB4Numb & NumbItem
                    WordArray(Numb - 1) = LastB4Numb
                    Response = LastB4Numb
                    WordArray.RemoveAt(Numb)
                    Max = Max - 1
                    Numb = Numb - 1
                Else
                    LastB4Numb = NumbItem
                End If
            Else
                LastB4Numb = ""
            End If
            Numb = Numb + 1
            If MI.WhileMax > MI.Max Then Exit While  ' Infinite Loop Prevention
            MI.WhileMax = MI.WhileMax + 1
        End While

        ' Apply multipliers to the numbers preceding them

        Max = WordArray.Count - 1
        Numb = 1
        ' WordArray still holds at least one item, because the join pass only removes the second
        ' token of each pair it merges.
        LastB4Numb = WordArray(0).ToString
        While Numb <= Max
            NumbItem = WordArray(Numb).ToString
            If IsNumeric(NumbItem) AndAlso IsNumeric(LastB4Numb) Then
                DensItem = NumbItem
                ' A number that matches one of these multiplier values, or that starts with ".",
                ' multiplies the number before it. The product replaces both tokens, e.g.
                ' "3","1000" becomes "3000".
                If Util.LikeAny(DensItem, New String() {"12.00", "13.00", "100", "144.00", "1000", "1000000", _
                    "1000000000", "1000000000000", PI.ToString}) Or _
                    NumbItem.Chars(0) = "." Then

                    ' Check if New Number Is a Multiplier
                    NumbItem = CStr(CDbl(LastB4Numb) * CDbl(NumbItem))
                    Response = NumbItem
                    WordArray(Numb) = NumbItem
                    WordArray.RemoveAt(Numb - 1)
                    Max = Max - 1
                    Numb = Numb - 1
                End If
            End If
            ' LastB4Numb takes the product, so chained multipliers compound: "2","100","1000"
            ' gives "200" and then "200000".
            LastB4Numb = NumbItem
            Numb = Numb + 1
            If MI.WhileMax > MI.Max Then Exit While  ' Infinite Loop Prevention
            MI.WhileMax = MI.WhileMax + 1
        End While

        Max = WordArray.Count - 1
        Numb = 1
        LastB4Numb = WordArray(0).ToString

        Do While Numb <= Max
            NumbItem = WordArray(Numb).ToString
            ' Adds a shorter number to a preceding number of three or more characters, e.g.
            ' "300","20" becomes "320". The test compares string lengths, not values.
            If IsNumeric(NumbItem) AndAlso IsNumeric(LastB4Numb) AndAlso _
                LastB4Numb.Length > NumbItem.Length AndAlso LastB4Numb.Length >= 3 Then

                ' Add Consecutive Numbers where 100% sure addition
                ' Rationale - Bigger quantities listed first, smaller following
                ' Usually 12 eggs, 48 eggs, 720 grams and so on
                ' Makes problem representation Unit Agnostic

                NumbItem = CStr(CDbl(LastB4Numb) + CDbl(NumbItem))
                Response = NumbItem
                WordArray(Numb) = NumbItem
                WordArray.RemoveAt(Numb - 1)
                Max = Max - 1
                Numb = Numb - 1
            End If
            LastB4Numb = NumbItem
            Numb = Numb + 1
            If MI.WhileMax > MI.Max Then Exit Do  ' Infinite Loop Prevention
            MI.WhileMax = MI.WhileMax + 1
        Loop

        ' Remove Consecutive number references with AND
        ' e.g., one hundred and two and a half {two or a half shifted left to right}

        Max = WordArray.Count - 1
        ' Collapses repeated "and" tokens so that the sum pass below sees number, "and", number.
        If Max > 0 Then
            Numb = 1

            Do While Numb <= Max

                If WordArray(Numb).ToString = "and" AndAlso WordArray(Numb - 1).ToString = "and" Then
                    WordArray.RemoveAt(Numb)
                    Max = Max - 1
                    Numb = Numb - 1
                End If
                Numb = Numb + 1
                If MI.WhileMax > MI.Max Then Exit Do  ' Infinite Loop Prevention
                MI.WhileMax = MI.WhileMax + 1
            Loop
        End If

        ' Added Consecutive Numbers with AND
        ' Rationale - Bigger quantities listed first, smaller following
        ' Usually eleven and a half meter, seventy eight 
        ' Element, 'and', is at the heart of it

        Max = WordArray.Count - 1
        Numb = 1
        LastB4Numb = ""

        While Numb <= Max
            NumbItem = WordArray(Numb).ToString
            ' The pattern number, "and", number becomes one sum, e.g. "100","and","2" becomes
            ' "102". The sum is stored at the right-hand slot, and the two earlier slots are then
            ' removed, so it ends up where the first number was.
            If IsNumeric(NumbItem) AndAlso LastB4Numb = "and" AndAlso _
                IsNumeric(WordArray(Numb - 2).ToString) Then

                NumbItem = CStr(CDbl(WordArray(Numb - 2).ToString) + CDbl(NumbItem))
                Response = NumbItem
                WordArray(Numb) = NumbItem
                WordArray.RemoveAt(Numb - 1)
                WordArray.RemoveAt(Numb - 2)
                Max = Max - 2
                ' After stepping back two, the next read is the token that followed the merged
                ' sum.
                Numb = Numb - 2
            End If
            LastB4Numb = NumbItem
            Numb = Numb + 1
            If MI.WhileMax > MI.Max Then Exit While  ' Infinite Loop Prevention
            MI.WhileMax = MI.WhileMax + 1
        End While

        ' Combine Decimal Numbers
        ' 5 point 7 becomes 5.7

        Max = WordArray.Count - 1
        Numb = 0
        LastB4Numb = ""
        While Numb <= Max
            NumbItem = WordArray(Numb).ToString
            ' Number, "point", number becomes one decimal. Numb must be at least 2 so that the
            ' number before "point" can be read.
            If IsNumeric(NumbItem) AndAlso LastB4Numb = "point" AndAlso Numb >= 2 AndAlso _
                IsNumeric(WordArray(Numb - 2).ToString) Then

                ' Get Number Preceding 'Point'                
                Dim NumBeforePoint As String = WordArray(Numb - 2).ToString

                ' Remove Leading Period
                If NumbItem.Chars(0) = "." Then NumbItem = NumbItem.Remove(0, 1)

                ' Remove Leading 0
                If NumbItem Like "0.*" Then NumbItem = NumbItem.Remove(0, 2)

                ' Remove Trailing 00
                If NumbItem Like "*.00" Then
                    ' Strips a ".00" tail from the fraction part, e.g. "5.00","point","7.00" gives
                    ' "5" and "7" and so "5.7".
                    NumbItem = Left(NumbItem, NumbItem.Length - 3)
                End If

                If WordArray(Numb - 2).ToString Like "*.00" Then
                    NumBeforePoint = Left(NumBeforePoint, NumBeforePoint.Length - 3)
                End If

                ' Combine Whole Number and Decimal
                Response = NumBeforePoint & "." & NumbItem
                ' The joined value replaces the whole part, then the fraction and "point" are
                ' removed from the higher index first, so that the lower index stays valid.
                WordArray(Numb - 2) = Response
                WordArray.RemoveAt(Numb)
                WordArray.RemoveAt(Numb - 1)
                Max = Max - 2
                Numb = Numb - 2
            End If
            LastB4Numb = NumbItem
            Numb = Numb + 1
            If MI.WhileMax > MI.Max Then Exit While  ' Infinite Loop Prevention
            MI.WhileMax = MI.WhileMax + 1
        End While

        Max = WordArray.Count - 1
        Numb = 0
        LastB4Numb = ""

        While Numb <= Max
            NumbItem = WordArray(Numb).ToString
            ' A "point" with no number before it turns the following number into a bare fraction,
            ' e.g. "point","5" becomes ".5" in the slot "point" held.
            If IsNumeric(NumbItem) AndAlso LastB4Numb = "point" Then

                ' Remove Leading Period
                If NumbItem.Chars(0) = "." Then NumbItem = NumbItem.Remove(0, 1)
                ' Remove Trailing 00
                If NumbItem Like "*.00" Then
                    NumbItem = Left(NumbItem, NumbItem.Length - 3)
                End If
                Response = "." & NumbItem
                WordArray(Numb - 1) = Response
                WordArray.RemoveAt(Numb)
                Max = Max - 1
                Numb = Numb - 1
            End If
            LastB4Numb = NumbItem
            Numb = Numb + 1
            If MI.WhileMax > MI.Max Then Exit While  ' Infinite Loop Prevention
            MI.WhileMax = MI.WhileMax + 1
        End While

        ' Combine Numbers with Exponenets where appropriate
        ' 10 to the fifth power becomes 100,000

        Dim NextItem As String
        Max = WordArray.Count - 1
        Numb = 1
        LastB4Numb = ""

        While Numb <= Max
            NextItem = CStr(WordArray(Numb))
            ' The pattern "10", "power", whole number becomes the power of ten, e.g.
            ' "10","power","5" becomes "100000". Numb starts at 1 and LastB4Numb starts empty, so
            ' the look back two places is only made once a "power" token has been seen.
            If LastB4Numb = "power" AndAlso CStr(WordArray(Numb - 2)) = "10" _
                AndAlso IsNumeric(NextItem) AndAlso Math.Round(CDbl(NextItem)) = CDbl(NextItem) Then

                ' Error Check
                If Double.IsInfinity(10 ^ CDbl(NextItem)) Then
                    Return "You've managed to exceed the range for double precision 64-bit variables, " & _
                        "which reaches 10 to the power of 308, either positive or negative."
                End If

                Response = CStr(10 ^ CDbl(NextItem))
                WordArray(Numb - 2) = Response
                WordArray.RemoveAt(Numb)
                WordArray.RemoveAt(Numb - 1)
                Max = Max - 2
                Numb = Numb - 2
            End If
            LastB4Numb = NextItem
            Numb = Numb + 1
            If MI.WhileMax > MI.Max Then Exit While  ' Infinite Loop Prevention
            MI.WhileMax = MI.WhileMax + 1
        End While

        ' Handle times fraction
        ' half times two

        Dim LastNum As String

        LastNum = "" : LastB4Numb = ""
        Max = WordArray.Count - 1
        Numb = 0

        While Numb <= Max
            If IsNumeric(WordArray(Numb).ToString) Then
                ' A number right after a "timesFrac" that followed a number multiplies that
                ' earlier number, e.g. "0.5","timesFrac","2" becomes "1". The product is written
                ' two slots back, where the first operand sits when the three tokens are adjacent.
                If LastB4Numb = "timesFrac" Then
                    Response = CStr(CDbl(LastNum) * CDbl(WordArray(Numb)))
                    WordArray(Numb - 2) = Response
                    WordArray.RemoveAt(Numb)
                    WordArray.RemoveAt(Numb - 1)
                    LastNum = "" : LastB4Numb = ""
                    Max = Max - 2
                    Numb = Numb - 2
                Else
                    LastNum = WordArray(Numb).ToString
                End If
            ElseIf WordArray(Numb).ToString = "timesFrac" AndAlso LastNum <> "" Then
                LastB4Numb = "timesFrac"
            End If
            Numb = Numb + 1
            If MI.WhileMax > MI.Max Then Exit While  ' Infinite Loop Prevention
            MI.WhileMax = MI.WhileMax + 1
        End While

        'Handle times word
        ' fifteen times sixteen

        Dim LastIdx As Integer = 0

        LastNum = "" : LastB4Numb = ""
        Max = WordArray.Count - 1
        Numb = 0

        ' The same idea for "timesPrior", e.g. "15","timesPrior","16" becomes "240". Here the
        ' product goes to LastIdx, the recorded slot of the first operand, and scanning resumes
        ' just after it.
        While Numb <= Max
            If IsNumeric(WordArray(Numb).ToString) Then
                If LastB4Numb = "found" Then
                    ' Two large factors can overflow to Infinity, so the product is checked before
                    ' it is written.
                    If Double.IsInfinity(CDbl(LastNum) * CDbl(WordArray(Numb))) Then
                        Return "You've managed to exceed the range for double precision 64-bit variables, " & _
                            "which reaches 10 to the power of 308, either positive or negative."
                    End If
                    Response = CStr(CDbl(LastNum) * CDbl(WordArray(Numb)))
                    WordArray(LastIdx) = Response
                    WordArray.RemoveAt(Numb)
                    WordArray.RemoveAt(Numb - 1)
                    LastNum = "" : LastB4Numb = ""
                    Max = Max - 2
                    Numb = LastIdx
                Else
                    LastNum = WordArray(Numb).ToString
                    LastIdx = Numb
                End If
            ElseIf WordArray(Numb).ToString = "timesPrior" AndAlso LastNum <> "" Then
                LastB4Numb = "found"
            End If
            Numb = Numb + 1
            If MI.WhileMax > MI.Max Then Exit While  ' Infinite Loop Prevention
            MI.WhileMax = MI.WhileMax + 1
        End While

        ' Handle Negative Numbers
        ' negative thirty five

        Max = WordArray.Count - 1
        LastB4Numb = ""
        Numb = 0

        While Numb <= Max
            NumbItem = WordArray(Numb).ToString
            If NumbItem = "minus" Then

                ' "minus" followed by a number negates that number and drops the word, e.g.
                ' "minus","35" becomes "-35".
                If Max > Numb AndAlso IsNumeric(WordArray(Numb + 1)) Then
                    ' Make Following Number Negative

                    ' 8 minus -7 can be thought of as 8 - (-7)
                    ' which is equivalent to 8 + 7

                    Response = CStr(CDbl(WordArray(Numb + 1)) * -1)
                    WordArray(Numb + 1) = Response
                    WordArray.RemoveAt(Numb)
                    Max = Max - 1
                    Numb = Numb - 1
                ElseIf LastB4Numb = "minus" AndAlso Max > Numb AndAlso _
                    WordArray(Numb + 1).ToString = "minus" Then
                    ' Eight minus minus three
                    ' Remove Both Minuses Since In This Context - - means +
                    ' Eight minus three
                    WordArray.RemoveAt(Numb + 1)
                    WordArray.RemoveAt(Numb)
                    Max = Max - 2
                    Numb = Numb - 1
                End If
            End If
            LastB4Numb = NumbItem
            Numb = Numb + 1
            If MI.WhileMax > MI.Max Then Exit While  ' Infinite Loop Prevention
            MI.WhileMax = MI.WhileMax + 1
        End While

        Dim Num1, Units1 As String
        Dim NumValue1 As Double
        Dim NumAnswer3 As Double

        ' Reset Variables
        Num1 = "" : Units1 = ""

        NumItem = ""
        Max = WordArray.Count - 1
        Numb = 0
        ' Takes the first number as the quantity and removes it. The next recognized unit after it
        ' is the source unit and is also removed. The unit after that becomes the target and stays
        ' in the list. Later numbers are ignored once Num1 is set.
        While Numb <= Max
            If IsNumeric(WordArray(Numb).ToString) AndAlso Num1 = "" Then
                ' We now have a number, can it be paired with a unit?
                Num1 = WordArray(Numb).ToString
                WordArray.RemoveAt(Numb)
                Numb = Numb - 1
                Max = Max - 1
            ElseIf Num1 <> "" AndAlso Units1 = "" Then
                If BaseUnit(WordArray(Numb).ToString) <> "" Then
                    Units1 = WordArray(Numb).ToString
                    WordArray.RemoveAt(Numb)
                    Numb = Numb - 1
                    Max = Max - 1
                End If
            ElseIf Num1 <> "" AndAlso Units1 <> "" AndAlso NumItem = "" AndAlso _
                BaseUnit(WordArray(Numb).ToString) <> "" Then
                ' We now have a unit, see if it goes with a number or another unit 
                ' Is it first unit or second which is also target

                NumItem = WordArray(Numb).ToString
                Exit While
            End If
            Numb = Numb + 1
            If MI.WhileMax > MI.Max Then Exit While  ' Infinite Loop Prevention
            MI.WhileMax = MI.WhileMax + 1
        End While

        ' Cheeky Response
        If Num1 = "9639201649" Then
            Return "I am still working on inifinite concepts, so check back with me in a few . . ."
        End If

        ' No Target Unit? Move one over from quantity unit
        If Num1 <> "" AndAlso NumItem = "" Then
            Max = WordArray.Count - 1
            Numb = 0
            While Numb <= Max
                If BaseUnit(WordArray(Numb).ToString) <> "" Then
                    NumItem = WordArray(Numb).ToString
                    WordArray.RemoveAt(Numb)
                    Exit While
                End If
                Numb = Numb + 1
                If MI.WhileMax > MI.Max Then Exit While  ' Infinite Loop Prevention
                MI.WhileMax = MI.WhileMax + 1
            End While
        End If


        ' No Quantity Unit? Move one over from target unit
        If Num1 = "" Then
            Max = WordArray.Count - 1
            Numb = 1
            While Numb <= Max
                If BaseUnit(WordArray(Numb).ToString) <> "" And _
                    BaseUnit(WordArray(Numb - 1).ToString) <> "" Then

                    Units1 = WordArray(Numb - 1).ToString
                    NumItem = WordArray(Numb).ToString
                    WordArray.RemoveAt(Numb)
                    WordArray.RemoveAt(Numb - 1)
                    Exit While
                End If
                Numb = Numb + 1
                If MI.WhileMax > MI.Max Then Exit While  ' Infinite Loop Prevention
                MI.WhileMax = MI.WhileMax + 1
            End While
        End If

        ' Without a source unit nothing can be converted, so the reply is empty and the caller
        ' gets no sentence.
        If Units1 = "" Then Return ""

        If Num1 = "" And NumItem = "" Then Return ""
        If Num1 = "" Then Num1 = "1"
        ' A missing target falls back to the base unit of the source.
        If NumItem = "" Then NumItem = BaseUnit(Units1)

        ' Special Case Temperature Scales
        If Units1 = "Celsius" Then NumItem = "Fahrenheit"
        If Units1 = "Fahrenheit" Then NumItem = "Celsius"

        ' Units are compatible only when BaseUnit gives both the same base.
        If BaseUnit(Units1) <> BaseUnit(NumItem) Then
            Return "Maybe I am confused, but your units do not seem compatible to me."
        End If

        NumValue1 = CDbl(Num1)
        NumAnswer3 = 0

        ' Standard Conversion
        If Units1 <> "Celsius" AndAlso Units1 <> "Fahrenheit" Then
            ' Converts through the shared base: the value times the source factor, divided by the
            ' target factor. With factors 1000 and 1, for example, 3 becomes 3000.
            NumAnswer3 = NumValue1 * ConvFact(Units1) / ConvFact(NumItem)
        ElseIf Units1 = "Fahrenheit" Then  ' From Fahrenheit
            ' Below -459.67 °F is below absolute zero. Otherwise 212 gives (212 - 32) / 1.8 = 100.
            If NumValue1 >= -459.67 Then
                NumAnswer3 = (NumValue1 - 32) / 1.8
            Else
                Return "Sorry, but no temperature can be lower than -459.67 degrees Fahrenheit, which is asbolute zero."
            End If
        ElseIf Units1 = "Celsius" Then     ' From Celsius
            If NumValue1 >= -273.15 Then
                ' The Celsius to Fahrenheit formula, e.g. 100 gives 32 + 180 = 212. Values below
                ' -273.15 are rejected.
                NumAnswer3 = 32 + (NumValue1 * 1.8)
            Else
                Return "Sorry, but no temperature can be lower than -273.15 degrees Celsius, which is asbolute zero."
            End If
        End If

        ' A large quantity or factor ratio can still overflow, so the result is checked once more.
        If Double.IsInfinity(NumAnswer3) Then
            Return "You've managed to exceed the range for double precision 64-bit variables, " & _
                "which reaches 10 to the power of 308, either positive or negative."
        End If

        ' Plural forms are only used for magnitudes above 1, so 1 and 0.5 stay singular.
        If Abs(NumValue1) > 1 Then
            Units1 = Plural(Units1)
        End If

        If Abs(NumAnswer3) > 1 Then
            NumItem = Plural(NumItem)
        End If

        ' Dots inside unit names are shown as spaces in the reply.
        Units1 = Replace(Units1, ".", " ")
        NumItem = Replace(NumItem, ".", " ")

        ' "is" is used for magnitudes up to 1 and when the source unit's base is "Celsius";
        ' otherwise "are" is used.
        If Abs(NumValue1) <= 1 Or BaseUnit(Units1) = "Celsius" Then
            Return "I can tell you that " + MathUtil.StdNumbDisp(NumValue1) + " " + Units1 + " is equal to " + _
            MathUtil.StdNumbDisp(NumAnswer3) + " " + NumItem + "."
        Else
            Return "You can be sure that " + MathUtil.StdNumbDisp(NumValue1) + " " + Units1 + " are equal to " + _
            MathUtil.StdNumbDisp(NumAnswer3) + " " + NumItem + "."
        End If

    End Function

    ''' <summary>
    ''' Sent is passed ByRef, so the caller's string is changed as well as returned. Commas are
    ''' deleted outright, so "1,000" becomes "1000", while every other listed mark becomes a space.
    ''' The "-" sign is among them, so a leading minus does not survive. Trim and NoDblSpace then
    ''' tidy the spaces this leaves.
    ''' </summary>
    Private Shared Function NoPuncMath(ByRef Sent As String) As String
        Sent = Replace(Sent, "~", " ")
        Sent = Replace(Sent, "`", " ")
        Sent = Replace(Sent, "!", " ")
        Sent = Replace(Sent, "@", " ")
        Sent = Replace(Sent, "#", " ")
        Sent = Replace(Sent, "$", " ")
        Sent = Replace(Sent, "%", " ")
        Sent = Replace(Sent, "^", " ")
        Sent = Replace(Sent, "&", " ")
        Sent = Replace(Sent, "*", " ")
        Sent = Replace(Sent, "(", " ")
        Sent = Replace(Sent, ")", " ")
        Sent = Replace(Sent, "-", " ")
        Sent = Replace(Sent, "_", " ")
        Sent = Replace(Sent, "=", " ")
        Sent = Replace(Sent, "+", " ")
        Sent = Replace(Sent, "[", " ")
        Sent = Replace(Sent, "]", " ")
        Sent = Replace(Sent, "{", " ")
        Sent = Replace(Sent, "}", " ")
        Sent = Replace(Sent, "\", " ")
        Sent = Replace(Sent, "|", " ")
        Sent = Replace(Sent, ";", " ")
        Sent = Replace(Sent, ":", " ")
        Sent = Replace(Sent, "'", " ")
        Sent = Replace(Sent, """", " ")
        Sent = Replace(Sent, ",", "")
        Sent = Replace(Sent, "<", " ")
        Sent = Replace(Sent, ">", " ")
        Sent = Replace(Sent, "?", " ")
        Sent = Replace(Sent, "/", " ")
        Sent = Trim(Sent)
        Sent = Util.NoDblSpace(Sent)
        Return Sent
    End Function

#End Region

End Class
