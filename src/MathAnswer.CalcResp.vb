Option Compare Text

Partial Public Class MathAnswer

#Region " CalcResp "

    'This function determines what mathematical problem exists in the sentence, solves it,
    'and returns a response quoting the answer.
    Private Shared Function CalcResp(ByVal Sentence As String) As String

        'Create a working copy so that the original sentence is preserved.
        Dim wsentence As String = Trim$(Sentence)

        'Create a working array of words/numbers/etc.
        Dim strArray As New ArrayList()

        'Create a working word
        Dim wword As String

        'Prepare answer variable.
        Dim wAnswer As String
        Dim wComment As String = ""

        '-----------------------------------------------------------------------
        'Break the sentence into array elements containing the words/numbers/etc.
        '-----------------------------------------------------------------------
        wword = Util.Word1WP(wsentence)

        Do While wword <> ""

            'Add the word to the array if it is an operator or a number, else add a placeholder.
            If IsNumeric(wword) Then
                strArray.Add(wword)
            ElseIf IsOperator(wword) Then
                strArray.Add(wword)
            Else
                strArray.Add("place")
            End If

            'Repeat with the rest of the sentence.
            wsentence = Util.FragAft(wsentence, " ")
            wword = Util.Word1WP(wsentence)

            '$$$$$ SAFETY $$$$$$$$$$
            If MI.WhileMax > MI.Max Then Exit Do
            MI.WhileMax += 1
            '$$$$$$$$$$$$$$$$$$$$$$$
        Loop

        '-----------------------------------------------------------------------
        'Remove any extraneous leading words from the array (however, don't remove them from the original sentence yet).
        '-----------------------------------------------------------------------
        Dim i As Integer
        Dim ubnd As Integer = strArray.Count - 1
        i = 0
        Do While i <= ubnd
            If Not IsNumeric(strArray(i).ToString) Then 'currently not a number
                If Not Util.LikeAny(strArray(i).ToString, _
                               "cbrt", _
                               "cosine", _
                               "divide", _
                               "ln", _
                               "log", _
                               "minus", _
                               "plus", _
                               "point", _
                               "sine", _
                               "sqrt", _
                               "tangent", _
                               "times") Then

                    'remove the array element, and compensate ubnd and i
                    strArray.RemoveAt(i)
                    ubnd -= 1
                    i -= 1
                    '---------------------------------------
                    GoTo ProcessNextWord
                End If
            End If
            'The following runs if the word is a number or a critical math word.
            Exit Do
ProcessNextWord:
            i += 1
            '$$$$$ SAFETY $$$$$$$$$$
            If MI.WhileMax > MI.Max Then Exit Do
            MI.WhileMax += 1
            '$$$$$$$$$$$$$$$$$$$$$$$
        Loop

        '-----------------------------------------------------------------------
        'Check that there is some sort of number.
        '-----------------------------------------------------------------------
        If strArray.Count < 2 Then GoTo errortrap

        '-----------------------------------------------------------------------
        'Remove any trailing words except the units of angles (radian, degree).
        '-----------------------------------------------------------------------
        ubnd = strArray.Count - 1
        For i = ubnd To 0 Step -1
            If Not IsNumeric(strArray(i)) Then 'currently not a number
                If Not Util.LikeAny(strArray(i).ToString, "degree", "radian") Then
                    'remove the array element
                    strArray.RemoveAt(i)
                    '---------------------------------------
                    GoTo ProcessPriorWord
                End If
            End If
            'The following runs if the word is a number or an angle unit.
            Exit For
ProcessPriorWord:
            '$$$$$ SAFETY $$$$$$$$$$
            If MI.ForMax > MI.Max Then Exit For
            MI.ForMax += 1
            '$$$$$$$$$$$$$$$$$$$$$$$
        Next i

        '-----------------------------------------------------------------------
        'Check that there is some sort of number.
        '-----------------------------------------------------------------------
        If strArray.Count < 2 Then GoTo errortrap

        '-----------------------------------------------------------------------
        'Combine adjacent single digits into multiple-digit numbers.
        '-----------------------------------------------------------------------
        Dim tempTotal As String = ""
        Dim prevStr As String = ""
        ubnd = strArray.Count - 1
        i = 0
        Do While i <= ubnd
            wword = strArray.Item(i).ToString
            If IsNumeric(wword) AndAlso Math.Round(CDbl(wword)) = CDbl(wword) AndAlso Len(wword) <= 2 Then
                If prevStr <> "" Then
                    prevStr &= wword
                    strArray.Item(i - 1) = prevStr 'replace the previous number with the combined number.
                    tempTotal = prevStr
                    strArray.RemoveAt(i) 'delete the duplicate combined number.
                    ubnd -= 1
                    i -= 1
                Else
                    prevStr = wword
                End If
            Else
                prevStr = ""
            End If

            i += 1
            '$$$$$ SAFETY $$$$$$$$$$
            If MI.WhileMax > MI.Max Then Exit Do
            MI.WhileMax += 1
            '$$$$$$$$$$$$$$$$$$$$$$$
        Loop

        '-----------------------------------------------------------------------
        'Multiply numbers by the following multipliers (a dozen -> 12, pi -> 3.14159265358979)
        '-----------------------------------------------------------------------
        ubnd = strArray.Count - 1
        i = 1
        prevStr = strArray.Item(0).ToString
        Do While i <= ubnd
            wword = strArray.Item(i).ToString
            If IsNumeric(wword) AndAlso IsNumeric(prevStr) Then
                If Util.LikeAny(wword, "12.00", "13.00", "100", "144.00", "1000", "1000000", "1000000000", "1000000000000", Math.PI.ToString) _
                          Or wword.Chars(0) = "." Then
                    'adjacent the power of ten or decimal point, implicit times
                    wword = CStr(CDbl(prevStr) * CDbl(wword))
                    tempTotal = wword
                    strArray.Item(i) = wword
                    strArray.RemoveAt(i - 1) 'delete duplicate prev number
                    ubnd -= 1
                    i -= 1
                End If
            End If

            prevStr = wword

            i += 1
            '$$$$$ SAFETY $$$$$$$$$$
            If MI.WhileMax > MI.Max Then Exit Do
            MI.WhileMax += 1
            '$$$$$$$$$$$$$$$$$$$$$$$
        Loop

        '-----------------------------------------------------------------------
        'Compile consecutive numbers that form a number (1000000 2 -> 1000002).
        '-----------------------------------------------------------------------
        ubnd = strArray.Count - 1
        i = 1
        prevStr = strArray.Item(0).ToString
        Do While i <= ubnd
            wword = strArray.Item(i).ToString
            If IsNumeric(wword) AndAlso IsNumeric(prevStr) Then
                If prevStr.Length > wword.Length Then
                    If prevStr.Length >= 3 Then
                        'adjacent digits make a larger number
                        wword = CStr(CDbl(prevStr) + CDbl(wword))
                        tempTotal = wword
                        strArray.Item(i) = wword
                        strArray.RemoveAt(i - 1) 'delete duplicate prev number
                        ubnd -= 1
                        i -= 1
                    End If
                End If
            End If

            prevStr = wword

            i += 1
            '$$$$$ SAFETY $$$$$$$$$$
            If MI.WhileMax > MI.Max Then Exit Do
            MI.WhileMax += 1
            '$$$$$$$$$$$$$$$$$$$$$$$
        Loop

        '-----------------------------------------------------------------------
        'Remove the placeholders from the array.
        '-----------------------------------------------------------------------
        ubnd = strArray.Count - 1
        i = 0
        Do While i <= ubnd
            If strArray.Item(i).ToString = "place" Then
                'remove the array element, and compensate ubnd and i
                strArray.RemoveAt(i)
                ubnd -= 1
                i -= 1
            End If

            i += 1
            '$$$$$ SAFETY $$$$$$$$$$
            If MI.WhileMax > MI.Max Then Exit Do
            MI.WhileMax += 1
            '$$$$$$$$$$$$$$$$$$$$$$$
        Loop

        '-----------------------------------------------------------------------
        'Consolidate two successive ands into one and.
        '-----------------------------------------------------------------------
        ubnd = strArray.Count - 1
        If ubnd > 0 Then
            i = 1
            Do While i <= ubnd
                If strArray.Item(i).ToString = "and" AndAlso _
                    strArray.Item(i - 1).ToString = "and" Then
                    strArray.RemoveAt(i)
                    ubnd -= 1
                    i -= 1
                    wComment &= "Removed extraneous ""and.""  "
                End If

                i += 1
                '$$$$$ SAFETY $$$$$$$$$$
                If MI.WhileMax > MI.Max Then Exit Do
                MI.WhileMax += 1
                '$$$$$$$$$$$$$$$$$$$$$$$
            Loop
        End If

        '-----------------------------------------------------------------------
        'Combine "and" where appropriate (100 and 2 -> 102).
        '-----------------------------------------------------------------------
        ubnd = strArray.Count - 1
        i = 1
        prevStr = ""
        Do While i <= ubnd
            wword = strArray.Item(i).ToString
            If IsNumeric(wword) AndAlso prevStr = "and" AndAlso IsNumeric(strArray.Item(i - 2).ToString) Then
                'add the numbers surrounding and, then remove and
                wword = CStr(CDbl(strArray.Item(i - 2).ToString) + CDbl(wword))
                tempTotal = wword
                strArray.Item(i) = wword
                strArray.RemoveAt(i - 1) 'remove and
                strArray.RemoveAt(i - 2) 'remove first number
                ubnd -= 2
                i -= 2
            End If

            prevStr = wword

            i += 1
            '$$$$$ SAFETY $$$$$$$$$$
            If MI.WhileMax > MI.Max Then Exit Do
            MI.WhileMax += 1
            '$$$$$$$$$$$$$$$$$$$$$$$
        Loop

        '-----------------------------------------------------------------------
        'Combine numbers after point separately from pre-point numbers (1 point two -> 1.2)
        '-----------------------------------------------------------------------
        ubnd = strArray.Count - 1
        i = 0
        prevStr = ""
        Do While i <= ubnd
            wword = strArray.Item(i).ToString
            If IsNumeric(wword) AndAlso prevStr = "point" AndAlso i >= 2 AndAlso IsNumeric(strArray.Item(i - 2).ToString) Then

                'prepare pre- and post-point strings
                Dim numOut As String = strArray.Item(i - 2).ToString
                If wword.Chars(0) = "." Then
                    wword = wword.Remove(0, 1)
                End If
                '0.25 -> 25
                If wword Like "0.*" Then
                    wword = wword.Remove(0, 2)
                End If
                If wword Like "*.00" Then
                    wword = Left(wword, wword.Length - 3)
                End If
                If strArray.Item(i - 2).ToString Like "*.00" Then
                    numOut = Left(numOut, numOut.Length - 3)
                End If

                'glue them together, put the answer in the array, and remove the now unnecessary extra elements
                tempTotal = numOut & "." & wword
                strArray.Item(i - 2) = tempTotal
                strArray.RemoveAt(i) 'remove the post-point number
                strArray.RemoveAt(i - 1) 'remove 'point'
                ubnd -= 2
                i -= 2
            End If

            prevStr = wword

            i += 1
            '$$$$$ SAFETY $$$$$$$$$$
            If MI.WhileMax > MI.Max Then Exit Do
            MI.WhileMax += 1
            '$$$$$$$$$$$$$$$$$$$$$$$
        Loop

        '-----------------------------------------------------------------------
        'allow floats without preceding digits (point two five -> .25)
        '-----------------------------------------------------------------------
        ubnd = strArray.Count - 1
        i = 0
        prevStr = ""
        Do While i <= ubnd
            wword = strArray.Item(i).ToString
            If IsNumeric(wword) AndAlso prevStr = "point" Then

                'Prepare post-point decimals.
                If wword.Chars(0) = "." Then
                    wword = wword.Remove(0, 1)
                End If
                '5.00 -> 5
                If wword Like "*.00" Then
                    wword = Left(wword, wword.Length - 3)
                End If

                'isolate numbers, put the answer in the array, and remove the now unnecessary extra elements
                tempTotal = "." & wword
                strArray.Item(i - 1) = tempTotal
                strArray.RemoveAt(i) 'remove terminal number
                ubnd -= 1
                i -= 1
            End If

            prevStr = wword

            i += 1
            '$$$$$ SAFETY $$$$$$$$$$
            If MI.WhileMax > MI.Max Then Exit Do
            MI.WhileMax += 1
            '$$$$$$$$$$$$$$$$$$$$$$$
        Loop

        '-----------------------------------------------------------------------
        'Remove double negative. (negative negative 2)
        '-----------------------------------------------------------------------
        ubnd = strArray.Count - 1
        prevStr = ""
        i = 0
        Do While i <= ubnd
            wword = strArray.Item(i).ToString
            If wword = "minus" Then 'a minus sign
                If IsOperator(prevStr) AndAlso ubnd > i AndAlso IsNumeric(strArray.Item(i + 1)) Then 'preceded by arithmetic operator, followed by a number: an implicit minus times a positive number
                    'make the number negative then dump the minus
                    tempTotal = CStr(CDbl(strArray.Item(i + 1)) * -1)
                    strArray.Item(i + 1) = tempTotal
                    strArray.RemoveAt(i)
                    ubnd -= 1
                    i -= 1
                ElseIf prevStr = "" AndAlso ubnd > i AndAlso IsNumeric(strArray.Item(i + 1)) AndAlso Not (ubnd > i + 1 AndAlso strArray.Item(i + 2).ToString = "from") Then 'a leading minus sign needs a number right after it to be an implicit minus times a positive number.
                    'make the number negative then dump the minus
                    tempTotal = CStr(CDbl(strArray.Item(i + 1)) * -1)
                    strArray.Item(i + 1) = tempTotal
                    strArray.RemoveAt(i)
                    ubnd -= 1
                    i -= 1
                ElseIf (IsOperator(prevStr) OrElse prevStr = "") AndAlso ubnd > i AndAlso strArray.Item(i + 1).ToString = "minus" Then 'two contiguous minus signs
                    strArray.RemoveAt(i + 1)
                    strArray.RemoveAt(i)
                    ubnd -= 2
                    i -= 1
                End If

            End If

            prevStr = wword

            i += 1
            '$$$$$ SAFETY $$$$$$$$$$
            If MI.WhileMax > MI.Max Then Exit Do
            MI.WhileMax += 1
            '$$$$$$$$$$$$$$$$$$$$$$$
        Loop

        '-----------------------------------------------------------------------
        'Convert ten to an integer power into a number. (10 power 3 -> 1000)
        '-----------------------------------------------------------------------
        ubnd = strArray.Count - 1
        i = 1
        prevStr = ""
        Do While i <= ubnd
            wword = CStr(strArray.Item(i))
            If prevStr = "power" AndAlso CStr(strArray.Item(i - 2)) = "10" AndAlso IsNumeric(wword) Then
                If Math.Round(CDbl(wword)) = CDbl(wword) Then
                    'for standard notation entered as base ten to integer exponent, change exponent to number
                    tempTotal = CStr(10 ^ CDbl(wword))
                    strArray.Item(i - 2) = tempTotal
                    strArray.RemoveAt(i)
                    strArray.RemoveAt(i - 1)
                    ubnd -= 2
                    i -= 2
                End If
            End If

            prevStr = wword

            i += 1
            '$$$$$ SAFETY $$$$$$$$$$
            If MI.WhileMax > MI.Max Then Exit Do
            MI.WhileMax += 1
            '$$$$$$$$$$$$$$$$$$$$$$$
        Loop

        '-----------------------------------------------------------------------
        'Remaining instance of "timesFrac" is binding delimiter of 3 or more numbers in a set of successive fractions (1 + 2 + 3/4/5/6).
        '-----------------------------------------------------------------------
        Dim key2 As String = ""
        Dim key As String = ""
        ubnd = strArray.Count - 1
        i = 0
        Do While i <= ubnd
            'find matches representing the numerator_denominator combos on either side of a "timesFrac," and multiply them
            If IsNumeric(strArray.Item(i).ToString) Then
                If key = "timesFrac" Then 'delimiting operator found earlier (i.e. the second denominator is an independent numerator)
                    'multiply the denominators and put back in the array
                    tempTotal = CStr(CDbl(key2) * CDbl(strArray.Item(i)))
                    strArray.Item(i - 2) = tempTotal
                    'remove extraneous stuff
                    strArray.RemoveAt(i) 'remove second denominator
                    strArray.RemoveAt(i - 1) 'remove timesFrac
                    key2 = ""
                    key = ""
                    'compensate running variables
                    ubnd -= 2
                    i -= 2
                Else 'no delimiter noted, so just record the current space
                    key2 = strArray.Item(i).ToString
                End If
            ElseIf strArray.Item(i).ToString = "timesFrac" Then
                If key2 <> "" Then 'only if there is a prior denominator for the key
                    key = "timesFrac" 'this means there is a delimiting operator coming up
                End If
            End If

            i += 1
            '$$$$$ SAFETY $$$$$$$$$$
            If MI.WhileMax > MI.Max Then Exit Do
            MI.WhileMax += 1
            '$$$$$$$$$$$$$$$$$$$$$$$
        Loop

        '-----------------------------------------------------------------------
        'Remaining instance of "timesPrior" is binding delimiter between two sets of successive fractions (1 + 2 + 3/4/5/6 * 7 + 8 + 9/10/11/12/13).
        '-----------------------------------------------------------------------
        key2 = ""
        key = ""
        ubnd = strArray.Count - 1
        i = 0
        Do While i <= ubnd
            'find matches representing the numerator_denominator combos on either side of a "timesPrior," and multiply them
            '(all numeratordenominator strings are pre-multiplied.)
            If IsNumeric(strArray.Item(i).ToString) Then
                If key = "found" Then 'multiplication-delimiting operator found earlier (i.e. the second ratio is an independent numerator-denominator combo)
                    'multiply the denominators and put back in the array
                    tempTotal = CStr(CDbl(key2) * CDbl(strArray.Item(i)))
                    strArray.Item(i - 2) = tempTotal
                    'remove extraneous stuff
                    strArray.RemoveAt(i) 'remove second denominator
                    strArray.RemoveAt(i - 1) 'remove timesPrior
                    key2 = ""
                    key = ""
                    'compensate running variables
                    ubnd -= 2
                    i -= 2
                Else 'no delimiter noted, so just record the current space
                    key2 = strArray.Item(i).ToString
                End If
            ElseIf strArray.Item(i).ToString = "timesPrior" Then
                If key2 <> "" Then 'only if there is a prior denominator for the key
                    key = "found" 'this means there is a delimiting operator coming up
                End If
            End If

            i += 1
            '$$$$$ SAFETY $$$$$$$$$$
            If MI.WhileMax > MI.Max Then Exit Do
            MI.WhileMax += 1
            '$$$$$$$$$$$$$$$$$$$$$$$
        Loop

        '-----------------------------------------------------------------------
        'Solve logs first, then roots, then trigonometry.  Consolidate as you go.
        '-----------------------------------------------------------------------
        ubnd = strArray.Count - 1
        i = 0
        prevStr = ""
        Do While i <= ubnd
            wword = CStr(strArray.Item(i))
            If IsNumeric(wword) Then

                'solve log base 10
                If prevStr = "log" Then
                    If CDbl(wword) <= 0 Then
                        wAnswer = "Hey []!  You cannot take the base ten log of zero or a negative number.  That just isn't allowed."
                        GoTo answerprep
                    End If
                    wComment &= "My logarithms are base ten unless you specify ""natural log"" or ""base e log"" or ""ln""  "
                    tempTotal = CStr(Math.Log10(CDbl(wword)))
                    strArray.Item(i - 1) = tempTotal
                    strArray.RemoveAt(i)
                    ubnd -= 1
                    i -= 1
                ElseIf prevStr = "ln" Then
                    If CDbl(wword) <= 0 Then
                        wAnswer = "Hey []!  You cannot take the natural log of zero or a negative number.  That just isn't allowed."
                        GoTo answerprep
                    End If
                    tempTotal = CStr(Math.Log(CDbl(wword)))
                    strArray.Item(i - 1) = tempTotal
                    strArray.RemoveAt(i)
                    ubnd -= 1
                    i -= 1
                End If

            End If

            prevStr = wword

            i += 1
            '$$$$$ SAFETY $$$$$$$$$$
            If MI.WhileMax > MI.Max Then Exit Do
            MI.WhileMax += 1
            '$$$$$$$$$$$$$$$$$$$$$$$
        Loop

        'solve roots
        ubnd = strArray.Count - 1
        i = 0
        prevStr = ""
        Do While i <= ubnd
            wword = CStr(strArray.Item(i))
            If IsNumeric(wword) Then

                'solve the square root
                If prevStr = "sqrt" Then
                    If CDbl(wword) < 0 Then
                        wAnswer = "Hey []!  You cannot take the square root of a negative number.  That gives an imaginary number, and I don't go there."
                        GoTo answerprep
                    End If
                    tempTotal = CStr(Math.Sqrt(CDbl(wword)))
                    strArray.Item(i - 1) = tempTotal
                    strArray.RemoveAt(i)
                    ubnd -= 1
                    i -= 1
                ElseIf prevStr = "cbrt" Then
                    Dim cbrtVal As Double = Math.Abs(CDbl(wword)) ^ (1.0 / 3.0)
                    If Math.Round(cbrtVal) ^ 3 = Math.Abs(CDbl(wword)) Then cbrtVal = Math.Round(cbrtVal)
                    tempTotal = CStr(Math.Sign(CDbl(wword)) * cbrtVal)
                    strArray.Item(i - 1) = tempTotal
                    strArray.RemoveAt(i)
                    ubnd -= 1
                    i -= 1
                End If

            End If

            prevStr = wword

            i += 1
            '$$$$$ SAFETY $$$$$$$$$$
            If MI.WhileMax > MI.Max Then Exit Do
            MI.WhileMax += 1
            '$$$$$$$$$$$$$$$$$$$$$$$
        Loop

        '----------------------------------------------------------------
        'Solve trigonometry processes.
        '----------------------------------------------------------------
        ubnd = strArray.Count - 1
        i = 0
        prevStr = ""
        Do While i <= ubnd
            wword = CStr(strArray.Item(i))
            If IsNumeric(wword) Then

                'solve the sine function
                If prevStr = "sine" Then 'this checks for a preceding sine.
                    If ubnd > i Then 'the number does NOT trail sentence; there is a following word
                        If CStr(strArray.Item(i + 1)) = "degree" Then
                            tempTotal = CStr(Math.Sin(Math.PI * CDbl(wword) / 180))
                            cut3to1trig(strArray, tempTotal, ubnd, i)
                        ElseIf CStr(strArray.Item(i + 1)) = "radian" Then
                            tempTotal = CStr(Math.Sin(CDbl(wword)))
                            cut3to1trig(strArray, tempTotal, ubnd, i)
                        Else
                            tempTotal = CStr(Math.Sin(Math.PI * CDbl(wword) / 180))
                            cut2to1trig(strArray, tempTotal, ubnd, i)
                            wComment &= "Used degrees for trigonometry.  "
                        End If
                    Else 'the number trails the sentence; there is no following word
                        tempTotal = CStr(Math.Sin(Math.PI * CDbl(wword) / 180))
                        cut2to1trig(strArray, tempTotal, ubnd, i)
                        wComment &= "Used degrees for trigonometry.  "
                    End If

                ElseIf prevStr = "cosine" Then 'this checks for a preceding cosine.
                    If ubnd > i Then 'the number does NOT trail sentence; there is a following word
                        If CStr(strArray.Item(i + 1)) = "degree" Then
                            tempTotal = CStr(Math.Cos(Math.PI * CDbl(wword) / 180))
                            cut3to1trig(strArray, tempTotal, ubnd, i)
                        ElseIf CStr(strArray.Item(i + 1)) = "radian" Then
                            tempTotal = CStr(Math.Cos(CDbl(wword)))
                            If Math.Abs(CDbl(tempTotal)) < Math.Pow(10, -10) Then tempTotal = "0"
                            cut3to1trig(strArray, tempTotal, ubnd, i)
                        Else
                            tempTotal = CStr(Math.Cos(Math.PI * CDbl(wword) / 180))
                            cut2to1trig(strArray, tempTotal, ubnd, i)
                            wComment &= "Used degrees for trigonometry.  "
                        End If
                    Else 'the number trails the sentence; there is no following word
                        tempTotal = CStr(Math.Cos(Math.PI * CDbl(wword) / 180))
                        cut2to1trig(strArray, tempTotal, ubnd, i)
                        wComment &= "Used degrees for trigonometry.  "
                    End If

                ElseIf prevStr = "tangent" Then 'this checks for a preceding tangent.
                    If ubnd > i Then 'the number does NOT trail sentence; there is a following word
                        If CStr(strArray.Item(i + 1)) = "degree" Then
                            tempTotal = CStr(Math.Tan(Math.PI * CDbl(wword) / 180))
                            cut3to1trig(strArray, tempTotal, ubnd, i)
                        ElseIf CStr(strArray.Item(i + 1)) = "radian" Then
                            tempTotal = CStr(Math.Tan(CDbl(wword)))
                            cut3to1trig(strArray, tempTotal, ubnd, i)
                        Else
                            tempTotal = CStr(Math.Tan(Math.PI * CDbl(wword) / 180))
                            cut2to1trig(strArray, tempTotal, ubnd, i)
                            wComment &= "Used degrees for trigonometry.  "
                        End If
                        If Math.Abs(CDbl(tempTotal)) > 1.0E+12 Then wComment &= "The merely huge (rather than infinite) resulting tangent is due to my ""pi"" being a mere 15 digits.  "
                    Else 'the number trails the sentence; there is no following word
                        tempTotal = CStr(Math.Tan(Math.PI * CDbl(wword) / 180))
                        cut2to1trig(strArray, tempTotal, ubnd, i)
                        wComment &= "Used degrees for trigonometry.  "
                        If Math.Abs(CDbl(tempTotal)) > 1.0E+12 Then wComment &= "The merely huge (rather than infinite) resulting tangent is due to my ""pi"" being a mere 15 digits.  "
                    End If

                End If

            End If

            prevStr = wword

            i += 1
            '$$$$$ SAFETY $$$$$$$$$$
            If MI.WhileMax > MI.Max Then Exit Do
            MI.WhileMax += 1
            '$$$$$$$$$$$$$$$$$$$$$$$
        Loop

        '-----------------------------------------------------------------------
        'Look for successive operators and allocate the proper sequencing. (minus times two | two times 2 | two by 2.5)
        '-----------------------------------------------------------------------
        ubnd = strArray.Count - 1
        If ubnd > 0 Then prevStr = strArray.Item(i - 1).ToString
        i = 2
        Do While i <= ubnd
            wword = strArray.Item(i).ToString
            prevStr = strArray.Item(i - 1).ToString

            If wword = "by" And IsNumeric(prevStr) Then 'term by number
                If strArray.Item(i - 2).ToString = "times" Then 'ARRAY: multiplier by product
                    strArray.Item(i) = "times"
                    strArray.RemoveAt(i - 2)
                    ubnd -= 1
                    i += 1
                ElseIf strArray.Item(i - 2).ToString = "divide" Then 'ARRAY: dividend by divisor
                    strArray.Item(i) = "divide"
                    strArray.RemoveAt(i - 2)
                    ubnd -= 1
                    i += 1
                End If
            ElseIf wword = "to" And IsNumeric(prevStr) Then 'term to number (plus)
                If strArray.Item(i - 2).ToString = "plus" Then 'ARRAY: addend to sum
                    strArray.Item(i) = "plus"
                    strArray.RemoveAt(i - 2)
                    ubnd -= 1
                    i += 1
                End If
            ElseIf wword = "from" And IsNumeric(prevStr) Then 'term from number (minus)
                If strArray.Item(i - 2).ToString = "minus" Then 'ARRAY: subtrahend from minuend
                    'requires inversion of second and third element, for noncommutative operator.
                    strArray.Item(i) = "minus"
                    strArray.Item(i - 2) = strArray.Item(i + 1)
                    strArray.Item(i + 1) = strArray.Item(i - 1)
                    strArray.Item(i - 1) = strArray.Item(i - 2)
                    strArray.RemoveAt(i - 2)
                    ubnd -= 1
                    i += 1
                End If
            ElseIf wword = "from" And prevStr = "minus" AndAlso IsNumeric(strArray.Item(i - 2).ToString) Then 'more than two numbers in a row seperated by "minuses"
                strArray.Item(i) = strArray.Item(i - 2)
                strArray.Item(i - 2) = strArray.Item(i + 1)
                strArray.RemoveAt(i + 1)
                ubnd -= 1
                i += 1
            End If

            i += 1
            '$$$$$ SAFETY $$$$$$$$$$
            If MI.WhileMax > MI.Max Then Exit Do
            MI.WhileMax += 1
            '$$$$$$$$$$$$$$$$$$$$$$$
        Loop

        '-----------------------------------------------------------------------
        'Look for consecutive numbers used as verbs.
        '-----------------------------------------------------------------------
        ubnd = strArray.Count - 1
        i = 2
        Do While i <= ubnd
            If IsNumeric(strArray.Item(i).ToString) Then
                If strArray.Item(i - 1).ToString = "from" Then
                    If IsNumeric(strArray.Item(i - 2).ToString) Then
                        strArray.Item(i - 1) = strArray.Item(i)
                        strArray.Item(i) = strArray.Item(i - 2)
                        strArray.Item(i - 2) = strArray.Item(i - 1)
                        strArray.Item(i - 1) = "minus"
                    End If
                ElseIf strArray.Item(i - 1).ToString = "by" AndAlso IsNumeric(strArray.Item(i - 2).ToString) Then
                    strArray.Item(i - 1) = "times"
                End If
            End If

            i += 1
            '$$$$$ SAFETY $$$$$$$$$$
            If MI.WhileMax > MI.Max Then Exit Do
            MI.WhileMax += 1
            '$$$$$$$$$$$$$$$$$$$$$$$
        Loop

        '-----------------------------------------------------------------------
        'Remove any extraneous words from the array.
        '-----------------------------------------------------------------------
        ubnd = strArray.Count - 1
        i = 0
        Do While i <= ubnd
            If Util.LikeAny(strArray.Item(i).ToString, _
                "and", _
                "by", _
                "cbrt", _
                "cosine", _
                "degree", _
                "from", _
                "ln", _
                "log", _
                "point", _
                "radian", _
                "sine", _
                "sqrt", _
               "tangent", _
               "timesPrior", _
               "timesFrac", _
               "to") Then
                wComment &= "Removed extraneous """ & strArray.Item(i).ToString & ".""  "
                strArray.RemoveAt(i)
                ubnd -= 1
                i -= 1
            End If

            i += 1
            '$$$$$ SAFETY $$$$$$$$$$
            If MI.WhileMax > MI.Max Then Exit Do
            MI.WhileMax += 1
            '$$$$$$$$$$$$$$$$$$$$$$$
        Loop

        '-----------------------------------------------------------------------
        'Remove unused numbers (not adjacent to operators) adjacent other numbers (5 10 by 10), and doubled operators.
        '-----------------------------------------------------------------------
        ubnd = strArray.Count - 1
        If ubnd > 0 Then
            i = 1
            Do While i <= ubnd
                If IsNumeric(strArray.Item(i).ToString) AndAlso IsNumeric(strArray.Item(i - 1).ToString) Then
                    wComment &= "Removed extraneous """ & strArray.Item(i).ToString & ".""  "
                    strArray.RemoveAt(i)
                    ubnd -= 1
                    i -= 1
                ElseIf IsOperator(strArray.Item(i).ToString) AndAlso IsOperator(strArray.Item(i - 1).ToString) Then
                    'remove the second of two adjacent operators
                    wComment &= "Removed extraneous """ & strArray.Item(i).ToString & ".""  "
                    strArray.RemoveAt(i)
                    ubnd -= 1
                    i -= 1
                End If

                i += 1
                '$$$$$ SAFETY $$$$$$$$$$
                If MI.WhileMax > MI.Max Then Exit Do
                MI.WhileMax += 1
                '$$$$$$$$$$$$$$$$$$$$$$$
            Loop
        End If

        '-----------------------------------------------------------------------
        'Remove operator-words at start.
        '-----------------------------------------------------------------------
        Do While IsOperator(strArray.Item(0).ToString)
            wComment &= "Removed extraneous """ & strArray.Item(0).ToString & ".""  "
            strArray.RemoveAt(0)

            '$$$$$ SAFETY $$$$$$$$$$
            If MI.WhileMax > MI.Max Then Exit Do
            MI.WhileMax += 1
            '$$$$$$$$$$$$$$$$$$$$$$$
        Loop

        '-----------------------------------------------------------------------
        'Solve the math from left to right.
        '-----------------------------------------------------------------------
        wAnswer = "I can tell you that "
        Dim success As Boolean = False
        Dim mathPart1 As Double = 0
        Dim mathPart2 As Double = 0
        prevStr = ""

        ubnd = strArray.Count - 1

        For i = 0 To ubnd
            wword = strArray.Item(i).ToString

            'add the number or operator to the growing equation
            If IsNumeric(wword) Then
                wAnswer &= MathUtil.StdNumbDisp(CDbl(wword)) & ", "
            Else
                wAnswer &= wword & " "
            End If

            'solve the math sequentially
            If IsNumeric(wword) Then

                If wword = "9639201649" Then 'easter egg for a user who asked what infinity plus one was
                    wAnswer = "I am still working on inifinite concepts, so check back with me in a few . . ."
                    GoTo answerprep

                ElseIf prevStr = "" Then 'the first number (i.e. the beginning of the equation)
                    mathPart1 = CDbl(wword)
                Else 'any numbers after the first
                    mathPart2 = CDbl(wword)

                    'solve the problem
                    Select Case prevStr
                        Case "minus"
                            mathPart1 -= mathPart2
                        Case "plus"
                            mathPart1 += mathPart2
                        Case "times"
                            mathPart1 *= mathPart2
                        Case "divide"
                            If mathPart2 = 0 Then 'check for divide-by-zero error
                                wAnswer = "Hey! You cannot divide by zero!  That gives biggie-huge or something."
                                GoTo answerprep
                            End If
                            mathPart1 /= mathPart2
                        Case "percent"
                            mathPart1 = mathPart1 / 100 * mathPart2
                        Case "power"
                            mathPart1 = mathPart1 ^ mathPart2
                            If Double.IsNaN(mathPart1) Then
                                wAnswer = "[], you are asking for something funky that just don't work."
                                GoTo answerprep
                            End If
                    End Select

                    success = True
                End If

            End If

            prevStr = wword

            '$$$$$ SAFETY $$$$$$$$$$
            If MI.ForMax > MI.Max Then Exit For
            MI.ForMax += 1
            '$$$$$$$$$$$$$$$$$$$$$$$
        Next i

        'Append the answer elements.
        If success = True Then
            'Normalize "divide", "percent" and "power".
            wAnswer = Replace(wAnswer, "divide", "divided by")
            wAnswer = Replace(wAnswer, "percent", "percent of")
            wAnswer = Replace(wAnswer, "power", "to the power of")

            If Double.IsInfinity(mathPart1) Then
                wAnswer &= " exceeds the range for double precision 64-bit variables, which reaches 10 to the power of 308, either positive or negative."
                GoTo answerprep
            End If
            wAnswer &= "is equal to " & MathUtil.StdNumbDisp(mathPart1)
        Else
            'revert to the incomplete array
            If tempTotal <> "" Then
                If Double.IsInfinity(CDbl(tempTotal)) Then
                    wAnswer = "The answer exceeds the range for double precision 64-bit variables, which reaches 10 to the power of 308, either positive or negative."
                    GoTo answerprep
                End If
                wAnswer = "Perhaps the answer is equal to " & MathUtil.StdNumbDisp(CDbl(tempTotal))
            Else
                wAnswer = ""
            End If
        End If

        'Add the comment.
        If wAnswer <> "" AndAlso wComment <> "" Then
            wAnswer &= vbCrLf & "     Note: " & wComment
        End If

answerprep:
        Return wAnswer

errortrap:
        'Not enough terms for a math problem.
        Return ""
    End Function

#End Region ' CalcResp

End Class
