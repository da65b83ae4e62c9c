Option Compare Text
Option Strict Off
Option Explicit On

Public Class Search


#Region "Search"

    Public Shared myResults As New ArrayList       'final search results
    Public Shared Terms As New ArrayList           'scratch list for search terms
    Public Shared SearchFolder As String           'Folder to search. 

    'Return true if some results from search
    Public Shared Function Find(ByVal SearchString As String, ByVal FindBestFit As Boolean, _
    ByVal MatchWholeWordOrPhrase As Boolean, ByVal MatchCase As Boolean) As Boolean
        ' Both lists are shared and cleared first, so results from an earlier search never mix
        ' into this one.
        Terms.Clear()
        myResults.Clear()
        SearchString = Trim(SearchString)
        ' The query gets the same line-break cleanup as the searched text, so a phrase typed
        ' across lines can still match.
        SearchString = processtext(SearchString)
        If SearchString = "" Then Return False
        ' Terms(0) is always the whole query. The parsed words follow only when whole-word/phrase
        ' matching is off.
        Terms.Add(SearchString)
        If MatchWholeWordOrPhrase = False Then
            Terms.AddRange(util.Parse(SearchString))
        End If
        matchAddScore(FindBestFit, MatchWholeWordOrPhrase, MatchCase)
        If myResults.Count = 0 Then Return False
        SortResults()
        Return True
    End Function
#End Region

#Region "Support Functions"

    'Look for every word/phrase from search with every memo
    'Search question, answer, notes, image file names...whatever text is stored
    'with Memos.
    ' Accepts:  fBestFit - if true, then don't discard "fits". i.e, only 1 of 3 words.
    ' If fWhole = true, search for a phrase.
    ' MatchCase - if true, find exact match
    'Returns results in ArrayList myResults
    Private Shared Sub matchAddScore(ByVal fBestFit As Boolean, _
           ByVal fWhole As Boolean, ByVal MatchCase As Boolean)
        Dim score As Integer       'current score for this memo
        Dim myTarget As String     'Combined text from which to search
        Dim iLast As Integer       'Last subscript used in term
        Dim memoD As MemoDir       'Loop var
        Dim m As memo              'Loop var for memos
        Dim temp() As String       'array for concatination.

        ' Directories are walked in Mem.MemoDirs order. The cap below stops at the first 1000 hits
        ' in that order, before sorting, so later memos can be left out even if they would score
        ' higher.
        For Each memoD In Mem.MemoDirs
            ' A directory whose Name differs from SearchFolder stops at its first memo through
            ' Exit For, so none of its memos are scored. With Option Compare Text the name test
            ' ignores case.
            For Each m In memoD.DirMemos

                'Check if not equal to null string AND not equal to the directory name.
                If SearchFolder <> "" AndAlso SearchFolder <> memoD.Name Then Exit For

                'This memo is in play - it could be added to result list if it's relevant.
                m.Score = 0

                'Loop thru our search term list
                For iLast = 0 To Terms.Count - 1
                    score = 0 'default to nothing found

                    'Make that array!
                    ReDim temp(11)

                    'Build some junk to search within
                    temp(0) = m.Notes
                    temp(1) = " "                'in case word is at end of an item.
                    'Insert image file names and clip file names into searchable text.
                    temp(2) = m.Question
                    temp(3) = " "
                    temp(4) = m.Answer

                    'The two Img fields are '@separated lists of image but "," in DB in
                    'case user uses "@" in file name.
                    temp(5) = m.ImageA
                    temp(6) = " "
                    temp(7) = m.ImageQ
                    temp(8) = " "

                    temp(9) = m.ClipA
                    temp(10) = " "
                    temp(11) = m.ClipQ

                    ' The blank spacer entries keep words at field boundaries from running
                    ' together.
                    myTarget = ProcessText(String.Concat(temp))

                    ' Only Terms(0) is ever scored as a phrase, and only when phrase matching is
                    ' on or the memo text holds a space. Its weight grows with the term count:
                    ' three terms give 60 per phrase hit, against 10 per word hit.
                    If iLast = 0 AndAlso fWhole <> False Then
                        score += calcscorePhrase(Terms(0).ToString(), myTarget, 20 * Terms.Count, MatchCase)
                    ElseIf iLast = 0 AndAlso InStr(myTarget, " ") > 0 Then
                        score += calcscorePhrase(Terms(0).ToString, myTarget, 20 * Terms.Count, MatchCase)
                    Else  'find a word only
                        score += calcscore(Terms(iLast).ToString(), myTarget, 10, MatchCase)
                    End If

                    ' Only a missing parsed word (iLast > 0) calls m.Clear(). A missing whole
                    ' query never does. Best-fit mode skips this step, so partial matches keep
                    ' their score.
                    If score = 0 AndAlso iLast > 0 AndAlso Not fBestFit Then
                        m.Clear()
                    Else
                        m.Score += score
                    End If
                Next

                'If this memo processed with a hit, add it to list
                If m.Score > 0 Then
                    myResults.Add(m)
                    ' Exit Sub ends both loops, so at most 1000 memos are returned.
                    If myResults.Count > 999 Then Exit Sub
                End If

            Next
        Next
    End Sub

    'Clean up text for scanning by removing CRLF, extra spaces
    Private Shared Function ProcessText(ByVal fText As String) As String
        ' CRLF is replaced before the lone CR and LF so each Windows line break becomes one space,
        ' not two.
        fText = Replace(fText, vbCrLf, " ")
        fText = Replace(fText, vbCr, " ")
        fText = Replace(fText, vbLf, " ")
        fText = Util.NoDblSpace(fText)
        Return fText
    End Function

    'Scan and count number of time a word appears, then set score.
    'Calculates number of non-overlapping instances of fWord in fTarget, multiply by the EachScore.
    'Returns the score.
    Private Shared Function CalcScore(ByVal fWord As String, ByVal fTarget As String, _
           ByVal EachScore As Integer, ByVal MatchCase As Boolean) As Integer

        Dim NumFound As Integer                         '# of times fWord is found in fTarget
        Dim st As String                                'worker
        NumFound = 0
        ' The pad leaves text after even a match at the very end, so the length test still counts
        ' that last hit.
        fTarget += " RRRTTTYYY"                         'pad end so we dont fail to process last word
        st = fTarget

        ' MatchCase picks UtilBinary's cutter. Otherwise Util's is used.
        If MatchCase Then
            While st.Length > 0
                st = UtilBinary.FragAftAll(st, fWord)    'cut fwd at next occurrence
                If st.Length > 0 Then
                    NumFound += 1
                End If
            End While
        Else
            While st.Length > 0
                st = util.FragAftAll(st, fWord)     'cut fwd at next occurrence
                If st.Length > 0 Then
                    NumFound += 1
                End If
            End While
        End If
        Return NumFound * EachScore
    End Function

    'overload of above for phrases.
    'Scan and count number of time a word appears, then set score.
    'Calculates number of non-overlapping instances of fWord in fTarget, multiply by the EachScore.
    'Returns the score.
    Private Shared Function calcscorePhrase(ByVal fWord As String, ByVal fTarget As String, _
           ByVal EachScore As Integer, ByVal MatchCase As Boolean) As Integer

        Dim NumFound As Integer                         '# of times fWord is found in fTarget
        Dim st As String                                'worker
        NumFound = 0
        ' Blanks on both sides mean only whole words or phrases match, so "fox" doesn't count
        ' inside "foxes".
        fWord = " " & fWord & " "                       'pad with blanks
        ' The leading blank lets a match at the very start of the text count.
        fTarget = " " & fTarget & " RRRTTTYYY"          'pad ends with blanks; pad end so we dont fail to process last word
        st = fTarget

        If MatchCase Then
            While st.Length > 1
                ' The re-added blank restores the separator the previous match consumed, so "fox
                ' fox" counts 2. It also makes an empty cut leave length 1, hence the > 1 tests.
                st = " " & UtilBinary.FragAftAll(st, fWord)   'add a space at the front in case word begins string
                If st.Length > 1 Then
                    NumFound += 1
                End If
            End While
        Else
            While st.Length > 1
                st = " " & util.FragAftAll(st, fWord)   'add a space at the front in case word begins string
                If st.Length > 1 Then
                    NumFound += 1
                End If
            End While
        End If

        Return NumFound * EachScore
    End Function

    'Sort myResults by score: highest to lowest
    'Input: myResults is unsorted.
    Private Shared Sub SortResults()
        Dim myO As New Memo       'holding var for now
        If myResults.Count < 2 Then Exit Sub   'must be >1 to sort, right?

        'First element for compare purposes.
        Dim SortList As New ArrayList
        myO.Clear()
        ' The cleared Memo serves as an end marker. Every result has a score above 0, so each one
        ' is inserted ahead of it, provided Clear leaves Score at 0 or below.
        SortList.Add(myO)

        'Compare each element to ALL sorted elements, looking for
        'position in sorted list. i.e. compare to all values: MAX to current element.
        'Find proper place to put it and insert it there.
        For i As Integer = 0 To myResults.Count - 1
            myO = myResults(i)
            For j As Integer = 0 To SortList.Count - 1
                ' Using >= inserts before the first equal score, so ties come out in reverse of
                ' the order found. The scan is quadratic, bounded by the 1000-result cap.
                If myO.Score >= CType(SortList.Item(j), Memo).Score Then
                    SortList.Insert(j, myO)
                    Exit For
                End If
            Next
        Next

        myResults.Clear()
        ' Removes the end marker, which always stays last.
        SortList.RemoveAt(SortList.Count - 1)
        myResults.AddRange(SortList)
        SortList.Clear()
    End Sub
#End Region

End Class
