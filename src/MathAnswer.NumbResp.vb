Option Compare Text
Option Explicit On
Option Strict On
Imports System
Imports System.Data
Imports System.Math
Imports System.Collections
Imports System.Text.RegularExpressions

Partial Public Class MathAnswer

#Region "Numeric Responses"

    ''' <summary>
    ''' Each pass below rewrites mlist in place, with i as its last index. After a RemoveAt the pass
    ''' lowers i and steps j back, so the item that slid into the freed slot gets tested. Returns ""
    ''' when no usable tokens remain. Returns "Math Error" for a negative log, ln or square root,
    ''' division by zero, a NaN power or an infinite result. Otherwise returns the result formatted
    ''' by MathUtil.StdNumbDisp.
    ''' </summary>
    Private Shared Function NumbResp(ByVal Sentence As String) As String

        'This function takes a sentence starting with a numerical expression and provides a resolved numerical response.

        Dim rslt As String

        Dim mlist As New ArrayList

        Dim myword As String
        Dim myword2 As String
        Dim lastword As String
        Dim flag As String
        Dim i As Integer
        Dim j As Integer

        Dim myTaskAct As String
        myTaskAct = ""

        Sentence = Trim(Sentence)

        'Parse through the words

        'It excludes word numbers here

        myword = Util.Word1WP(Sentence)
        ' Each word becomes one list item: numbers and operator words as they are, anything else
        ' as "place". The placeholder keeps unrelated words between numbers, so the digit join
        ' below does not fuse "5 apples 3" into "53".
        While myword <> ""

            If IsNumeric(myword) Then
                mlist.Add(myword)
            ElseIf IsOperator(myword) Then
                mlist.Add(myword)
            Else
                mlist.Add("place")
            End If

            Sentence = Util.FragAft(Sentence, " ")
            myword = Util.Word1WP(Sentence)

            ' Every loop in this function counts on the shared MI.WhileMax, and nothing here
            ' resets it. Once it passes MI.Max, each later loop stops after its first pass. The
            ' For loops use MI.ForMax the same way.
            If MI.WhileMax > MI.Max Then
                Exit While
            Else
                MI.WhileMax += 1
            End If
        End While

        'remove leading generics (not numbers or operators) 
        i = mlist.Count - 1
        j = 0
        ' Keeping these words lets a sentence open with a function, as in "sqrt 16", or a sign, as
        ' in "minus 3".
        Do Until j > i

            If IsNumeric(mlist(j).ToString) Then Exit Do
            If Util.LikeAny(mlist(j).ToString, "cbrt", "cosine", "divide", "ln", "log", "minus", "plus", "point", "sine", "sqrt", "tangent", "times") Then Exit Do

            mlist.RemoveAt(j)
            i = i - 1
            j = j - 1
            j = j + 1

            If MI.WhileMax > MI.Max Then
                Exit Do
            Else
                MI.WhileMax += 1
            End If
        Loop

        'Remove trailing generics (not numbers or operators, except maybe degrees or radians)
        i = mlist.Count - 1
        ' Walk backwards so RemoveAt never shifts an unvisited item. A trailing "degree" or
        ' "radian" stays for the trig pass.
        For j = i To 0 Step -1
            If IsNumeric(mlist(j)) Then Exit For
            If Util.LikeAny(mlist(j).ToString, "degree", "radian") Then Exit For

            mlist.RemoveAt(j)
            If MI.ForMax > MI.Max Then
                Exit For
            Else
                MI.ForMax += 1
            End If
        Next

        'Merge the similiar words in digit form
        flag = ""
        lastword = ""
        i = mlist.Count - 1
        j = 0
        Do Until j > i
            myword = mlist(j).ToString

            ' Whole numbers of one or two characters that follow one another are joined as text,
            ' so "4 5" becomes "45". Because lastword keeps the joined value, "1 2 3" becomes
            ' "123". A "place", a fraction or any longer number ends the run.
            If IsNumeric(myword) AndAlso Math.Round(CDbl(myword)) = CDbl(myword) AndAlso Len(myword) <= 2 Then

                If lastword <> "" Then

                    lastword = lastword & myword
                    mlist(j - 1) = lastword
                    flag = lastword
                    mlist.RemoveAt(j)
                    i = i - 1 'Don't process it again
                    j = j - 1
                Else
                    lastword = myword
                End If

            Else
                lastword = ""
            End If

            j = j + 1

            If MI.WhileMax > MI.Max Then
                Exit Do
            Else
                MI.WhileMax += 1
            End If
        Loop

        'Merge ones and zeros together ten = 1, 0 becomes 10
        'Multply two numbers together when the second number ends in zero
        i = mlist.Count - 1
        j = 0
        Do Until j > i
            myword = mlist(j).ToString
            If IsNumeric(myword) And j < i Then
                myword = mlist(j + 1).ToString
                If IsNumeric(myword) Then
                    ' The next number counts as a multiplier when its text matches one of these
                    ' through Util.LikeAny or starts with a decimal point. So "3 100" becomes
                    ' "300" and "5 .5" becomes "2.5". Pi.ToString is the Double text of
                    ' System.Math.Pi.
                    If Util.LikeAny(myword, "12.00", "13.00", "100", "144.00", "1000", "1000000", "1000000000", "1000000000000", Pi.ToString) Or myword(0) = "." Then
                        myword = CStr(CDbl(mlist(j).ToString) * CDbl(myword))
                        flag = myword
                        mlist(j + 1) = myword


                        ' The product sits in j + 1, so removing j leaves it at j, and j then
                        ' moves past it. Each number joins at most one multiplier per pass, so "2
                        ' 100 1000" gives "200 1000".
                        mlist.RemoveAt(j) 'remove the one
                        i = i - 1 'Don't process it again
                    End If
                End If
            End If

            j = j + 1

            If MI.WhileMax > MI.Max Then
                Exit Do
            Else
                MI.WhileMax += 1
            End If
        Loop

        'Add two same size numbers together
        i = mlist.Count - 1
        j = 0
        Do Until j > i
            myword = mlist(j).ToString
            If IsNumeric(myword) And j < i Then
                myword = mlist(j + 1).ToString()
                If IsNumeric(myword) Then
                    If myword.Length < mlist(j).ToString.Length Then
                        If mlist(j).ToString.Length > 2 Then
                            myword = CStr(CDbl(mlist(j).ToString) + CDbl(myword))
                            flag = myword
                            mlist(j + 1) = myword
                            mlist.RemoveAt(j)
                            i = i - 1
                            j = j - 1
                        End If
                    End If
                End If
            End If

            j = j + 1


            If MI.WhileMax > MI.Max Then
                Exit Do
            Else
                MI.WhileMax += 1
            End If
        Loop


        'Remove the place word
        i = mlist.Count - 1
        j = 0
        Do Until j > i
            myword = mlist(j).ToString

            ' The placeholders are only needed to separate numbers during the merges above, so
            ' they go before the "and" handling.
            If myword = "place" Then
                mlist.RemoveAt(j)
                i = i - 1 'Don't process it again
                j = j - 1
            End If
            j = j + 1

            If MI.WhileMax > MI.Max Then
                Exit Do
            Else
                MI.WhileMax += 1
            End If
        Loop


        ' No usable tokens remain, so the caller gets an empty string rather than an answer.
        If mlist.Count = 0 Then
            'Return an error  or try something else
            rslt = ""
            Return rslt
        End If


        i = mlist.Count - 1

        If i > 0 Then
            j = 1 'Used to avoid operators as the first item
            'Remove a string of and
            Do Until j > i
                myword = mlist(j).ToString
                lastword = mlist(j - 1).ToString

                If myword = "and" AndAlso lastword = "and" Then
                    mlist.RemoveAt(j)
                    i = i - 1 'Don't process it again
                    j = j - 1
                    myTaskAct = myTaskAct & "Removed extraneous ""and.""  "
                End If
                j = j + 1


                If MI.WhileMax > MI.Max Then
                    Exit Do
                Else
                    MI.WhileMax += 1
                End If
            Loop
        End If

        'Add two number together separated by and
        i = mlist.Count - 1
        j = 0
        Do Until j > i
            myword = mlist(j).ToString
            ' "j + 1 < i" guarantees that j + 2 exists. A number, "and", number is summed, so "100
            ' and 5" gives "105".
            If IsNumeric(myword) And j + 1 < i Then
                myword2 = mlist(j + 1).ToString
                If myword2 = "and" Then
                    If IsNumeric(mlist(j + 2).ToString) Then
                        myword = CStr(CDbl(myword) + CDbl(mlist(j + 2).ToString))
                        flag = myword
                        ' The sum is written into j + 2 before the two removals shift it down to
                        ' j. Stepping j back re-tests it, so "1 and 2 and 3" adds up to 6.
                        mlist(j + 2) = myword 'do overwrite number below
                        mlist.RemoveAt(j + 1)
                        mlist.RemoveAt(j)
                        i = i - 2 'Don't process it again
                        j = j - 1
                    End If
                End If
            End If
            j = j + 1

            If MI.WhileMax > MI.Max Then
                Exit Do
            Else
                MI.WhileMax += 1
            End If
        Loop

        'Merge two number together when there is the word point between them
        'Handles what numbers can have decimal points in front of them, for example 10.23 , 2.6
        'Does not evaluate something like 0.6.23
        i = mlist.Count - 1
        j = 0
        lastword = ""
        Do Until j > i
            myword = mlist(j).ToString

            ' Needs a number, "point" and a number, with j at least 2 so j - 2 exists, so "10
            ' point 23" becomes "10.23". Both halves lose a ".00" ending first, so "2.00 point 6"
            ' becomes "2.6".
            If IsNumeric(myword) And lastword = "point" And j >= 2 Then
                If IsNumeric(mlist(j - 2).ToString) Then
                    myword2 = mlist(j - 2).ToString
                    If myword(0) = "." Then
                        myword = myword.Remove(0, 1)
                    End If

                    ' A fractional part of "0.5" loses its "0." and becomes "5", so "2 point 0.5"
                    ' gives "2.5".
                    If myword Like "0.*" Then 'Eliminate a leading zero
                        myword = myword.Remove(0, 2)
                    End If

                    If myword Like "*.00" Then 'Eliminate a trailing zeros
                        myword = Microsoft.VisualBasic.Left(myword, myword.Length - 3)
                    End If

                    If mlist(j - 2).ToString Like "*.00" Then
                        myword2 = Microsoft.VisualBasic.Left(myword2, myword2.Length - 3)
                    End If

                    flag = myword2 & "." & myword

                    mlist(j - 2) = flag

                    mlist.RemoveAt(j)
                    mlist.RemoveAt(j - 1)
                    i = i - 2 'Don't process it again
                    ' Stepping back two lands j + 1 on the item right after the merged number.
                    j = j - 2

                End If 'If IsNumeric(mlist(j - 2).ToString) Then
            End If 'If IsNumeric(myword) And lastword = "point" Then
            lastword = myword
            j = j + 1

            If MI.WhileMax > MI.Max Then
                Exit Do
            Else
                MI.WhileMax += 1
            End If
        Loop

        'Merge two number together when there is the word point between them
        'Handles what numbers can have decimal points in front of them, for example .65
        'Does not evaluate something like 0.6.23
        i = mlist.Count - 1
        j = 0
        lastword = ""
        Do Until j > i
            myword = mlist(j).ToString

            ' This runs after the pass above, so only a "point" with no number in front remains,
            ' and "point 65" becomes ".65" in the slot of "point". lastword is "point" only from
            ' the second item on, so j - 1 always exists.
            If IsNumeric(myword) And lastword = "point" Then

                If myword(0) = "." Then
                    myword = myword.Remove(0, 1)
                End If

                If myword Like "*.00" Then
                    myword = Microsoft.VisualBasic.Left(myword, myword.Length - 3)
                End If

                flag = "." & myword

                mlist(j - 1) = flag

                mlist.RemoveAt(j)
                i = i - 1 'Don't process it again
                j = j - 1

            End If
            lastword = myword
            j = j + 1

            If MI.WhileMax > MI.Max Then
                Exit Do
            Else
                MI.WhileMax += 1
            End If
        Loop

        'Merge minus to create negative numbers
        i = mlist.Count - 1
        lastword = ""
        j = 0
        Do Until j > i
            myword = mlist(j).ToString
            ' "minus" becomes a sign at the start of the list or after an operator, so "times
            ' minus 3" becomes "times -3". AndAlso checks i > j before j + 1 is read.
            If myword = "minus" Then
                If IsOperator(lastword) AndAlso i > j AndAlso IsNumeric(mlist(j + 1)) Then
                    flag = CStr(CDbl(mlist(j + 1)) * -1)
                    mlist(j + 1) = flag
                    mlist.RemoveAt(j)
                    i = i - 1
                    j = j - 1
                ElseIf lastword = "" AndAlso i > j AndAlso IsNumeric(mlist(j + 1)) Then
                    flag = CStr(CDbl(mlist(j + 1)) * -1)
                    mlist(j + 1) = flag
                    mlist.RemoveAt(j)
                    i = i - 1
                    j = j - 1
                ElseIf lastword = "minus" AndAlso i > j AndAlso mlist(j + 1).ToString = "minus" Then
                    mlist.RemoveAt(j + 1)
                    mlist.RemoveAt(j)
                    i = i - 2
                    j = j - 1
                End If
            End If
            lastword = myword
            j = j + 1

            If MI.WhileMax > MI.Max Then
                Exit Do
            Else
                MI.WhileMax += 1
            End If
        Loop

        'Merge power to create a number to a power, sort of lost on this one...
        i = mlist.Count - 1
        j = 0
        Do Until j > i
            myword = CStr(mlist(j))
            If myword = "power" Then
                If CStr(mlist(j - 1)) = "10" AndAlso j > i Then
                    myword2 = CStr(mlist(j + 1))
                    If IsNumeric(myword2) Then
                        If Math.Round(CDbl(myword2)) = CDbl(myword2) Then
                            flag = CStr(10 ^ CDbl(myword2))
                            mlist(j + 1) = flag
                            mlist.RemoveAt(j)
                            mlist.RemoveAt(j - 1)
                            i = i - 2
                            j = j - 1
                        End If 'If Math.Round(CDbl(myword2)) = CDbl(myword2) Then
                    End If 'If IsNumeric(myword2) Then
                End If 'If CStr(mlist(j - 1)) = "10" Then
            End If 'If myword = "power" Then
            lastword = myword
            j = j + 1

            If MI.WhileMax > MI.Max Then
                Exit Do
            Else
                MI.WhileMax += 1
            End If
        Loop

        'Actually do times
        Dim timesVal As String
        Dim flagState As String
        timesVal = ""
        flagState = ""
        i = mlist.Count - 1
        j = 0
        Do Until j > i
            If IsNumeric(mlist(j).ToString) Then
                'Form a group that is multiplied together
                If flagState = "timesFrac" Then
                    flag = CStr(CDbl(timesVal) * CDbl(mlist(j)))
                    mlist(j - 2) = flag
                    mlist.RemoveAt(j)
                    mlist.RemoveAt(j - 1)
                    timesVal = ""
                    flagState = ""
                    i = i - 2
                    j = j - 2
                Else
                    timesVal = mlist(j).ToString
                End If

            ElseIf mlist(j).ToString = "timesFrac" Then
                If Not timesVal = "" Then
                    flagState = "timesFrac"
                End If
            End If

            j = j + 1

            If MI.WhileMax > MI.Max Then
                Exit Do
            Else
                MI.WhileMax += 1
            End If
        Loop

        'Actually do fractions with times and the thing immediatley before
        timesVal = ""
        flagState = ""
        i = mlist.Count - 1
        j = 0
        Do Until j > i
            If IsNumeric(mlist(j).ToString) Then
                If flagState = "found" Then
                    flag = CStr(CDbl(timesVal) * CDbl(mlist(j)))
                    mlist(j - 2) = flag
                    mlist.RemoveAt(j)
                    mlist.RemoveAt(j - 1)
                    timesVal = ""
                    flagState = ""
                    i = i - 2
                    j = j - 2
                Else
                    timesVal = mlist(j).ToString
                End If
            ElseIf mlist(j).ToString = "timesPrior" Then
                If Not timesVal = "" Then
                    flagState = "found"
                End If
            End If
            j = j + 1

            If MI.WhileMax > MI.Max Then
                Exit Do
            Else
                MI.WhileMax += 1
            End If
        Loop

        'Handles logs and natural logarithms
        i = mlist.Count - 1
        j = 0
        lastword = ""
        Do Until j > i
            myword = CStr(mlist(j))
            If IsNumeric(myword) Then

                ' Only the word directly before a number is applied, and the result takes the
                ' function word's slot. A negative input gives "Math Error". Zero passes this
                ' check, and Math.Log10 returns negative infinity.
                If lastword = "log" Then
                    'You requested to take the log (the base ten is taken unless you mention natural log or base e)
                    If CDbl(myword) < 0 Then
                        flag = "Math Error"
                        rslt = flag
                        Return rslt
                    End If
                    myTaskAct = myTaskAct & "My logarithms are base ten unless you specify ""natural log"" or ""base e log"" or ""ln""  "
                    flag = CStr(Math.Log10(CDbl(myword)))
                    mlist(j - 1) = flag
                    mlist.RemoveAt(j)
                    i = i - 1 'Don't process it again
                    j = j - 1
                ElseIf lastword = "ln" Then

                    If CDbl(myword) < 0 Then
                        flag = "Math Error"
                        rslt = flag
                        Return rslt
                    End If

                    flag = CStr(Math.Log(CDbl(myword)))
                    mlist(j - 1) = flag
                    mlist.RemoveAt(j)
                    i = i - 1 'Don't process it again
                    j = j - 1
                End If
            End If
            lastword = myword
            j = j + 1

            If MI.WhileMax > MI.Max Then
                Exit Do
            Else
                MI.WhileMax += 1
            End If
        Loop


        'Handles the square root and the cubed root
        i = mlist.Count - 1
        j = 0
        lastword = ""
        Do Until j > i
            myword = CStr(mlist(j))
            If IsNumeric(myword) Then
                If lastword = "sqrt" Then
                    'You requested to take the square root
                    If CDbl(myword) < 0 Then
                        flag = "Math Error"
                        rslt = flag
                        Return rslt
                    End If
                    flag = CStr(System.Math.Sqrt(CDbl(myword)))
                    mlist(j - 1) = flag
                    mlist.RemoveAt(j)
                    i = i - 1 'Don't process it again
                    j = j - 1

                ElseIf lastword = "cbrt" Then
                    'You requested to take the cube root
                    flag = CStr(System.Math.Pow(CDbl(myword), 0.333333333333))
                    mlist(j - 1) = flag
                    mlist.RemoveAt(j)
                    i = i - 1 'Don't process it again
                    j = j - 1
                End If
            End If

            lastword = myword
            j = j + 1

            If MI.WhileMax > MI.Max Then
                Exit Do
            Else
                MI.WhileMax += 1
            End If
        Loop


        'Handles sin and cos one and tan
        i = mlist.Count - 1
        j = 0
        lastword = ""
        Do Until j > i
            myword = CStr(mlist(j))
            If IsNumeric(myword) Then
                ' i > j makes sure j + 1 exists before looking for a unit word. With no unit, or
                ' at the end of the list, degrees are used, so "sine 30" gives sin(pi * 30 / 180),
                ' about 0.5.
                If lastword = "sine" AndAlso i > j Then
                    If CStr(mlist(j + 1)) = "degree" Then
                        flag = CStr(Math.Sin(Math.PI * CDbl(myword) / 180))
                        cut3to1trig(mlist, flag, i, j)
                    ElseIf CStr(mlist(j + 1)) = "radian" Then
                        flag = CStr(Math.Sin(CDbl(myword)))
                        cut3to1trig(mlist, flag, i, j)
                    Else
                        'special case where it returns to 2 number sin rule, because someone forgot to specify degrees or radians (ie., backwards compatibility)
                        flag = CStr(Math.Sin(Math.PI * CDbl(myword) / 180))
                        cut2to1trig(mlist, flag, i, j)
                        myTaskAct = myTaskAct & "Used degrees for trigonometry.  "
                    End If

                ElseIf lastword = "sine" Then
                    flag = CStr(Math.Sin((Math.PI * CDbl(myword)) / 180))
                    cut2to1trig(mlist, flag, i, j)
                    myTaskAct = myTaskAct & "Used degrees for trigonometry.  "

                ElseIf lastword = "cosine" AndAlso i > j Then
                    If CStr(mlist(j + 1)) = "degree" Then
                        flag = CStr(Math.Cos(Math.PI * CDbl(myword) / 180))
                        cut3to1trig(mlist, flag, i, j)
                    ElseIf CStr(mlist(j + 1)) = "radian" Then
                        flag = CStr(Math.Cos(CDbl(myword)))
                        ' Radian cosine values under 1e-10 are shown as 0, since a typed pi / 2
                        ' such as 1.5707963267949 gives a tiny nonzero value.
                        If Math.Abs(CDbl(flag)) < (10 ^ (-10)) Then
                            flag = "0"
                        End If
                        cut3to1trig(mlist, flag, i, j)
                    Else
                        'special case where it returns to 2 number cos rule, because someone forgot to specify degrees or radians (ie., backwards compatibility)
                        flag = CStr(Math.Cos(Math.PI * CDbl(myword) / 180))
                        cut2to1trig(mlist, flag, i, j)
                        myTaskAct = myTaskAct & "Used degrees for trigonometry.  "
                    End If

                ElseIf lastword = "cosine" Then
                    flag = CStr(Math.Cos((Math.PI * CDbl(myword)) / 180))
                    cut2to1trig(mlist, flag, i, j)
                    myTaskAct = myTaskAct & "Used degrees for trigonometry.  "

                ElseIf lastword = "tangent" AndAlso i > j Then
                    If CStr(mlist(j + 1)) = "degree" Then
                        flag = CStr(Math.Tan(Math.PI * CDbl(myword) / 180))
                        cut3to1trig(mlist, flag, i, j)
                    ElseIf CStr(mlist(j + 1)) = "radian" Then
                        flag = CStr(Math.Tan(CDbl(myword)))
                        cut3to1trig(mlist, flag, i, j)
                    Else
                        'special case where it returns to 2 number tan rule, because someone forgot to specify degrees or radians (ie., backwards compatibility)
                        flag = CStr(Math.Tan(Math.PI * CDbl(myword) / 180))
                        cut2to1trig(mlist, flag, i, j)
                        myTaskAct = myTaskAct & "Used degrees for trigonometry.  "
                    End If
                    ' Above 1e12 only a note is added; tan of 90 degrees comes out near 1.6e16
                    ' rather than infinity.
                    If Math.Abs(CDbl(flag)) > 10 ^ 12 Then myTaskAct = myTaskAct & "The merely huge (rather than infinite) resulting tangent is due to my ""pi"" being a mere 15 digits.  "

                ElseIf lastword = "tangent" Then
                    flag = CStr(Math.Tan((Math.PI * CDbl(myword)) / 180))
                    cut2to1trig(mlist, flag, i, j)
                    myTaskAct = myTaskAct & "Used degrees for trigonometry.  "
                    If Math.Abs(CDbl(flag)) > 10 ^ 12 Then myTaskAct = myTaskAct & "The merely huge (rather than infinite) resulting tangent is due to my ""pi"" being a mere 15 digits.  "

                End If
            End If

            lastword = myword
            j = j + 1

            If MI.WhileMax > MI.Max Then
                Exit Do
            Else
                MI.WhileMax += 1
            End If
        Loop

        Dim reverseword As String
        i = mlist.Count - 1
        If i > 0 Then
            reverseword = mlist(j - 1).ToString
        End If
        ' j starts at 2 because each rule reads mlist(j - 2).
        j = 2 'Used to avoid operators as the first item
        Do Until j > i
            myword = mlist(j).ToString
            reverseword = mlist(j - 1).ToString

            'Handles "some number by some number" into N * N
            If myword = "by" And IsNumeric(reverseword) Then
                ' "times 3 by 4" becomes "3 times 4" and "divide 8 by 2" becomes "8 divide 2": the
                ' operator replaces "by" and its old slot is removed.
                If mlist(j - 2).ToString = "times" Then
                    mlist(j) = "times"
                    mlist.RemoveAt(j - 2)
                    i = i - 1 'Don't process it again
                    j = j + 1
                ElseIf mlist(j - 2).ToString = "divide" Then
                    mlist(j) = "divide"
                    mlist.RemoveAt(j - 2)
                    i = i - 1 'Don't process it again
                    j = j + 1
                End If

                'Handles "some number to some number" into N + N
            ElseIf myword = "to" And IsNumeric(reverseword) Then
                If mlist(j - 2).ToString = "plus" Then
                    mlist(j) = "plus"
                    mlist.RemoveAt(j - 2)
                    i = i - 1 'Don't process it again
                    j = j + 1
                End If
                'Handles "some number from some number" into N - N
            ElseIf myword = "from" And IsNumeric(reverseword) Then
                If mlist(j - 2).ToString = "minus" Then
                    ' The assignments below rotate "minus 2 from 5" into "5 minus 2" once j - 2 is
                    ' removed.
                    mlist(j) = "minus"

                    mlist(j - 2) = mlist(j + 1)
                    mlist(j + 1) = mlist(j - 1)
                    mlist(j - 1) = mlist(j - 2)

                    mlist.RemoveAt(j - 2)
                    i = i - 1 'Don't process it again
                    j = j + 1
                End If
            ElseIf myword = "from" And (reverseword = "minus") AndAlso (IsNumeric(mlist(j - 2).ToString)) Then
                'take the previous number, the minus, and the next number and swap them
                mlist(j) = mlist(j - 2)
                ' With the line above, "3 minus from 10" becomes "10 minus 3".
                mlist(j - 2) = mlist(j + 1)
                mlist.RemoveAt(j + 1)
                i = i - 1 'Don't process it again
                j = j + 1
            End If 'if myword = "by" And if this is a number
            j = j + 1

            If MI.WhileMax > MI.Max Then
                Exit Do
            Else
                MI.WhileMax += 1
            End If
        Loop

        'change numbers from last to
        i = mlist.Count - 1
        j = 2 'Used to avoid operators as the first item
        Do Until j > i
            ' Without a leading "minus", "3 from 10" becomes "10 minus 3", and a leftover "4 by 5"
            ' becomes "4 times 5".
            If IsNumeric(mlist(j).ToString) Then

                'change numbers from last to
                If mlist(j - 1).ToString = "from" Then
                    If IsNumeric(mlist(j - 2).ToString) Then
                        mlist(j - 1) = mlist(j)
                        mlist(j) = mlist(j - 2)
                        mlist(j - 2) = mlist(j - 1)
                        mlist(j - 1) = "minus"
                    End If

                ElseIf (mlist(j - 1).ToString = "by") AndAlso (IsNumeric(mlist(j - 2).ToString)) Then
                    mlist(j - 1) = "times"
                End If 'number from

            End If
            j = j + 1

            If MI.WhileMax > MI.Max Then
                Exit Do
            Else
                MI.WhileMax += 1
            End If
        Loop

        'Remove extraneous words with generalities 
        i = mlist.Count - 1
        j = 0
        Do Until j > i
            myword = mlist(j).ToString
            ' Any of these words that survives to this point had nothing to act on, so it is
            ' dropped and noted in myTaskAct.
            If Util.LikeAny(myword, "and", "by", "cbrt", "cosine", "degree", "from", "ln", "log", "point", "radian", "sine", "sqrt", "tangent", "timesPrior", "timesFrac", "to") Then
                myTaskAct = myTaskAct & "Removed extraneous """ & mlist(j).ToString & ".""  "
                mlist.RemoveAt(j)
                i = i - 1 'Don't process it again
                j = j - 1
            End If
            j = j + 1

            If MI.WhileMax > MI.Max Then
                Exit Do
            Else
                MI.WhileMax += 1
            End If
        Loop

        'Remove extraneous words with generalities 
        i = mlist.Count - 1
        If i > 0 Then
            j = 1 'Used to avoid operators as the first item
            Do Until j > i
                myword = mlist(j).ToString
                reverseword = mlist(j - 1).ToString
                ' Two numbers side by side keep only the first, as do two operators side by side,
                ' so "5 7 plus 2" becomes "5 plus 2".
                If IsNumeric(myword) AndAlso IsNumeric(reverseword) Then
                    myTaskAct = myTaskAct & "Removed extraneous """ & mlist(j).ToString & ".""  "
                    mlist.RemoveAt(j)
                    i = i - 1 'Don't process it again
                    j = j - 1
                ElseIf IsOperator(myword) AndAlso (IsOperator(reverseword)) Then
                    myTaskAct = myTaskAct & "Removed extraneous """ & mlist(j).ToString & ".""  "
                    mlist.RemoveAt(j)
                    i = i - 1 'Don't process it again
                    j = j - 1
                End If
                j = j + 1

                If MI.WhileMax > MI.Max Then
                    Exit Do
                Else
                    MI.WhileMax += 1
                End If
            Loop
        End If


        If mlist.Count = 0 Then
            rslt = ""
            Return rslt
        End If

        Do Until Not IsOperator(mlist(0).ToString)
            myTaskAct = myTaskAct & "Removed extraneous """ & mlist(0).ToString & ".""  "
            mlist.RemoveAt(0)

            If MI.WhileMax > MI.Max Then
                Exit Do
            Else
                MI.WhileMax += 1
            End If
        Loop

        'Actually do math
        Dim result As Double 'Any number can be taken to any poewr so any result may be imaginary
        Dim w8 As Double
        Dim operatorword As String
        result = 0
        w8 = 0
        operatorword = ""
        i = mlist.Count - 1
        ' Evaluate strictly left to right with no precedence, so "2 plus 3 times 4" gives 20, not
        ' 14. operatorword is simply the previous token, so a number only changes result when the
        ' token before it is one of the names in the Select.
        For j = 0 To i
            myword = mlist(j).ToString
            If IsNumeric(myword) Then
                If myword = "9639201649" Then
                    flag = "Math Error"
                    rslt = flag
                    Return rslt
                End If

                If operatorword = "" Then
                    result = CDbl(myword)
                Else
                    w8 = CDbl(myword)
                    Select Case operatorword
                        Case "minus"
                            result -= w8
                        Case "plus"
                            result += w8
                        Case "times"
                            result *= w8
                        Case "divide"
                            If w8 = 0 Then
                                flag = "Math Error"
                                rslt = flag
                                Return rslt
                            End If
                            result /= w8
                        ' Percent scales the running result, so "50 percent 200" gives (50 / 100)
                        ' * 200 = 100.
                        Case "percent"
                            result = (result / 100) * w8
                        ' A negative base with a fractional exponent, such as -8 power 0.5, yields
                        ' NaN and is reported as a math error.
                        Case "power"
                            result = result ^ w8
                            If Double.IsNaN(result) Then
                                flag = "Math Error"
                                rslt = flag
                                Return rslt
                            End If
                    End Select
                End If
            End If


            operatorword = myword

            If MI.ForMax > MI.Max Then
                Exit For
            Else
                MI.ForMax += 1
            End If
        Next

        ' Overflow lands here; for example, 10 power 400 becomes infinity and returns "Math Error"
        ' instead of a number.
        If Double.IsInfinity(result) Then
            flag = "Math Error"
            rslt = flag

        Else
            rslt = MathUtil.StdNumbDisp(result)
        End If

        Return rslt

    End Function


#End Region


End Class
