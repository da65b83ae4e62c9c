Option Compare Text

Imports System.IO
Imports System.Reflection
Imports System.Runtime.Serialization.Formatters.Binary

''' <summary>
''' Because Memo is a value type, ArrayList stores boxed copies of it, so code that changes a Memo
''' held in MemoDir.DirMemos must copy it out, change the copy and write it back at the same index.
''' </summary>
<Serializable()> _
Public Structure Memo
    Dim Dir As String
    ''' <summary>
    ''' Compared with Mem.TodayCount in MemoDir.MReadyCount, where a memo with a ReviewSpan of 0 or
    ''' more counts once Day is at or below that value.
    ''' </summary>
    Dim Day As Integer
    Dim DayLearned As Integer
    ''' <summary>
    ''' MemoDir.RevTodayCount counts memos whose DayRev equals Mem.TodayCount exactly; Clear sets it
    ''' to 0 while resetLearning sets it to -1.
    ''' </summary>
    Dim DayRev As Integer
    Dim DayBuilt As Integer
    Dim DayMod As Integer
    ''' <summary>
    ''' The MemoDir counters split memos by this value: 0 or more for MLMcount, -98 to -1 for
    ''' MNLcount, and -100 or less for SkippedCount; exactly -99 is counted by none of them.
    ''' </summary>
    Dim ReviewSpan As Integer
    Dim History As String
    Dim Notes As String

    Dim Question As String                                          'Question
    Dim QuestionRTF As String                                       'Question Rich Text Format
    Dim Answer As String                                            'Answer
    Dim AnswerRTF As String                                         'Answer Rich Text Format
    Dim AnsTemplate As String                                       'Answer Template

    Dim ClipQ As String                                             'Question Video Clip
    Dim ClipA As String                                             'Answer Video Clip

    Dim ImageQ As String                                            'Question Image
    Dim ImageA As String                                            'Answer Image

    Dim ClipQpath As String                                         'Path To save Q Clip To or Remove Q Clip From
    Dim ClipApath As String                                         'Path To save A Clip To or Remove A Clip From
    Dim ImageQpath As String                                        'Path To save Q Image To or Remove Q Image From
    Dim ImageApath As String                                        'Path To save A Image To or Remove A Image From
    ''' <summary>
    ''' Filled only by buildQuestImagesClips; Clear empties it, but IsBlank does not look at it.
    ''' </summary>
    Dim QuestImagesClips As String
    Dim Score As Integer

    ''' <summary>
    ''' Resets every field; a Memo made with New has Nothing strings and a ReviewSpan of 0, so
    ''' calling Clear is what makes IsBlank report True for an unused memo.
    ''' </summary>
    Public Sub Clear()
        Me.Dir = ""
        Me.Day = 0
        Me.DayBuilt = 0
        Me.DayMod = 0
        Me.DayLearned = 0
        Me.DayRev = 0
        Me.ReviewSpan = -1
        Me.History = ""
        Me.Notes = ""

        Me.Question = ""
        Me.QuestionRTF = ""
        Me.Answer = ""                                    'Answer
        Me.AnswerRTF = ""                                 'Answer Rich Text Format
        Me.AnsTemplate = ""                               'Answer Template

        Me.ClipQ = ""
        Me.ClipA = ""

        Me.ImageQ = ""
        Me.ImageA = ""

        Me.ClipQpath = ""
        Me.ClipApath = ""
        Me.ImageQpath = ""
        Me.ImageApath = ""

        Me.QuestImagesClips = ""
        Me.Score = 0
    End Sub

    ''' <summary>
    ''' Each check returns as soon as a field differs from what Clear leaves behind; DayBuilt,
    ''' DayMod and QuestImagesClips are never examined, so a memo that differs only in those still
    ''' reports True.
    ''' </summary>
    Public ReadOnly Property IsBlank() As Boolean
        Get
            If Me.Dir <> "" Then
                Return False
            ElseIf Me.Day <> 0 Then
                Return False
            ElseIf Me.DayLearned <> 0 Then
                Return False
            ElseIf Me.DayRev <> 0 Then
                Return False
            ElseIf Me.ReviewSpan <> -1 Then
                Return False
            ElseIf Me.History <> "" Then
                Return False
            ElseIf Me.Notes <> "" Then
                Return False
            ElseIf Me.Question = "None" Then
                Return True
            ElseIf Me.Question <> "" Then
                Return False
            ElseIf Me.QuestionRTF <> "" Then
                Return False
            ElseIf Me.Answer <> "" Then                          'Answer
                Return False
            ElseIf Me.AnswerRTF <> "" Then                       'Answer Rich Text Format
                Return False
            ElseIf Me.AnsTemplate <> "" Then                     'Answer Template
                Return False
            ElseIf Me.ClipQ <> "" Then
                Return False
            ElseIf Me.ClipA <> "" Then
                Return False
            ElseIf Me.ImageQ <> "" Then
                Return False
            ElseIf Me.ImageA <> "" Then
                Return False
            ElseIf Me.ClipQpath <> "" Then
                Return False
            ElseIf Me.ClipApath <> "" Then
                Return False
            ElseIf Me.ImageQpath <> "" Then
                Return False
            ElseIf Me.ImageApath <> "" Then
                Return False
            ElseIf Me.Score <> 0 Then
                Return False
            Else
                Return True
            End If
        End Get
    End Property

    ''' <summary>
    ''' Clears the learning progress but keeps the question, answer, media, notes and DayLearned.
    ''' </summary>
    Public Sub resetLearning()
        Me.Day = 0
        Me.ReviewSpan = -1
        Me.Score = 0
        Me.History = ""
        ' Unlike Clear, which sets 0, this leaves DayRev at -1, so IsBlank afterwards reports
        ' False even for a memo whose content is empty.
        Me.DayRev = -1
    End Sub

    ''' <summary>
    ''' For example, Question "Cat", ImageQ "cat.jpg" and empty ImageA, ClipQ and ClipA join to "Cat
    ''' cat.jpg" followed by runs of spaces, and that joined string is then passed to
    ''' Util.NoDblSpace.
    ''' </summary>
    Public Sub buildQuestImagesClips()
        Me.QuestImagesClips = Me.Question + " " + Me.ImageQ + " " + Me.ImageA + " " + Me.ClipQ + " " + Me.ClipA
        Me.QuestImagesClips = Util.NoDblSpace(Me.QuestImagesClips)
    End Sub
End Structure

''' <summary>
''' Serializable, so writeFileBinary can save the whole object, including its memo list and
''' counters, and readBinaryFile can load it back.
''' </summary>
<Serializable()> _
Public Class MemoDir
    Public [Name] As String
    Public Index As Integer
    ''' <summary>
    ''' Holds boxed Memo values, read with CType(..., Memo); every sort method replaces this
    ''' reference with a new list.
    ''' </summary>
    Public DirMemos As New ArrayList
    ''' <summary>
    ''' Read and written through DirLR, which keeps it between 0.6 and 3.
    ''' </summary>
    Private mDirLR As Single
    Public Passed As Integer
    Public Failed As Integer

    Public Sub New(Optional ByVal pName As String = "", Optional ByVal pIndex As Integer = 0)
        Me.Name = pName
        Me.Index = pIndex
        ' Goes through the DirLR setter, so the same clamping applies here.
        Me.DirLR = 1
        Me.Passed = 0
        Me.Failed = 0
    End Sub

    ''' <summary>
    ''' Empties only the memo list; Name, Index, DirLR and the pass and fail counters keep their
    ''' values.
    ''' </summary>
    Public Shadows Sub Dispose()
        Me.DirMemos.Clear()
    End Sub

    Public Shadows Sub Clear()
        Me.DirMemos.Clear()
        Me.DirLR = 1
        Me.Passed = 0
        Me.Failed = 0
    End Sub

    ''' <summary>
    ''' Resets the directory's rate and counters, then resets the learning state of each memo.
    ''' </summary>
    Public Sub resetLearning()
        Dim zMemo As Memo
        Me.DirLR = 1
        Me.Passed = 0
        Me.Failed = 0
        For i = 0 To Me.DirMemos.Count - 1
            ' The copy, reset and store-back sequence is needed because Memo is a structure;
            ' calling resetLearning on the unboxed copy alone would leave the list unchanged.
            zMemo = CType(Me.DirMemos(i), Memo)
            zMemo.resetLearning()
            Me.DirMemos(i) = zMemo
        Next
    End Sub

    ''' <summary>
    ''' Counts memos whose ReviewSpan is 0 or more, for example 3 of the spans {0, 5, -1, -100}.
    ''' </summary>
    Public ReadOnly Property MLMcount() As Integer
        Get
            Dim Cnt As Integer = 0
            For Each zMemo As Memo In Me.DirMemos
                If zMemo.ReviewSpan >= 0 Then
                    Cnt += 1
                End If
            Next
            Return Cnt
        End Get
    End Property

    ''' <summary>
    ''' Like MLMcount, but only memos that are also due: with Mem.TodayCount at 10, a memo with Day
    ''' 10 counts and one with Day 11 does not.
    ''' </summary>
    Public ReadOnly Property MReadyCount() As Integer
        Get
            Dim Cnt As Integer = 0
            For Each zMemo As Memo In Me.DirMemos
                If zMemo.ReviewSpan >= 0 AndAlso zMemo.Day <= Mem.TodayCount Then
                    Cnt += 1
                End If
            Next
            Return Cnt
        End Get
    End Property

    ''' <summary>
    ''' Strictly below -99, so -100 counts and -99 does not.
    ''' </summary>
    Public ReadOnly Property SkippedCount() As Integer
        Get
            Dim Cnt As Integer = 0
            For Each zMemo As Memo In Me.DirMemos
                If zMemo.ReviewSpan < -99 Then
                    Cnt += 1
                End If
            Next
            Return Cnt
        End Get
    End Property

    ''' <summary>
    ''' Counts spans from -98 to -1, which includes the -1 that Clear and resetLearning set; for the
    ''' spans {0, 5, -1, -100} it returns 1.
    ''' </summary>
    Public ReadOnly Property MNLcount() As Integer
        Get
            Dim Cnt As Integer = 0
            For Each zMemo As Memo In Me.DirMemos
                If zMemo.ReviewSpan < 0 AndAlso zMemo.ReviewSpan > -99 Then
                    Cnt += 1
                End If
            Next
            Return Cnt
        End Get
    End Property

    Public ReadOnly Property RevTodayCount() As Integer
        Get
            Dim Cnt As Integer = 0
            For Each zMemo As Memo In Me.DirMemos
                If zMemo.DayRev = Mem.TodayCount Then
                    Cnt += 1
                End If
            Next
            Return Cnt
        End Get
    End Property

    Public Shared Sub writeFileBinary(ByRef pMemoDir As MemoDir)
        ' The folder path and the directory name are joined by plain concatenation, so
        ' MemoDirsFldrPath must end with a separator and the Name folder must already exist;
        ' File.Create replaces any earlier MemoData.aiv.
        Dim fstream As Stream = File.Create(Settings.MemoDirsFldrPath & pMemoDir.Name & "\MemoData.aiv")
        Dim bf As BinaryFormatter
        bf = New BinaryFormatter()
        bf.Serialize(fstream, pMemoDir)
        fstream.Close()
    End Sub

    ''' <summary>
    ''' Returns True whenever the file opens and the loop ends without an exception, even if no
    ''' entry in Mem.MemoDirs has the name pName, in which case nothing is read from the file.
    ''' </summary>
    Public Shared Function readBinaryFile(ByVal pName As String, ByVal pIndex As Integer) As Boolean
        Try
            Using fstream As Stream = File.OpenRead(Settings.MemoDirsFldrPath & pName & "\MemoData.aiv")
            Dim bf As New BinaryFormatter()
            ' The custom binder is given the chance to resolve the saved type names before
            ' Deserialize builds the objects.
            bf.Binder = New LocalTypeBinder()
            Dim Assy As String = Assembly.GetExecutingAssembly.FullName
            Dim zMemo As Memo
            Dim zMemoDir As MemoDir
            For e = 0 To Mem.MemoDirs.Count - 1
                ' Under Option Compare Text the name match ignores case; the file is read only for
                ' the first matching entry.
                If CType(Mem.MemoDirs(e), MemoDir).Name = pName Then
                    zMemoDir = CType(bf.Deserialize(fstream), MemoDir)
                    ' Name and Index come from the caller rather than from the file, so renaming
                    ' or moving the folder does not leave stale values in the loaded object.
                    zMemoDir.Name = pName
                    zMemoDir.Index = pIndex
                    For i = 0 To zMemoDir.DirMemos.Count - 1
                        zMemo = CType(zMemoDir.DirMemos(i), Memo)
                        ' Each memo's Dir is set to the folder name and written back into the
                        ' list, because Memo is a value type.
                        zMemo.Dir = pName
                        zMemoDir.DirMemos(i) = zMemo
                    Next
                    ' The loaded object replaces the existing entry in place, so its position in
                    ' Mem.MemoDirs is kept.
                    Mem.MemoDirs(e) = zMemoDir
                    Exit For
                End If
            Next
            End Using
            Return True
        Catch ex As Exception
            ' Any failure, such as a missing file, unreadable data or a failed cast, returns
            ' False; because the replacement is the last step, Mem.MemoDirs is left as it was
            ' before the call.
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Memo List for Print
    ''' </summary>
    Public ReadOnly Property MemoList() As String               'RTF List for this MemoDir.
        Get
            Dim zMemo As Memo
            ' An empty directory yields an empty string rather than an RTF document with only a
            ' heading.
            If Me.DirMemos.Count <= 0 Then
                Return ""
            End If
            ' Sets Verdana as font 0, and color 1 as purple (128, 0, 128), which \cf1 below uses
            ' for the centred bold italic directory name; \fs23 is 11.5 points, because RTF sizes
            ' are given in half-points.
            Dim rtf As String = "{\rtf1\ansi\deff0{\fonttbl{\f0\fnil\fcharset0 Verdana;}}" & vbCrLf
            rtf &= "{\colortbl ;\red128\green0\blue128;\red0\green0\blue255;}" & vbCrLf
            rtf &= "\viewkind4\uc1\pard\cf0\lang1033\f0\fs23 First line of each Question in:" & vbCrLf
            rtf &= "\par\par\qc ""\cf1\b\i " + Me.Name + "\b0\i0 "" \par\pard\par" & vbCrLf

            For Q = 0 To Me.DirMemos.Count - 1                  'For Each Question.
                zMemo = CType(Me.DirMemos(Q), Memo)              'get the memo.
                ' Q is the zero-based position of the memo in DirMemos, so the listing follows the
                ' current sort order.
                rtf &= Mem.RTFListQuestion(Q, zMemo.Question)   'Set off the Question.
                rtf &= Mem.RTFListFiles(zMemo)                  'Get Associated Files.
            Next
            ' The closing brace ends the group opened by {\rtf1 at the start of the document.
            rtf &= "" & vbCrLf & "}"
            Return rtf
        End Get
    End Property

    Public Property DirLR() As Single
        Get
            ' Clamped again on read because serialization writes the field directly and does not
            ' go through the setter.
            If Me.mDirLR > 3 Then Me.mDirLR = 3
            If Me.mDirLR < 0.6 Then Me.mDirLR = 0.6
            Return Me.mDirLR
        End Get

        Set(ByVal Vall As Single)
            ' A value of 0 becomes 1 before clamping; for example 5 becomes 3, 0.2 and -2 become
            ' 0.6, and 0 becomes 1.
            If Vall = 0 Then Vall = 1.0F
            If Vall > 3 Then Vall = 3.0F
            If Vall < 0.6 Then Vall = 0.6F
            Me.mDirLR = Vall
        End Set
    End Property
    ''' <summary>
    ''' Sorts the keys, then moves, for each sorted key, the first remaining memo whose key is equal
    ''' into a new list; the other sort methods below follow the same pattern.
    ''' </summary>
    Public Sub sortQuestion()

        Dim SortArray As New ArrayList
        For i = 0 To Me.DirMemos.Count - 1
            SortArray.Add(CType(Me.DirMemos(i), Memo).Question)
        Next
        ' ArrayList.Sort orders strings with the default culture-aware comparer, while the
        ' matching below uses Option Compare Text, which ignores case. A Nothing key makes the
        ' ToString call below throw, so each memo's fields need values, such as the ones Clear
        ' sets.
        SortArray.Sort()

        Dim NewMemos As ArrayList = New ArrayList
        For y = 0 To SortArray.Count - 1
            For i = 0 To Me.DirMemos.Count - 1
                If CType(Me.DirMemos(i), Memo).Question = SortArray(y).ToString Then
                    NewMemos.Add(Me.DirMemos(i))
                    ' Removing the matched memo makes a repeated key pick the next memo with that
                    ' key, so memos with equal keys keep their order and each memo is moved
                    ' exactly once.
                    Me.DirMemos.RemoveAt(i)
                    Exit For
                End If
            Next
        Next
        ' Any other reference to the old list now sees it empty, because every item was removed
        ' from it above.
        Me.DirMemos = NewMemos

    End Sub
    Public Sub sortAnswer()

        Dim SortArray As New ArrayList
        For i = 0 To Me.DirMemos.Count - 1
            SortArray.Add(CType(Me.DirMemos(i), Memo).Answer)
        Next
        SortArray.Sort()

        Dim NewMemos As ArrayList = New ArrayList
        For y = 0 To SortArray.Count - 1
            For i = 0 To Me.DirMemos.Count - 1
                If CType(Me.DirMemos(i), Memo).Answer = SortArray(y).ToString Then
                    NewMemos.Add(Me.DirMemos(i))
                    Me.DirMemos.RemoveAt(i)
                    Exit For
                End If
            Next
        Next
        Me.DirMemos = NewMemos

    End Sub
    Public Sub sortAnsTemplate()

        Dim SortArray As New ArrayList
        For i = 0 To Me.DirMemos.Count - 1
            SortArray.Add(CType(Me.DirMemos(i), Memo).AnsTemplate)
        Next
        SortArray.Sort()

        Dim NewMemos As ArrayList = New ArrayList
        For y = 0 To SortArray.Count - 1
            For i = 0 To Me.DirMemos.Count - 1
                If CType(Me.DirMemos(i), Memo).AnsTemplate = SortArray(y).ToString Then
                    NewMemos.Add(Me.DirMemos(i))
                    Me.DirMemos.RemoveAt(i)
                    Exit For
                End If
            Next
        Next
        Me.DirMemos = NewMemos

    End Sub
    Public Sub sortNotes()

        Dim SortArray As New ArrayList
        For i = 0 To Me.DirMemos.Count - 1
            SortArray.Add(CType(Me.DirMemos(i), Memo).Notes)
        Next
        SortArray.Sort()

        Dim NewMemos As ArrayList = New ArrayList
        For y = 0 To SortArray.Count - 1
            For i = 0 To Me.DirMemos.Count - 1
                If CType(Me.DirMemos(i), Memo).Notes = SortArray(y).ToString Then
                    NewMemos.Add(Me.DirMemos(i))
                    Me.DirMemos.RemoveAt(i)
                    Exit For
                End If
            Next
        Next
        Me.DirMemos = NewMemos

    End Sub
    Public Sub sortClipQ()

        Dim SortArray As New ArrayList
        For i = 0 To Me.DirMemos.Count - 1
            SortArray.Add(CType(Me.DirMemos(i), Memo).ClipQ)
        Next
        SortArray.Sort()

        Dim NewMemos As ArrayList = New ArrayList
        For y = 0 To SortArray.Count - 1
            For i = 0 To Me.DirMemos.Count - 1
                If CType(Me.DirMemos(i), Memo).ClipQ = SortArray(y).ToString Then
                    NewMemos.Add(Me.DirMemos(i))
                    Me.DirMemos.RemoveAt(i)
                    Exit For
                End If
            Next
        Next
        Me.DirMemos = NewMemos

    End Sub
    Public Sub sortClipA()

        Dim SortArray As New ArrayList
        For i = 0 To Me.DirMemos.Count - 1
            SortArray.Add(CType(Me.DirMemos(i), Memo).ClipA)
        Next
        SortArray.Sort()

        Dim NewMemos As ArrayList = New ArrayList
        For y = 0 To SortArray.Count - 1
            For i = 0 To Me.DirMemos.Count - 1
                If CType(Me.DirMemos(i), Memo).ClipA = SortArray(y).ToString Then
                    NewMemos.Add(Me.DirMemos(i))
                    Me.DirMemos.RemoveAt(i)
                    Exit For
                End If
            Next
        Next
        Me.DirMemos = NewMemos

    End Sub
    Public Sub sortImageQ()

        Dim SortArray As New ArrayList
        For i = 0 To Me.DirMemos.Count - 1
            SortArray.Add(CType(Me.DirMemos(i), Memo).ImageQ)
        Next
        SortArray.Sort()

        Dim NewMemos As ArrayList = New ArrayList
        For y = 0 To SortArray.Count - 1
            For i = 0 To Me.DirMemos.Count - 1
                If CType(Me.DirMemos(i), Memo).ImageQ = SortArray(y).ToString Then
                    NewMemos.Add(Me.DirMemos(i))
                    Me.DirMemos.RemoveAt(i)
                    Exit For
                End If
            Next
        Next
        Me.DirMemos = NewMemos

    End Sub
    Public Sub sortImageA()

        Dim SortArray As New ArrayList
        For i = 0 To Me.DirMemos.Count - 1
            SortArray.Add(CType(Me.DirMemos(i), Memo).ImageA)
        Next
        SortArray.Sort()

        Dim NewMemos As ArrayList = New ArrayList
        For y = 0 To SortArray.Count - 1
            For i = 0 To Me.DirMemos.Count - 1
                If CType(Me.DirMemos(i), Memo).ImageA = SortArray(y).ToString Then
                    NewMemos.Add(Me.DirMemos(i))
                    Me.DirMemos.RemoveAt(i)
                    Exit For
                End If
            Next
        Next
        Me.DirMemos = NewMemos

    End Sub
    Public Sub sortDay()

        Dim SortArray As New ArrayList
        For i = 0 To Me.DirMemos.Count - 1
            SortArray.Add(CType(Me.DirMemos(i), Memo).Day)
        Next
        SortArray.Sort()

        Dim NewMemos As ArrayList = New ArrayList
        For y = 0 To SortArray.Count - 1
            For i = 0 To Me.DirMemos.Count - 1
                ' The integer keys are boxed, so CType unboxes them for a numeric comparison; for
                ' example Day values {7, 2, 7} end up in the order of the second, first and third
                ' memo.
                If CType(Me.DirMemos(i), Memo).Day = CType(SortArray(y), Integer) Then
                    NewMemos.Add(Me.DirMemos(i))
                    Me.DirMemos.RemoveAt(i)
                    Exit For
                End If
            Next
        Next
        Me.DirMemos = NewMemos

    End Sub

    ''' <summary>
    ''' For example, the spans {3, -1, 3, 0} sort to {-1, 0, 3, 3}, giving the order of the second,
    ''' fourth, first and third memo.
    ''' </summary>
    Public Sub sortReviewSpan()

        Dim SortArray As New ArrayList
        For i = 0 To Me.DirMemos.Count - 1
            SortArray.Add(CType(Me.DirMemos(i), Memo).ReviewSpan)
        Next
        SortArray.Sort()


        Dim NewMemos As ArrayList = New ArrayList
        For y = 0 To SortArray.Count - 1
            For i = 0 To Me.DirMemos.Count - 1
                If CType(Me.DirMemos(i), Memo).ReviewSpan = CType(SortArray(y), Integer) Then
                    NewMemos.Add(Me.DirMemos(i))
                    Me.DirMemos.RemoveAt(i)
                    Exit For
                End If
            Next
        Next
        Me.DirMemos = NewMemos

    End Sub
End Class
