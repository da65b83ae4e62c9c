' Answers date questions typed as plain text: how many days a month has, which date lies a stated
' span before or after now or a given date, how far a date is from today, and how many days
' separate two dates. DateAns does the work and DateAns1 wraps it so any exception becomes a
' message. ConvDates first rewrites month names, two-digit years, numeric dates and relative words
' such as tomorrow, next month or last Friday into tokens shaped month vv day vv year. ExtDates
' then pulls out up to two such tokens, GetDaySpan measures any stated span in days through
' MathAnswer, and IsBefore picks the direction. Option Compare Text makes every Like and string
' equality test here case-insensitive, and several steps assume the culture's short date uses
' slashes and ends in a four-digit year.
Option Compare Text
Option Strict Off
Option Explicit On


''' <summary>
''' Every member is Shared, including the two name arrays, so callers use the class without creating
''' an instance.
''' </summary>
Public Class EllaDateTime

#Region " Date and Time "
    ' Determine the Month etc

    Public Shared Function DateAns1(ByVal UI As String) As String

        ' Any exception from DateAns is caught here and returned as a readable message, for
        ' example a token DateTime.Parse cannot read or a span that pushes AddDays or AddSeconds
        ' outside the DateTime range.
        Try
            DateAns1 = DateAns(UI)
        Catch ex As Exception
            Return "A problem occurred processing dates (limited to January 1, 1 A.D. to December 31, 9999 A.D.)  The error message: " & vbCrLf & vbCrLf & ex.Message
        End Try

    End Function
    ''' <summary>
    ''' Returns one sentence answering UI, or an empty string when nothing is recognised. A
    ''' days-in-month answer wins outright. Otherwise the text is normalised and passed to
    ''' ConvDates, then split into a span in days (sAnsBef) and up to two dates (sDateAns). The
    ''' branches below choose the answer by which of these are present.
    ''' </summary>
    Public Shared Function DateAns(ByVal UI As String) As String

        Dim bIsBefore As Boolean
        Dim isNum As Boolean
        ' DateF is the date a span is measured from and DateT the date it leads to; in the
        ' two-date case DateF is the first date found in the text.
        Dim DateF As Date
        Dim DateT As Date
        Dim sDateAns As String
        Dim sNowDate As String

        Dim DateTime1 As System.DateTime
        Dim ts As System.TimeSpan
        ' sec starts as the span in days, is multiplied into seconds for fractional spans, and may
        ' then be divided into minutes for display.
        Dim sec As Decimal
        Dim ds As String
        Dim di As Integer

        Dim UIx As String

        ' UIx keeps the input as typed, because UI is rewritten below and the
        ' today/tomorrow/yesterday test near the end must see the original wording.
        UIx = UI

        sDateAns = ""
        Dim sAns As String
        Dim sAnsBef As String
        Dim sAnsAft As String
        Dim dAns As String

        sAns = ""


        dAns = ""
        ' DaysInMonth returns Nothing when a month is named but no length question is asked; VB
        ' compares Nothing as equal to "", so that case still falls through to date handling.
        dAns = DaysInMonth(UI)
        If dAns <> "" Then
            sAns = dAns
        Else

            ' These rewrites run before ConvDates so each phrase becomes one word it already
            ' handles; 'day after today' becomes 'tomorrow' here, before ConvDates could match the
            ' 'today' inside it.
            UI = Replace(UI, "day after yesterday", "today") ' just in case is typed that way
            UI = Replace(UI, "day before tomorrow", "today") ' just in case is typed that way
            UI = Replace(UI, "day after today", "tomorrow") ' just in case is typed that way

            UI = ConvDates(UI)


            ' GetDaySpan gives MathAnswer's conversion sentence, or "" when the text names no time
            ' unit; both sAnsBef and sAnsAft are derived from it.
            sAnsBef = GetDaySpan(UI)

            sAnsAft = sAnsBef & ""
            ' sAnsAft keeps the conversion sentence without its lead-in, to be shown ahead of the
            ' answer.
            sAnsAft = Replace(sAnsAft, "You can be sure that ", "")

            ' Commas are removed first so a figure such as 1,500 stays one word.
            sAnsBef = Replace(sAnsBef, ",", "") & ""


            ' The text after ' equal to ' is cut down with Util.Word1All, and CDec below needs
            ' what remains to be numeric; otherwise the exception reaches DateAns1.
            sAnsBef = Util.FragAftAll(sAnsBef, " equal to ") & ""

            sAnsBef = Util.Word1All(sAnsBef) & ""

            isNum = False
            ' No span at all becomes "0", which every later branch treats as no span.
            If sAnsBef = "" Then sAnsBef = "0"
            sec = CDec(sAnsBef)
            di = CInt(Util.Word1(sAnsBef))
            ' isNum is True only for a whole number of days: 3 passes, but a fraction such as 1.5
            ' from CDec can never equal the Integer from CInt, so fractional spans take the
            ' seconds-based branches.
            If sec = di Then
                isNum = True
            End If
            If isNum = True Then
                ' A whole span of exactly one day is zeroed, so it is handled as if no span were
                ' given.
                If sAnsBef = "1" Then
                    sAnsBef = "0"
                Else
                    If Not IsNumeric(sAnsBef) Then sAnsBef = "0"

                End If
            End If


            ' The conversion sentence is kept only when the input used a unit other than days;
            ' exactly 7 or 14 days are dropped as well. The two trailing spaces separate it from
            ' the answer that follows.
            If Util.LikeAnyStar(sAnsAft, New String() _
            {"seconds", "minutes", "hours", "week", "fortnight", "month", "year", "decade", "millenium"}) Then
                If Util.LikeAnyStar(sAnsAft, New String() {"equal to 7 days", "equal to 14 days"}) Then
                    sAnsAft = ""
                Else
                    sAnsAft = Trim(sAnsAft) & "  "
                End If
            Else
                sAnsAft = ""
            End If

            ' sDateAns is "", one slash-separated date, or two dates joined by 'ddd'; a day of 00
            ' marks an unknown day and a year of 0000 an unknown year.
            sDateAns = ExtDates(UI)

            If sDateAns = "" And sAnsBef = "" Then GoTo EndNow

            DateTime1 = System.DateTime.Now
            ' sNowDate is today's short date; its last five characters supply the year for dates
            ' typed without one.
            sNowDate = DateTime1.ToShortDateString

            ' IsBefore sees the text after ConvDates, so 'day before yesterday' has already become
            ' a date token and does not set the direction.
            bIsBefore = IsBefore(UI)

            ' The TimeSpan and both dates are reset to defaults before the branches decide which
            ' ones to fill.
            ts = Nothing
            ' ds closes every answer sentence.
            ds = "."
            DateF = Nothing
            DateT = Nothing


            ' Span but no date: the span is counted from the current moment.
            If sDateAns = "" Then
                If sAnsBef <> "0" Then

                    DateF = DateTime1
                    sAns = sAnsAft
                    ' Whole days move the date with AddDays and are shown as long dates; 10 with
                    ' 'ago' in the text gives the date 10 days before today.
                    If isNum = True Then
                        If sAnsBef = "" Then sAnsBef = "0"
                        If bIsBefore Then
                            DateT = DateF.AddDays(-CInt(sAnsBef))
                            ' The #,### format adds thousands separators, so 1500 reads 1,500.
                            sAnsBef = Format(CInt(sAnsBef), "#,###")
                            sAns = sAns & DateT.ToLongDateString() & ", is " & sAnsBef & " days before today, " & DateF.ToLongDateString() & ds
                        Else
                            DateT = DateF.AddDays(CInt(sAnsBef))
                            sAnsBef = Format(CInt(sAnsBef), "#,###")
                            sAns = sAns & DateT.ToLongDateString() & ", is " & sAnsBef & " days after today, " & DateF.ToLongDateString() & ds

                        End If

                    Else
                        ' Days become seconds so AddSeconds keeps the fraction. Spans of two days
                        ' or more are reported in days, with the count rounded by CInt, while the
                        ' shift still uses the exact seconds. Shorter spans are reported in
                        ' minutes with the time of day: 1.5 days is 129,600 seconds, under two
                        ' days, so it reads as 2,160 minutes.
                        sec = 86400 * sec

                        If bIsBefore Then
                            DateT = DateF.AddSeconds(-sec)
                            ' before
                            If (sec / 86400) >= 2 Then
                                sAnsBef = Format(CInt(sAnsBef), "#,###.##")

                                sAns = sAns & DateT.ToShortDateString() & ", is " & sAnsBef & " days before today, " & DateF.ToShortDateString() & " " & ds


                            Else

                                ' Seconds become minutes, shown with up to three decimals.
                                sec = sec / 60
                                sAnsBef = Format(sec, "0.###")
                                sAns = sAns & DateT.ToShortDateString() & ", " & DateT.ToLongTimeString() & ", is " & sAnsBef & " minutes before now, " & DateF.ToLongTimeString & " " & ds
                            End If
                        Else
                            ' Mirror of the branch above, moving forward instead of back.
                            DateT = DateF.AddSeconds(sec)
                            ' after

                            If (sec / 86400) >= 2 Then

                                sAnsBef = Format(CInt(sAnsBef), "#,###.##")


                                sAns = sAns & DateT.ToShortDateString() & ", is " & sAnsBef & " days after today, " & DateF.ToShortDateString() & " " & ds


                            Else

                                sec = sec / 60
                                sAnsBef = Format(sec, "0.###")
                                sAns = sAns & DateT.ToShortDateString() & ", " & DateT.ToLongTimeString() & ", is " & sAnsBef & " minutes after now, " & DateF.ToLongTimeString & " " & ds


                            End If

                        End If
                    End If


                End If
            End If
            ' A token with day 00, meaning only a month and maybe a year were given, is read as
            ' the first of the month.
            sDateAns = Replace(sDateAns, "/00/", "/01/") ' For AD 9
            ' A token with year 0000 takes the current year; Right(sNowDate, 5) is a slash plus
            ' four digits only when the short date pattern ends that way.
            sDateAns = Replace(sDateAns, "/0000", Right(sNowDate, 5)) & ""

            If sDateAns <> "" Then
                ' Single date: it is either shifted by the span or compared with today.
                If Not sDateAns Like "*ddd*" Then

                    ' DateTime.Parse reads the token with the current culture, and ConvDates
                    ' always builds month first, so only month-first cultures read it as intended;
                    ' a failed parse throws to DateAns1.
                    DateF = System.DateTime.Parse(sDateAns)

                    ' Span plus date: the same arithmetic as the no-date branch, but measured from
                    ' the given date and worded relative to it.
                    If sAnsBef <> "" And sAnsBef <> "0" Then

                        sAns = sAnsAft
                        If isNum = True Then
                            If sAnsBef = "" Then sAnsBef = "0"

                            If bIsBefore Then
                                DateT = DateF.AddDays(-CInt(sAnsBef))
                                sAnsBef = Format(CInt(sAnsBef), "#,###")
                                sAns = sAns & DateT.ToLongDateString() & " is " & sAnsBef & " days before " & DateF.ToLongDateString() & ds

                            Else
                                DateT = DateF.AddDays(CInt(sAnsBef))
                                sAnsBef = Format(CInt(sAnsBef), "#,###")
                                sAns = sAns & DateT.ToLongDateString() & ", is " & sAnsBef & " days after " & DateF.ToLongDateString() & ds


                            End If
                        Else
                            ' Fractional span measured from the given date, split at two days
                            ' between a day count and a minute count, as before.
                            sec = 86400 * sec


                            If bIsBefore Then
                                DateT = DateF.AddSeconds(-sec)
                                ' before
                                If (sec / 86400) >= 2 Then

                                    ' This branch formats with #,### without decimals; CInt has
                                    ' already rounded the count to a whole number.
                                    sAnsBef = Format(CInt(sAnsBef), "#,###")

                                    sAns = sAns & DateT.ToShortDateString() & ", is " & sAnsBef & " days before " & DateF.ToShortDateString() & " " & ds

                                Else

                                    sec = sec / 60
                                    sAnsBef = Format(sec, "0.###")
                                    sAns = sAns & DateT.ToShortDateString() & ", " & DateT.ToLongTimeString() & ", is " & sAnsBef & " minutes before " & DateF.ToLongTimeString & " " & ds

                                End If
                            Else
                                DateT = DateF.AddSeconds(sec)
                                ' after
                                If (sec / 86400) >= 2 Then

                                    sAnsBef = Format(CInt(sAnsBef), "#,###")

                                    sAns = sAns & DateT.ToShortDateString() & ", is " & sAnsBef & " days after " & DateF.ToShortDateString() & " " & ds


                                Else

                                    sec = sec / 60
                                    sAnsBef = Format(sec, "0.###")
                                    sAns = sAns & DateT.ToShortDateString() & ", " & DateT.ToLongTimeString() & ", is " & sAnsBef & " minutes after " & DateF.ToLongTimeString & " " & ds


                                End If
                            End If
                        End If

                    Else

                        ' No span: when the original wording mentions today, tomorrow or yesterday
                        ' but does not ask what day or date it is, the function returns an empty
                        ' answer.
                        If Util.LikeAnyStar(UIx, New String() _
                                   {"today", "tomorrow", "yesterday"}) Then


                            If Not Util.LikeAnyStar(UIx, New String() _
                            {"what is", "what day", "what date", "the day", "the date"}) Then
                                sAns = ""
                                GoTo EndNow
                            End If
                        End If
                        'Answer date
                        DateTime1 = System.DateTime.Parse(sNowDate)
                        ' DateTime1 is re-parsed from sNowDate so it falls at midnight, like
                        ' DateF. ts.Days counts whole days, truncated toward zero, and its sign
                        ' picks before or after.
                        ts = DateF.Subtract(DateTime1)
                        sAnsBef = Format(ts.Days, "#,###")
                        If ts.Days = 0 Or ts.Days = 0 Then
                            sAns = "Today is " & DateTime1.ToLongDateString & ds
                        ElseIf ts.Days < 0 Then
                            ' Format keeps the minus sign of a negative count, so it is stripped
                            ' before the text says 'before today'.
                            sAnsBef = Replace(sAnsBef, "-", "")
                            sAns = DateF.ToLongDateString & " is " & sAnsBef
                            sAns = sAns & " days before today, " & DateTime1.ToLongDateString & ds
                        Else
                            sAns = DateF.ToLongDateString & " is " & sAnsBef
                            sAns = sAns & " days after today, " & DateTime1.ToLongDateString & ds
                        End If

                    End If

                End If

                ' Two dates: ts is the second date minus the first, so a positive count means the
                ' first date comes earlier.
                If sDateAns Like "*ddd*" Then

                    Dim DateF2 As Date
                    ' The combined token is split at 'ddd' into the first and second dates, each
                    ' parsed like the single date above.
                    DateF = System.DateTime.Parse(Util.FragPriorAll(sDateAns, "ddd"))
                    DateF2 = System.DateTime.Parse(Util.FragAftAll(sDateAns, "ddd"))
                    ts = DateF2.Subtract(DateF)
                    sAnsBef = Format(ts.Days, "#,###")
                    If ts.Days = 0 Or ts.Days = 0 Then
                        sAns = DateF.ToLongDateString & " is the day" & ds
                    ElseIf ts.Days < 0 Then
                        sAnsBef = Replace(sAnsBef, "-", "")
                        ' A negative count means the second date is earlier, so the first is
                        ' reported as that many days after it.
                        sAns = DateF.ToLongDateString() & " is " & sAnsBef & " days after " & DateF2.ToLongDateString & ds

                    Else
                        sAns = DateF.ToLongDateString() & " is " & sAnsBef & " days before " & DateF2.ToLongDateString & ds

                    End If


                End If

            End If

            ' Only a standalone 1 is made singular: ' 11 days' and ',001 days' never contain the
            ' exact sequence ' 1 days'.
            sAns = Replace(sAns, " 1 days", " 1 day")

        End If  ' if is length of month

' Both jumps here arrive with sAns still empty.
EndNow:

        Return sAns

    End Function
    ''' <summary>
    ''' A two-digit year after an apostrophe becomes four digits: 21 to 99 become 1921 to 1999, and
    ''' 00 to 20 become 2000 to 2020, so '85 followed by a space becomes 1985. The trailing space in
    ''' every pattern stops longer numbers from matching, which means a year at the very end needs a
    ''' space appended, as ConvDates supplies.
    ''' </summary>
    Public Shared Function ConvertApostYear(ByVal UI As String) As String
        UI = Replace(UI, "'21 ", " 1921 ")
        UI = Replace(UI, "'22 ", " 1922 ")
        UI = Replace(UI, "'23 ", " 1923 ")
        UI = Replace(UI, "'24 ", " 1924 ")
        UI = Replace(UI, "'25 ", " 1925 ")
        UI = Replace(UI, "'26 ", " 1926 ")
        UI = Replace(UI, "'27 ", " 1927 ")
        UI = Replace(UI, "'28 ", " 1928 ")
        UI = Replace(UI, "'29 ", " 1929 ")
        UI = Replace(UI, "'30 ", " 1930 ")
        UI = Replace(UI, "'31 ", " 1931 ")
        UI = Replace(UI, "'32 ", " 1932 ")
        UI = Replace(UI, "'33 ", " 1933 ")
        UI = Replace(UI, "'34 ", " 1934 ")
        UI = Replace(UI, "'35 ", " 1935 ")
        UI = Replace(UI, "'36 ", " 1936 ")
        UI = Replace(UI, "'37 ", " 1937 ")
        UI = Replace(UI, "'38 ", " 1938 ")
        UI = Replace(UI, "'39 ", " 1939 ")
        UI = Replace(UI, "'40 ", " 1940 ")
        UI = Replace(UI, "'41 ", " 1941 ")
        UI = Replace(UI, "'42 ", " 1942 ")
        UI = Replace(UI, "'43 ", " 1943 ")
        UI = Replace(UI, "'44 ", " 1944 ")
        UI = Replace(UI, "'45 ", " 1945 ")
        UI = Replace(UI, "'46 ", " 1946 ")
        UI = Replace(UI, "'47 ", " 1947 ")
        UI = Replace(UI, "'48 ", " 1948 ")
        UI = Replace(UI, "'49 ", " 1949 ")
        UI = Replace(UI, "'50 ", " 1950 ")
        UI = Replace(UI, "'51 ", " 1951 ")
        UI = Replace(UI, "'52 ", " 1952 ")
        UI = Replace(UI, "'53 ", " 1953 ")
        UI = Replace(UI, "'54 ", " 1954 ")
        UI = Replace(UI, "'55 ", " 1955 ")
        UI = Replace(UI, "'56 ", " 1956 ")
        UI = Replace(UI, "'57 ", " 1957 ")
        UI = Replace(UI, "'58 ", " 1958 ")
        UI = Replace(UI, "'59 ", " 1959 ")
        UI = Replace(UI, "'60 ", " 1960 ")
        UI = Replace(UI, "'61 ", " 1961 ")
        UI = Replace(UI, "'62 ", " 1962 ")
        UI = Replace(UI, "'63 ", " 1963 ")
        UI = Replace(UI, "'64 ", " 1964 ")
        UI = Replace(UI, "'65 ", " 1965 ")
        UI = Replace(UI, "'66 ", " 1966 ")
        UI = Replace(UI, "'67 ", " 1967 ")
        UI = Replace(UI, "'68 ", " 1968 ")
        UI = Replace(UI, "'69 ", " 1969 ")
        UI = Replace(UI, "'70 ", " 1970 ")
        UI = Replace(UI, "'71 ", " 1971 ")
        UI = Replace(UI, "'72 ", " 1972 ")
        UI = Replace(UI, "'73 ", " 1973 ")
        UI = Replace(UI, "'74 ", " 1974 ")
        UI = Replace(UI, "'75 ", " 1975 ")
        UI = Replace(UI, "'76 ", " 1976 ")
        UI = Replace(UI, "'77 ", " 1977 ")
        UI = Replace(UI, "'78 ", " 1978 ")
        UI = Replace(UI, "'79 ", " 1979 ")
        UI = Replace(UI, "'80 ", " 1980 ")
        UI = Replace(UI, "'81 ", " 1981 ")
        UI = Replace(UI, "'82 ", " 1982 ")
        UI = Replace(UI, "'83 ", " 1983 ")
        UI = Replace(UI, "'84 ", " 1984 ")
        UI = Replace(UI, "'85 ", " 1985 ")
        UI = Replace(UI, "'86 ", " 1986 ")
        UI = Replace(UI, "'87 ", " 1987 ")
        UI = Replace(UI, "'88 ", " 1988 ")
        UI = Replace(UI, "'89 ", " 1989 ")
        UI = Replace(UI, "'90 ", " 1990 ")
        UI = Replace(UI, "'91 ", " 1991 ")
        UI = Replace(UI, "'92 ", " 1992 ")
        UI = Replace(UI, "'93 ", " 1993 ")
        UI = Replace(UI, "'94 ", " 1994 ")
        UI = Replace(UI, "'95 ", " 1995 ")
        UI = Replace(UI, "'96 ", " 1996 ")
        UI = Replace(UI, "'97 ", " 1997 ")
        UI = Replace(UI, "'98 ", " 1998 ")
        UI = Replace(UI, "'99 ", " 1999 ")
        UI = Replace(UI, "'00 ", " 2000 ")
        UI = Replace(UI, "'01 ", " 2001 ")
        UI = Replace(UI, "'02 ", " 2002 ")
        UI = Replace(UI, "'03 ", " 2003 ")
        UI = Replace(UI, "'04 ", " 2004 ")
        UI = Replace(UI, "'05 ", " 2005 ")
        UI = Replace(UI, "'06 ", " 2006 ")
        UI = Replace(UI, "'07 ", " 2007 ")
        UI = Replace(UI, "'08 ", " 2008 ")
        UI = Replace(UI, "'09 ", " 2009 ")
        UI = Replace(UI, "'10 ", " 2010 ")
        UI = Replace(UI, "'11 ", " 2011 ")
        UI = Replace(UI, "'12 ", " 2012 ")
        UI = Replace(UI, "'13 ", " 2013 ")
        UI = Replace(UI, "'14 ", " 2014 ")
        UI = Replace(UI, "'15 ", " 2015 ")
        UI = Replace(UI, "'16 ", " 2016 ")
        UI = Replace(UI, "'17 ", " 2017 ")
        UI = Replace(UI, "'18 ", " 2018 ")
        UI = Replace(UI, "'19 ", " 2019 ")
        UI = Replace(UI, "'20 ", " 2020 ")

        ' The leading space put in by each replacement can double an existing space; NoDblSpace
        ' collapses it.
        UI = Util.NoDblSpace(UI)

        Return UI

    End Function
    ''' <summary>
    ''' Uses the same two-digit split for years after a hyphen: 3-15-85 followed by a space becomes
    ''' 3-15-1985. The match is purely textual, so any hyphen followed by two digits and a space is
    ''' rewritten. A four-digit year never matches, because its first two digits are followed by
    ''' another digit rather than a space.
    ''' </summary>
    Public Shared Function ConvertHyphenYear(ByVal UI As String) As String
        UI = Replace(UI, "-21 ", "-1921 ")
        UI = Replace(UI, "-22 ", "-1922 ")
        UI = Replace(UI, "-23 ", "-1923 ")
        UI = Replace(UI, "-24 ", "-1924 ")
        UI = Replace(UI, "-25 ", "-1925 ")
        UI = Replace(UI, "-26 ", "-1926 ")
        UI = Replace(UI, "-27 ", "-1927 ")
        UI = Replace(UI, "-28 ", "-1928 ")
        UI = Replace(UI, "-29 ", "-1929 ")
        UI = Replace(UI, "-30 ", "-1930 ")
        UI = Replace(UI, "-31 ", "-1931 ")
        UI = Replace(UI, "-32 ", "-1932 ")
        UI = Replace(UI, "-33 ", "-1933 ")
        UI = Replace(UI, "-34 ", "-1934 ")
        UI = Replace(UI, "-35 ", "-1935 ")
        UI = Replace(UI, "-36 ", "-1936 ")
        UI = Replace(UI, "-37 ", "-1937 ")
        UI = Replace(UI, "-38 ", "-1938 ")
        UI = Replace(UI, "-39 ", "-1939 ")
        UI = Replace(UI, "-40 ", "-1940 ")
        UI = Replace(UI, "-41 ", "-1941 ")
        UI = Replace(UI, "-42 ", "-1942 ")
        UI = Replace(UI, "-43 ", "-1943 ")
        UI = Replace(UI, "-44 ", "-1944 ")
        UI = Replace(UI, "-45 ", "-1945 ")
        UI = Replace(UI, "-46 ", "-1946 ")
        UI = Replace(UI, "-47 ", "-1947 ")
        UI = Replace(UI, "-48 ", "-1948 ")
        UI = Replace(UI, "-49 ", "-1949 ")
        UI = Replace(UI, "-50 ", "-1950 ")
        UI = Replace(UI, "-51 ", "-1951 ")
        UI = Replace(UI, "-52 ", "-1952 ")
        UI = Replace(UI, "-53 ", "-1953 ")
        UI = Replace(UI, "-54 ", "-1954 ")
        UI = Replace(UI, "-55 ", "-1955 ")
        UI = Replace(UI, "-56 ", "-1956 ")
        UI = Replace(UI, "-57 ", "-1957 ")
        UI = Replace(UI, "-58 ", "-1958 ")
        UI = Replace(UI, "-59 ", "-1959 ")
        UI = Replace(UI, "-60 ", "-1960 ")
        UI = Replace(UI, "-61 ", "-1961 ")
        UI = Replace(UI, "-62 ", "-1962 ")
        UI = Replace(UI, "-63 ", "-1963 ")
        UI = Replace(UI, "-64 ", "-1964 ")
        UI = Replace(UI, "-65 ", "-1965 ")
        UI = Replace(UI, "-66 ", "-1966 ")
        UI = Replace(UI, "-67 ", "-1967 ")
        UI = Replace(UI, "-68 ", "-1968 ")
        UI = Replace(UI, "-69 ", "-1969 ")
        UI = Replace(UI, "-70 ", "-1970 ")
        UI = Replace(UI, "-71 ", "-1971 ")
        UI = Replace(UI, "-72 ", "-1972 ")
        UI = Replace(UI, "-73 ", "-1973 ")
        UI = Replace(UI, "-74 ", "-1974 ")
        UI = Replace(UI, "-75 ", "-1975 ")
        UI = Replace(UI, "-76 ", "-1976 ")
        UI = Replace(UI, "-77 ", "-1977 ")
        UI = Replace(UI, "-78 ", "-1978 ")
        UI = Replace(UI, "-79 ", "-1979 ")
        UI = Replace(UI, "-80 ", "-1980 ")
        UI = Replace(UI, "-81 ", "-1981 ")
        UI = Replace(UI, "-82 ", "-1982 ")
        UI = Replace(UI, "-83 ", "-1983 ")
        UI = Replace(UI, "-84 ", "-1984 ")
        UI = Replace(UI, "-85 ", "-1985 ")
        UI = Replace(UI, "-86 ", "-1986 ")
        UI = Replace(UI, "-87 ", "-1987 ")
        UI = Replace(UI, "-88 ", "-1988 ")
        UI = Replace(UI, "-89 ", "-1989 ")
        UI = Replace(UI, "-90 ", "-1990 ")
        UI = Replace(UI, "-91 ", "-1991 ")
        UI = Replace(UI, "-92 ", "-1992 ")
        UI = Replace(UI, "-93 ", "-1993 ")
        UI = Replace(UI, "-94 ", "-1994 ")
        UI = Replace(UI, "-95 ", "-1995 ")
        UI = Replace(UI, "-96 ", "-1996 ")
        UI = Replace(UI, "-97 ", "-1997 ")
        UI = Replace(UI, "-98 ", "-1998 ")
        UI = Replace(UI, "-99 ", "-1999 ")
        UI = Replace(UI, "-00 ", "-2000 ")
        UI = Replace(UI, "-01 ", "-2001 ")
        UI = Replace(UI, "-02 ", "-2002 ")
        UI = Replace(UI, "-03 ", "-2003 ")
        UI = Replace(UI, "-04 ", "-2004 ")
        UI = Replace(UI, "-05 ", "-2005 ")
        UI = Replace(UI, "-06 ", "-2006 ")
        UI = Replace(UI, "-07 ", "-2007 ")
        UI = Replace(UI, "-08 ", "-2008 ")
        UI = Replace(UI, "-09 ", "-2009 ")
        UI = Replace(UI, "-10 ", "-2010 ")
        UI = Replace(UI, "-11 ", "-2011 ")
        UI = Replace(UI, "-12 ", "-2012 ")
        UI = Replace(UI, "-13 ", "-2013 ")
        UI = Replace(UI, "-14 ", "-2014 ")
        UI = Replace(UI, "-15 ", "-2015 ")
        UI = Replace(UI, "-16 ", "-2016 ")
        UI = Replace(UI, "-17 ", "-2017 ")
        UI = Replace(UI, "-18 ", "-2018 ")
        UI = Replace(UI, "-19 ", "-2019 ")
        UI = Replace(UI, "-20 ", "-2020 ")

        Return UI

    End Function

    ''' <summary>
    ''' Maps an English weekday name to 1 for Sunday through 7 for Saturday, one more than the
    ''' DayOfWeek value. Without wildcards, Like is an exact, case-insensitive comparison here.
    ''' ConvDates uses only differences between these numbers, so the starting value does not affect
    ''' its offsets.
    ''' </summary>
    Public Shared Function ConvDay2Num(ByVal day As String) As Integer
        Dim NumAns As Integer

        day = Trim(day)
        If day Like "Sunday" Then
            NumAns = 1
        ElseIf day Like "Monday" Then
            NumAns = 2
        ElseIf day Like "Tuesday" Then
            NumAns = 3
        ElseIf day Like "Wednesday" Then
            NumAns = 4
        ElseIf day Like "Thursday" Then

            NumAns = 5
        ElseIf day Like "Friday" Then
            NumAns = 6
        ElseIf day Like "Saturday" Then
            NumAns = 7

        End If

        ' Any other text leaves NumAns at its default of 0.
        Return NumAns


    End Function

    ''' <summary>
    ''' Candidate weekday names passed to Util.LikeWhichStar in ConvDates; ConvDay2Num accepts
    ''' exactly these spellings.
    ''' </summary>
    Public Shared ArrDays() As String = {"Monday", "Tuesday", "Wednesday", "Thursday", "Friday", "Saturday", "Sunday"}
    ''' <summary>
    ''' Month names searched by DaysInMonth; the Select Case labels there must use the same
    ''' spellings.
    ''' </summary>
    Public Shared ArrMonths() As String = {"January", "February", "March", "April", "May", "June", "July", _
      "August", "September", "October", "November", "December"}

    Public Shared Function GetDaySpan(ByVal UI As String) As String
        ' Padding with spaces lets ' day ' and ' week ' match at either end of the text, while
        ' words such as today or Monday still do not count as the unit day.
        UI = " " & UI & " "

        If Util.LikeAnyStar(UI, New String() _
        {"nanosecond", "second", "minute", "hour", " day ", "days", " week ", "weeks", "fortnight", "month", "year", "decade", "millenium"}) Then
            ' The whole text is handed to MathAnswer.InternalConv with ' to days' appended;
            ' DateAns then reads the day figure out of the sentence it returns.
            GetDaySpan = MathAnswer.InternalConv(UI & " to days")
        Else
            GetDaySpan = ""
        End If

    End Function
    ''' <summary>
    ''' Applies the same unit test but asks for seconds and prefixes the result with a space. The
    ''' text is not padded here, so ' day ' and ' week ' match only inside the text, not at its
    ''' ends.
    ''' </summary>
    Public Shared Function GetSecSpan(ByVal UI As String) As String

        If Util.LikeAnyStar(UI, New String() _
        {"seconds", "minutes", "hours", " day ", "days", " week ", "weeks", "fortnight", "month", "year", "decade", "millenium"}) Then
            GetSecSpan = " " & MathAnswer.InternalConv(UI & " to seconds")
        Else
            GetSecSpan = ""
        End If

    End Function
    ''' <summary>
    ''' Rewrites UI so each recognised date becomes a token MMvvDDvvYYYY, with vv in place of the
    ''' slash, 00 for an unknown day and 0000 for an unknown year. It can also append up to two
    ''' dates taken from weekday phrases. Order matters throughout: punctuation and filler words go
    ''' first, then month names become MMnn codes, then relative month and year words become codes
    ''' or years. Tokens are merged next, and weekday phrases are resolved last, and only when fewer
    ''' than two dates were found.
    ''' </summary>
    Public Shared Function ConvDates(ByVal UI As String) As String

        UI = Util.EndWithOutPunc(UI)

        ' ConvertApostYear must run before apostrophes become spaces below, or '85 would lose its
        ' marker; the appended space lets a year at the very end match.
        UI = ConvertApostYear(UI & " ")

        ' Both forms become 'week' so the weekday patterns ending in ' week' further down can
        ' match.
        UI = Replace(UI, "week's", "week") ' It's this week's deal.
        UI = Replace(UI, "weeks", "week") ' It's this weeks deal.

        UI = Replace(UI, "'", " ")

        ' With commas gone, a month, day and year written with commas become plain consecutive
        ' tokens for the merge loop.
        UI = Replace(UI, ",", "")

        ' Slashes and backslashes become hyphens so numeric dates reach ConvertHyphenYear and the
        ' ##-##-#### patterns; the outer spaces added next let word replacements match at either
        ' end.
        UI = Replace(UI, "/", "-")
        UI = Replace(UI, "\", "-")
        UI = " " & Util.NoPunc(UI) & " "

        UI = Replace(UI, " a week from now ", " next week ")

        ' Filler words are dropped so day, month and year end up adjacent. ' day of ' goes before
        ' ' of ' so the word day is removed with it: 'the 15th day of March' reduces to '15th
        ' March'.
        UI = Replace(UI, " day in ", " ")
        UI = Replace(UI, " day of ", " ")
        UI = Replace(UI, " of ", " ")
        UI = Replace(UI, " in ", " ")
        UI = Replace(UI, " the ", " ")


        ' Full names, then abbreviations, become MM01 to MM12. The surrounding spaces stop matches
        ' inside longer words, and the MM prefix keeps the code from being read as a number later.
        UI = Replace(UI, " January ", " MM01 ")
        UI = Replace(UI, " February ", " MM02 ")
        UI = Replace(UI, " March ", " MM03 ")
        UI = Replace(UI, " April ", " MM04 ")
        UI = Replace(UI, " May ", " MM05 ")
        UI = Replace(UI, " June ", " MM06 ")
        UI = Replace(UI, " July ", " MM07 ")
        UI = Replace(UI, " August ", " MM08 ")
        UI = Replace(UI, " September ", " MM09 ")
        UI = Replace(UI, " October ", " MM10 ")
        UI = Replace(UI, " November ", " MM11 ")
        UI = Replace(UI, " December ", " MM12 ")

        UI = Replace(UI, " Jan ", " MM01 ")
        UI = Replace(UI, " Feb ", " MM02 ")
        UI = Replace(UI, " Febr ", " MM02 ")
        UI = Replace(UI, " Mar ", " MM03 ")
        UI = Replace(UI, " Apr ", " MM04 ")
        UI = Replace(UI, " May ", " MM05 ")
        UI = Replace(UI, " Jun ", " MM06 ")
        UI = Replace(UI, " Jul ", " MM07 ")
        UI = Replace(UI, " Aug ", " MM08 ")
        UI = Replace(UI, " Sep ", " MM09 ")
        UI = Replace(UI, " Sept ", " MM09 ")
        UI = Replace(UI, " Oct ", " MM10 ")
        UI = Replace(UI, " Nov ", " MM11 ")
        UI = Replace(UI, " Dec ", " MM12 ")

        ' Short weekday names are expanded so the later search against ArrDays finds full names.
        UI = Replace(UI, " Mon ", " Monday ")
        UI = Replace(UI, " Tue ", " Tuesday ")
        UI = Replace(UI, " Tues ", " Tuesday ")
        UI = Replace(UI, " Thu ", " Thursday ")
        UI = Replace(UI, " Thur ", " Thursday ")
        UI = Replace(UI, " Fri ", " Friday ")

        ' ConvertHyphenYear runs after slashes became hyphens, so two-digit years in numeric dates
        ' are widened to the four digits that the merge patterns and ExtDates require.
        UI = ConvertHyphenYear(UI)
        UI = MathUtil.ConvertASR(UI)


        UI = Util.NoDblSpace(UI)


        Dim Thing As String
        Dim Item1 As String

        Dim Dvv As Integer


        Dim aa As Integer
        Dim bb As Integer
        Dim TimeNow As Date
        Dim AltDate As Date

        Dim ThingDay As Integer

        TimeNow = Nothing

        TimeNow = System.DateTime.Now

        AltDate = Nothing

        Dim c As Integer

        ' Each relative month phrase becomes a month code followed by its year, so the merge loop
        ' builds a token with day 00, which DateAns reads as the first of the month. AddMonths
        ' handles the year change: next month in December gives MM01 with the following year.
        If UI Like "*this month*" Then
            UI = Replace(UI, "this month", "MM" & TimeNow.Month.ToString("00") & " " & TimeNow.Year.ToString)
        End If
        If UI Like "*next month*" Then
            AltDate = TimeNow.AddMonths(1)
            UI = Replace(UI, "next month", "MM" & AltDate.Month.ToString("00") & " " & AltDate.Year.ToString)
        End If
        If UI Like "*last month*" Then
            AltDate = TimeNow.AddMonths(-1)
            UI = Replace(UI, "last month", "MM" & AltDate.Month.ToString("00") & " " & AltDate.Year.ToString)
        End If
        If UI Like "*past month*" Then
            AltDate = TimeNow.AddMonths(-1)
            UI = Replace(UI, "past month", "MM" & AltDate.Month.ToString("00") & " " & AltDate.Year.ToString)
        End If
        If UI Like "*month after next*" Then
            AltDate = TimeNow.AddMonths(2)
            UI = Replace(UI, "month after next", "MM" & AltDate.Month.ToString("00") & " " & AltDate.Year.ToString)
        End If
        If UI Like "*month before last*" Then
            AltDate = TimeNow.AddMonths(-2)
            UI = Replace(UI, "month before last", "MM" & AltDate.Month.ToString("00") & " " & AltDate.Year.ToString)
        End If

        ' Relative years become a bare four-digit year, which forms a date only when a month code
        ' sits next to it.
        If UI Like "*this year*" Then
            UI = Replace(UI, "this year", TimeNow.Year.ToString)
        End If
        If UI Like "*next year*" Then
            UI = Replace(UI, "next year", TimeNow.AddYears(1).Year.ToString)
        End If
        If UI Like "*last year*" Then
            UI = Replace(UI, "last year", TimeNow.AddYears(-1).Year.ToString)
        End If
        If UI Like "*past year*" Then
            UI = Replace(UI, "past year", TimeNow.AddYears(-1).Year.ToString)
        End If

        ' These two phrases must be replaced before the per-token pass, which would otherwise see
        ' only tomorrow or yesterday. The slashes of the short date become vv, so the token is
        ' recognised later only if the culture's short date uses slashes.
        If UI Like "*day after tomorrow*" Then
            UI = Replace(UI, "day after tomorrow", Replace(TimeNow.AddDays(2).ToShortDateString, "/", "vv"))
        End If
        If UI Like "*day before yesterday*" Then
            UI = Replace(UI, "day before yesterday", Replace(TimeNow.AddDays(-2).ToShortDateString, "/", "vv"))
        End If

        Dim ArrNew As System.Collections.ArrayList
        ' Util.Parse splits the text into the token list that both passes below edit in place.
        ArrNew = Util.Parse(UI)
        Thing = ""
        For c = 0 To ArrNew.Count - 1
            Thing = ArrNew(c).ToString

            ' Month codes are skipped so MM03 is not reduced to a number; any other token is
            ' replaced only when MathUtil.extNum gives a numeric result.
            If Not Thing Like "MM##" Then
                Thing = MathUtil.extNum(Thing) ' No accents in months
                If IsNumeric(Thing) Then
                    ArrNew(c) = Thing
                End If
            End If
            ' The loop stops early once MI.ForMax passes MI.Max; MI.ForMax is incremented on every
            ' pass and is not reset in this method.
            If MI.ForMax > MI.Max Then
                Exit For
            End If
            MI.ForMax = MI.ForMax + 1
        Next


        Dim nextThing As String
        Dim nextnextThing As String

        Dim d As Integer

        ' d is the last valid index and drops whenever merged tokens are removed, so the While
        ' condition follows the shrinking list.
        d = ArrNew.Count - 1

        Dim Counter1 As Integer
        Item1 = ""
        Thing = ""
        nextThing = ""
        nextnextThing = ""
        Dvv = 0
        Counter1 = 0
        ' Each pass looks at one token and the two after it; Dvv counts the date tokens produced
        ' so far.
        While Counter1 <= d

            ' nextThing and nextnextThing stay "" near the end of the list, so the patterns below
            ' cannot match past the last token.
            Thing = ArrNew(Counter1).ToString
            nextThing = ""
            nextnextThing = ""
            If d > Counter1 Then
                nextThing = ArrNew(Counter1 + 1).ToString
            End If
            If d > Counter1 + 1 Then
                nextnextThing = ArrNew(Counter1 + 2).ToString
            End If

            ' Numeric dates with a four-digit year keep the order as typed and only change
            ' separators, so 3-15-1985 becomes 3vv15vv1985.
            If Thing Like "##-##-####" Then
                ArrNew(Counter1) = Replace(Thing, "-", "vv")
                Dvv = Dvv + 1
            ElseIf Thing Like "#-#-####" Then
                ArrNew(Counter1) = Replace(Thing, "-", "vv")
                Dvv = Dvv + 1
            ElseIf Thing Like "##-#-####" Then
                ArrNew(Counter1) = Replace(Thing, "-", "vv")
                Dvv = Dvv + 1
            ElseIf Thing Like "#-##-####" Then
                ArrNew(Counter1) = Replace(Thing, "-", "vv")
                Dvv = Dvv + 1
            ElseIf Thing Like "MM##" Then ' month year / year month
                If nextThing Like "#" Or nextThing Like "##" Then
                ElseIf nextThing Like "####" Then
                Else
                    GoTo DoItNow
                End If


                If nextThing Like "#" Or nextThing Like "##" Then
                    If nextnextThing Like "####" Then
                        ' MM03 15 YYYY becomes 03vv15vvYYYY. Both removals use index Counter1 + 1
                        ' because the first RemoveAt shifts the next token into that slot.
                        ArrNew(Counter1) = Right(Thing, 2) & "vv" & nextThing & "vv" & nextnextThing
                        Dvv = Dvv + 1
                        d = d - 2
                        ArrNew.RemoveAt(Counter1 + 1)
                        ArrNew.RemoveAt(Counter1 + 1)

                    Else
                        ArrNew(Counter1) = Right(Thing, 2) & "vv" & nextThing & "vv" & "0000"
                        Dvv = Dvv + 1
                        d = d - 1
                        ArrNew.RemoveAt(Counter1 + 1)
                    End If
                ElseIf nextThing Like "####" Then
                    ' MM03 YYYY becomes 03vv00vvYYYY.
                    ArrNew(Counter1) = Right(Thing, 2) & "vv" & "00" & "vv" & nextThing
                    Dvv = Dvv + 1
                    d = d - 1
                    ArrNew.RemoveAt(Counter1 + 1)
                End If
                GoTo NoDblSpace

' A month with no day or year beside it still becomes a token, with both parts unknown.
DoItNow:
                ArrNew(Counter1) = Right(Thing, 2) & "vv" & "00" & "vv" & "0000"
                Dvv = Dvv + 1
NoDblSpace:

            ElseIf Thing Like "####" Then
                ' Year first: YYYY MM03 15 becomes 03vv15vvYYYY, and YYYY MM03 becomes
                ' 03vv00vvYYYY.
                If nextThing Like "MM##" And (nextnextThing Like "#" Or nextnextThing Like "##") Then
                    ArrNew(Counter1) = Right(nextThing, 2) & "vv" & nextnextThing & "vv" & Thing
                    Dvv = Dvv + 1
                    d = d - 2
                    ArrNew.RemoveAt(Counter1 + 1)
                    ArrNew.RemoveAt(Counter1 + 1)
                ElseIf nextThing Like "MM##" Then
                    ArrNew(Counter1) = Right(nextThing, 2) & "vv" & "00" & "vv" & Thing
                    Dvv = Dvv + 1
                    d = d - 1
                    ArrNew.RemoveAt(Counter1 + 1)
                End If
            ElseIf Thing Like "#" Or Thing Like "##" Then
                ' Day first: 15 MM03 YYYY becomes 03vv15vvYYYY, and 15 MM03 alone becomes
                ' 03vv15vv0000, whose year DateAns fills in later.
                If nextThing Like "MM##" And nextnextThing Like "####" Then
                    ArrNew(Counter1) = Right(nextThing, 2) & "vv" & Thing & "vv" & nextnextThing
                    Dvv = Dvv + 1
                    d = d - 2
                    ArrNew.RemoveAt(Counter1 + 1)
                    ArrNew.RemoveAt(Counter1 + 1)
                ElseIf nextThing Like "MM##" Then
                    ArrNew(Counter1) = Right(nextThing, 2) & "vv" & Thing & "vv" & "0000"
                    Dvv = Dvv + 1
                    d = d - 1
                    ArrNew.RemoveAt(Counter1 + 1)
                End If

            ElseIf Thing Like "today" Then
                ' A single relative day word becomes the matching short date, with slashes swapped
                ' for vv.
                ArrNew(Counter1) = Replace(TimeNow.ToShortDateString, "/", "vv")
                Dvv = Dvv + 1
            ElseIf Thing Like "tomorrow" Then
                AltDate = TimeNow.AddDays(1)
                ArrNew(Counter1) = Replace(AltDate.ToShortDateString, "/", "vv")
                Dvv = Dvv + 1
            ElseIf Thing Like "yesterday" Then
                AltDate = TimeNow.AddDays(-1)
                ArrNew(Counter1) = Replace(AltDate.ToShortDateString, "/", "vv")
                Dvv = Dvv + 1
            End If

            Counter1 = Counter1 + 1

            ' This loop has the same early stop, using MI.WhileMax against MI.Max.
            If MI.WhileMax > MI.Max Then
                Exit While
            End If
            MI.WhileMax = MI.WhileMax + 1

        End While


        ' Util.Concat rebuilds the text from the edited tokens.
        UI = Util.Concat(ArrNew)

        ' Two dates are already all ExtDates will take, so weekday phrases are left alone.
        If Dvv >= 2 Then
            ConvDates = UI ' Replaces months with numbers
            Exit Function


        ElseIf Dvv = 0 Or Dvv = 1 Then
            ' With fewer than two dates, a weekday name is searched for; without one the text is
            ' returned as it stands.
            Thing = Util.LikeWhichStar(UI, ArrDays)


            If Thing = "" Then
                ConvDates = UI ' Replaces months with numbers

                Exit Function

            End If

            Dim DateBefore As Date
            Dim DateAfter As Date


            ' DateBefore takes the first weekday phrase resolved and DateAfter the second. A slot
            ' still equal to TimeNow counts as unused, so an offset of zero, such as the bare name
            ' of today, leaves its slot empty and adds no date.
            DateBefore = TimeNow
            DateAfter = TimeNow
            ' Day name detected and no digits.  Convert day to digits


            ' Convert day to Day Num

            ThingDay = ConvDay2Num(TimeNow.DayOfWeek.ToString())


            ' ThingDay is today's number (1 for Sunday to 7 for Saturday) and bb the named day's.
            ' Each block runs twice so up to two phrases of its kind are handled, and it removes
            ' the phrase it resolves. 'last X' and 'past X' give an offset from -7 to -1: on a
            ' Wednesday (4), last Monday (2) is 2 - 4 = -2 days, last Friday (6) is 6 - 4 - 7 =
            ' -5, and last Wednesday is -7.
            For aa = 0 To 1

                Thing = Util.LikeWhichStar(UI, ArrDays)


                If Thing <> "" Then

                    bb = ConvDay2Num(Thing)
                    Item1 = Util.LikeWhichStar(UI, New String() {"last " & Thing, "past " & Thing})

                    If Item1 <> "" Then
                        UI = Replace(UI, Item1, "")
                        UI = Util.NoDblSpace(UI)
                        If DateBefore = TimeNow Then ' Last X
                            If ThingDay = bb Then
                                DateBefore = TimeNow.AddDays(-7)
                            End If
                            If ThingDay < bb Then
                                DateBefore = TimeNow.AddDays(bb - ThingDay - 7) ' Another negative added
                            End If
                            If ThingDay > bb Then
                                DateBefore = TimeNow.AddDays(bb - ThingDay) ' Another negative added

                            End If
                        ElseIf DateAfter = TimeNow Then
                            If ThingDay = bb Then
                                DateAfter = TimeNow.AddDays(-7)
                            End If
                            If ThingDay < bb Then
                                DateAfter = TimeNow.AddDays(bb - ThingDay - 7)
                            End If
                            If ThingDay > bb Then
                                DateAfter = TimeNow.AddDays(bb - ThingDay) ' Another negative added
                            End If
                        End If


                    End If
                End If
            Next
            ' 'next X' and 'this coming X' give +1 to +7: on a Wednesday, next Friday is 6 - 4 = 2
            ' days, next Monday is 2 - 4 + 7 = 5, and next Wednesday is 7.
            For aa = 0 To 1

                Thing = Util.LikeWhichStar(UI, ArrDays)

                If Thing <> "" Then
                    bb = ConvDay2Num(Thing)
                    Item1 = Util.LikeWhichStar(UI, New String() {"next " & Thing, "this coming " & Thing})


                    If Item1 <> "" Then

                        UI = Replace(UI, Item1, "")
                        UI = Util.NoDblSpace(UI)
                        If DateBefore = TimeNow Then ' Last X
                            If ThingDay = bb Then
                                DateBefore = TimeNow.AddDays(7)
                            End If
                            If ThingDay < bb Then
                                DateBefore = TimeNow.AddDays(bb - ThingDay)
                            End If ' Another negative added
                            If ThingDay > bb Then
                                DateBefore = TimeNow.AddDays(bb - ThingDay + 7) ' Another negative added
                            End If
                        ElseIf DateAfter = TimeNow Then
                            If ThingDay = bb Then
                                DateAfter = TimeNow.AddDays(7)
                            End If
                            If ThingDay < bb Then
                                DateAfter = TimeNow.AddDays(bb - ThingDay)
                            End If
                            If ThingDay > bb Then
                                DateAfter = TimeNow.AddDays(bb - ThingDay + 7) ' Another negative added
                            End If
                        End If
                    End If
                End If
            Next

            ' 'X week' gives +8 to +14, since plural and possessive forms were reduced to week
            ' earlier: on a Wednesday, Friday week is 6 - 4 + 7 = 9 days and Monday week is 2 - 4
            ' + 14 = 12.
            For aa = 0 To 1

                Thing = Util.LikeWhichStar(UI, ArrDays)
                If Thing <> "" Then
                    bb = ConvDay2Num(Thing)
                    Item1 = Util.LikeWhichStar(UI, New String() {Thing & " week"})
                    If Item1 <> "" Then

                        UI = Replace(UI, Item1, "")
                        UI = Util.NoDblSpace(UI)
                        If DateBefore = TimeNow Then ' Last X
                            If ThingDay = bb Then
                                DateBefore = TimeNow.AddDays(14)
                            End If
                            If ThingDay < bb Then
                                DateBefore = TimeNow.AddDays(bb - ThingDay + 7)
                            End If
                            If ThingDay > bb Then
                                DateBefore = TimeNow.AddDays(bb - ThingDay + 14) ' Another negative added
                            End If
                        ElseIf DateAfter = TimeNow Then
                            If ThingDay = bb Then
                                DateAfter = TimeNow.AddDays(14)
                            End If
                            If ThingDay < bb Then
                                DateAfter = TimeNow.AddDays(bb - ThingDay + 7)
                            End If
                            If ThingDay > bb Then
                                DateAfter = TimeNow.AddDays(bb - ThingDay + 14) ' Another negative added
                            End If

                        End If
                    End If
                End If

            Next
            ' 'X last week' and 'X this past week' pick the day in the previous Sunday-to-Saturday
            ' week: bb - 7 - ThingDay, so on a Wednesday, Friday last week is -5 and Monday last
            ' week is -9.
            For aa = 0 To 1

                Thing = Util.LikeWhichStar(UI, ArrDays)
                If Thing <> "" Then
                    bb = ConvDay2Num(Thing)
                    Item1 = Util.LikeWhichStar(UI, New String() {Thing & " last week", Thing & " this past week"})

                    If Item1 <> "" Then

                        UI = Replace(UI, Item1, "")
                        UI = Util.NoDblSpace(UI)
                        If DateBefore = TimeNow Then ' Last X

                            DateBefore = TimeNow.AddDays(bb - 7 - ThingDay)


                        ElseIf DateAfter = TimeNow Then
                            DateAfter = TimeNow.AddDays(bb - 7 - ThingDay)

                        End If
                    End If
                End If

            Next

            ' 'X next week' and its variants pick the day in the following Sunday-to-Saturday
            ' week: 7 - ThingDay + bb, so on a Wednesday, Monday next week is 5 and Saturday next
            ' week is 10.
            For aa = 0 To 1

                Thing = Util.LikeWhichStar(UI, ArrDays)

                If Thing <> "" Then
                    bb = ConvDay2Num(Thing)
                    Item1 = Util.LikeWhichStar(UI, New String() {Thing & " next week", Thing & " following week", Thing & " coming week"})
                    If Item1 <> "" Then

                        UI = Replace(UI, Item1, "")
                        UI = Util.NoDblSpace(UI)
                        If DateBefore = TimeNow Then

                            DateBefore = TimeNow.AddDays(7 - ThingDay + bb)

                        ElseIf DateAfter = TimeNow Then


                            DateAfter = TimeNow.AddDays(7 - ThingDay + bb)


                        End If
                    End If
                End If

            Next

            ' 'X this week' and 'this week X' stay in the current Sunday-to-Saturday week, so the
            ' offset runs from -6 to +6 and can fall in the past.
            For aa = 0 To 1

                Thing = Util.LikeWhichStar(UI, ArrDays)

                If Thing <> "" Then
                    bb = ConvDay2Num(Thing)
                    Item1 = Util.LikeWhichStar(UI, New String() {Thing & " this week", "this week " & Thing})
                    If Item1 <> "" Then

                        UI = Replace(UI, Item1, "")
                        UI = Util.NoDblSpace(UI)
                        If DateBefore = TimeNow Then

                            DateBefore = TimeNow.AddDays(bb - ThingDay)

                        ElseIf DateAfter = TimeNow Then

                            DateAfter = TimeNow.AddDays(bb - ThingDay)


                        End If
                    End If
                End If

            Next


            ' Handles any 'this coming X' still present with the same rule as next X.
            For aa = 0 To 1

                Thing = Util.LikeWhichStar(UI, ArrDays)

                If Thing <> "" Then
                    bb = ConvDay2Num(Thing)
                    Item1 = Util.LikeWhichStar(UI, New String() {"this coming " & Thing})

                    If Item1 <> "" Then

                        ' Only the day name is removed here, along with every other occurrence of
                        ' it, so the words this coming stay in the text.
                        UI = Replace(UI, Thing, "")
                        UI = Util.NoDblSpace(UI)
                        If DateBefore = TimeNow Then

                            If ThingDay = bb Then

                                DateBefore = TimeNow.AddDays(7)

                            End If

                            If ThingDay < bb Then

                                DateBefore = TimeNow.AddDays(bb - ThingDay)

                            End If

                            If ThingDay > bb Then

                                DateBefore = TimeNow.AddDays(bb - ThingDay + 7)

                            End If


                        ElseIf DateAfter = TimeNow Then

                            If ThingDay = bb Then

                                DateAfter = TimeNow.AddDays(7)

                            End If

                            If ThingDay < bb Then

                                DateAfter = TimeNow.AddDays(bb - ThingDay)

                            End If

                            If ThingDay > bb Then

                                DateAfter = TimeNow.AddDays(bb - ThingDay + 7)

                            End If

                        End If
                    End If
                End If

            Next


            ' Any bare day name still left is taken within the current week, as with 'this week';
            ' the phrase blocks above have to run first or this one would claim their day names.
            For aa = 0 To 1

                Thing = Util.LikeWhichStar(UI, ArrDays)

                If Thing <> "" Then
                    bb = ConvDay2Num(Thing)
                    UI = Replace(UI, Thing, "")
                    UI = Util.NoDblSpace(UI)
                    If DateBefore = TimeNow Then

                        DateBefore = TimeNow.AddDays(bb - ThingDay)

                    ElseIf DateAfter = TimeNow Then

                        DateAfter = TimeNow.AddDays(bb - ThingDay)


                    End If
                End If

            Next


            ' Resolved dates are appended as vv tokens for ExtDates. The second is added only
            ' while fewer than two dates exist, so one typed date plus one weekday phrase gives
            ' exactly two.
            If DateBefore <> TimeNow Then
                UI = UI & " " & Replace(DateBefore.ToShortDateString, "/", "vv")
                Dvv = Dvv + 1
            End If

            If Dvv < 2 Then
                If DateAfter <> TimeNow Then
                    UI = UI & " " & Replace(DateAfter.ToShortDateString, "/", "vv")

                End If
            End If


        End If

        ConvDates = UI
        Exit Function
    End Function
    ''' <summary>
    ''' Collects the first two tokens that end in vv and four digits, joins them with 'ddd', stops
    ''' at a third, and turns vv back into slashes. For example, 03vv15vv0000 and 04vv01vvYYYY give
    ''' 03/15/0000ddd04/01/YYYY. Returns "" when no token qualifies.
    ''' </summary>
    Public Shared Function ExtDates(ByVal UI As String) As String
        Dim a As Integer
        Dim d As Integer
        Dim DatesNow As System.Collections.ArrayList
        DatesNow = Util.Parse(UI)
        Dim Thing As String
        Dim Date1 As String
        d = DatesNow.Count - 1


        Thing = ""
        Date1 = ""
        ' a starts at its default of 0, and the loop also stops on the MI.WhileMax limit.
        While a <= d


            Thing = DatesNow(a).ToString
            ' A token counts only if it ends with vv and a four-digit year, so a short date
            ' without a four-digit year is ignored.
            If Thing Like "*vv####" Then
                If Date1 = "" Then
                    Date1 = Thing
                ElseIf Not Date1 Like "*ddd*" Then
                    Date1 = Date1 & "ddd" & Thing
                Else
                    Exit While

                End If

            End If
            a = a + 1
            If MI.WhileMax > MI.Max Then
                Exit While
            End If
            MI.WhileMax = MI.WhileMax + 1
        End While


        ' Slashes are restored only after scanning, so the 'ddd' join and the vv test never see
        ' them.
        Date1 = Replace(Date1, "vv", "/") & ""

        Return Date1

    End Function
    ''' <summary>
    ''' True when the text contains before, prior, ago or previous. Padding lets ' prior ' and ' ago
    ''' ' match at either end, while before and previous match anywhere, even inside longer words.
    ''' </summary>
    Public Shared Function IsBefore(ByVal sent As String) As Boolean
        sent = " " & sent & " "

        If Util.LikeAnyStar(sent, New String() _
        {"before", " prior ", " ago ", "previous"}) Then
            IsBefore = True
        Else
            IsBefore = False
        End If

    End Function

    ''' <summary>
    ''' Answers how long a month is, but only when the text also asks a length question; the month
    ''' is the one Util.LikeWhichStar finds among ArrMonths. With no month it returns ""; with a
    ''' month but no matching question nothing is assigned, so it returns Nothing.
    ''' </summary>
    Public Shared Function DaysInMonth(ByVal UI As String) As String
        Dim MonthNow As String
        MonthNow = Util.LikeWhichStar(UI, ArrMonths)


        If MonthNow <> "" Then
            ' Some phrases include the month name itself, so they match only when worded around
            ' the same month that was found.
            If Util.LikeAnyStar(UI, New String() {"number of days in", "how many days in", "how many days are in", _
                "days does " & MonthNow & " have", "how long is " & MonthNow, "length of " & MonthNow}) Then

                ' Every ArrMonths entry falls into one of the first three cases.
                Select Case MonthNow
                    Case "February"
                        DaysInMonth = "February has 28 days, except in leap years when it has 29 days.  Leap years are any year divisible by four, except centenary years not divisible by 400.  2000, 2004 are 2008 are leap years.  "

                    Case "January", "March", "May", "July", "August", "October", "December"
                        DaysInMonth = MonthNow & " always has 31 days.  "

                    Case "April", "June", "September", "November"
                        DaysInMonth = MonthNow & " always has 30 days.  "

                    Case Else
                        DaysInMonth = ""


                End Select


            End If
        Else


            Return ""

        End If

    End Function
#End Region


End Class
