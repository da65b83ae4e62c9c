' Keeps every memo folder in shared lists. It loads them from each folder's MemoData.txt, saves
' them back, and answers queries about which memos are due, new, skipped or reviewed today.
' loadInitialValues sets the day number, orders the folder names, checks each folder's files,
' builds one MemoDir per name, then parses the text files into those MemoDir lists. All methods
' share MemoDirs, MemoDirNames, TodayCount, LineCount and FileErrors, so the names must exist
' before MemoDirs is built, and MemoDirs before parsing. Option Compare Text makes every = and
' Like here case-insensitive, so "[q]" is read as "[Q]".
Option Compare Text

Imports System.IO
Imports System.Collections.Specialized

Imports MideTix.ADM

''' <summary>
''' Every member is Shared, so the class works as one program-wide store and nothing is kept per
''' instance.
''' </summary>
Public Class Mem
    ''' <summary>
    ''' Holds MemoDir objects in the same order as MemoDirNames, and populateMemoDirs gives item i
    ''' the index i. resetLearning indexes this list by the MemoDirNames count, so the two lists
    ''' must stay the same length.
    ''' </summary>
    Public Shared MemoDirs As New ArrayList
    ''' <summary>
    ''' SearchResultMemoList casts each item to Memo with DirectCast, so only Memo objects may be
    ''' added.
    ''' </summary>
    Public Shared SearchResultMemos As New ArrayList
    ''' <summary>
    ''' Folder names in display order, as built by fillMemoDirNames: "My Custom Memos" first when
    ''' present, and advanced-sounding names last.
    ''' </summary>
    Public Shared MemoDirNames As New StringCollection
    ''' <summary>
    ''' The same names as MemoDirNames, copied and sorted alphabetically after each rebuild.
    ''' </summary>
    Public Shared MemoDirNamesSorted As New ArrayList
    Public Shared SucessSearchTerms As String
    ''' <summary>
    ''' Whole days elapsed since a fixed reference date. Memo.Day and Memo.DayRev are compared
    ''' against it to decide what is due or was reviewed today.
    ''' </summary>
    Public Shared TodayCount As Int32
    Public Shared NewMemosCount As Int32
    ''' <summary>
    ''' Number of the line just read from the file being parsed. It is reset for each file, and
    ''' addReportError uses it to point at the faulty memo.
    ''' </summary>
    Public Shared LineCount As Int32
    ''' <summary>
    ''' Parse errors collected as text, each ending in CrLf. In the code here it is cleared only
    ''' when loadInitialValues starts a load.
    ''' </summary>
    Public Shared FileErrors As String
    Public Shared cLearnD As String
    Public Shared cLearnM As New Memo
    Public Shared cScanD As String
    Public Shared cScanM As New Memo
    Public Shared cEditD As String
    Public Shared cSearchM As New Memo
    Public Shared MemoIndexScan As Int32
    ''' <summary>
    ''' The order of calls matters. The names must exist before ensureDataSubFoldersAndFiles checks
    ''' them, and that call may switch the data path and refill the names. MemoDirs must then be
    ''' rebuilt from the final names, and only after that can fillMemoDirALs parse each folder into
    ''' its MemoDir.
    ''' </summary>
    Public Shared Sub loadInitialValues()
        Dim dtpStart As DateTime = DateTime.Now
        SetTodayCount()
        ' Clearing here means FileErrors reports only problems found by this load.
        FileErrors = ""
        cLearnD = ""
        fillMemoDirNames()
        ensureDataSubFoldersAndFiles()
        populateMemoDirs()
        fillMemoDirALs()
    End Sub
    ''' <summary>
    ''' Parser state that picks which memo field an untagged continuation line is appended to. The
    ''' values are only ever compared with =.
    ''' </summary>
    <Flags()> Enum srMode
        None
        Question
        QuestionRTF
        Answer
        AnswerRTF
        Notes
    End Enum
    ''' <summary>
    ''' When pDeltaDir is "", every folder is reloaded; any other value reloads only the folder with
    ''' that name. For each folder the memo list is cleared and a binary read is tried; otherwise
    ''' MemoData.txt is parsed. Header lines up to the first [Q] may set [DirLR], [Passed] and
    ''' [Failed]. Each [Q] starts a memo, tag lines set fields, untagged lines extend the last text
    ''' field, and lines starting with // are skipped. A memo joins the list only when isGoodMemo
    ''' accepts it.
    ''' </summary>
    Public Shared Sub fillMemoDirALs(Optional ByVal pDeltaDir As String = "")
        Dim swCurrentDataStream As System.IO.StreamReader
        Dim sCurrentDataLine As String
        Dim NewMemo As New Memo
        ' Declared once for the whole call. Each [Q] line resets it to Question, so the state
        ' never carries over from one memo into the next.
        Dim SRS As srMode = srMode.None
        For i As Int32 = 0 To MemoDirs.Count - 1
            Dim cDirMemoFolder As MemoDir = CType(MemoDirs(i), MemoDir)
            If pDeltaDir = cDirMemoFolder.Name Or pDeltaDir = "" Then
                Dim currentDirName As String = cDirMemoFolder.Name
                cDirMemoFolder.DirMemos.Clear()
                Try
                    ' A True result skips the text parse, so MemoData.txt is opened only when the
                    ' binary read does not report success.
                    If MemoDir.readBinaryFile(currentDirName, i) = True Then Continue For
                    cDirMemoFolder.Index = i ' MemoDir should store its position (index)
                    cDirMemoFolder.Name = currentDirName  ' MemoDir should store its Name
                    ' Reset for each file so error messages count lines within this folder's file.
                    LineCount = 0
                    ' Opened as UTF-16 little-endian to match the writers. A missing file throws
                    ' and lands in the outer Catch, which reports it with addDataFileErrorMsg.
                    swCurrentDataStream = New System.IO.StreamReader(Settings.MemoDirsFldrPath & cDirMemoFolder.Name & "\MemoData.txt", System.Text.Encoding.Unicode)
                    sCurrentDataLine = swCurrentDataStream.ReadLine
                    LineCount += 1
                    ' With =, Nothing and "" compare equal. So an empty file and a file with a
                    ' blank first line are treated the same: the stream is closed and the folder
                    ' gets no memos.
                    If sCurrentDataLine = vbNullString Then
                        swCurrentDataStream.Close()
                    Else : NewMemo.Clear()
                        ' In Like, "[" opens a character list, so "[[]" matches a literal "[" and
                        ' "[[]Q]*" means the line starts with "[Q]". This header loop ends at the
                        ' first such line, at a blank line, or at end of file.
                        Do Until sCurrentDataLine Like "[[]Q]*"
                            ' Header values may appear in any order before the first memo. A value
                            ' that will not convert throws into the outer Catch, which reports the
                            ' file and abandons the parse of this folder.
                            If Trim(sCurrentDataLine) Like "[[]DirLR]*" Then
                                cDirMemoFolder.DirLR = CType(Trim(Replace(sCurrentDataLine, "[DirLR]", "")), Single)
                            ElseIf Trim(sCurrentDataLine) Like "[[]Passed]*" Then
                                cDirMemoFolder.Passed = CType(Trim(Replace(sCurrentDataLine, "[Passed]", "")), Int32)
                            ElseIf Trim(sCurrentDataLine) Like "[[]Failed]*" Then
                                cDirMemoFolder.Failed = CType(Trim(Replace(sCurrentDataLine, "[Failed]", "")), Int32)
                            End If
                            sCurrentDataLine = swCurrentDataStream.ReadLine
                            ' The = test is also true for a blank line, so a blank line inside the
                            ' header ends it early. Any header tags after it are then passed over
                            ' by the main loop as it reads ahead to the first [Q].
                            If sCurrentDataLine = vbNullString Then Exit Do
                        Loop
                        Do 'read through the Data file starting with the first Question record "[Q]"
                            ' This inner Try keeps one bad memo from stopping the whole folder. A
                            ' conversion error, such as a non-numeric [Span], lands in the Catch
                            ' below, which moves one line on and resumes the loop.
                            Try
                                If Trim(sCurrentDataLine) Like "[[]Q]*" Then
                                    ' Clearing the memo and setting Dir first means isGoodMemo
                                    ' reports errors, and checks for duplicates, against this
                                    ' folder.
                                    NewMemo.Clear()
                                    NewMemo.Question = Trim(Replace(sCurrentDataLine, "[Q]", ""))
                                    NewMemo.Dir = cDirMemoFolder.Name
                                    SRS = srMode.Question 'switch to question reading mode
                                    Do ' Continue reading lines until a new Question label [Q] is encountered
                                        sCurrentDataLine = swCurrentDataStream.ReadLine
                                        LineCount += 1
                                        ' Is Nothing, unlike =, tells end of file apart from a
                                        ' blank line. Blank lines inside a memo therefore reach
                                        ' the Else branch and add an empty line to the current
                                        ' text field.
                                        If sCurrentDataLine Is Nothing Then Exit Do
                                        ' The new [Q] line stays current after Exit Do, so the
                                        ' outer loop's first branch starts the next memo without
                                        ' reading past it.
                                        If Trim(sCurrentDataLine) Like "[[]Q]*" Then
                                            'Continue outer loop directly to next Memo
                                            If isGoodMemo(NewMemo) Then cDirMemoFolder.DirMemos.Add(NewMemo)
                                            Exit Do
                                        ElseIf Trim(sCurrentDataLine) Like "[[]Span]*" Then
                                            NewMemo.ReviewSpan = CType(Trim(Replace(sCurrentDataLine, "[Span]", "")), Int32)
                                        ElseIf Trim(sCurrentDataLine) Like "[[]Day]*" Then
                                            NewMemo.Day = CType(Trim(Replace(sCurrentDataLine, "[Day]", "")), Int32)
                                            'optional data items
                                        ElseIf Trim(sCurrentDataLine) Like "[[]DayB]*" Then
                                            NewMemo.DayBuilt = CType(Trim(Replace(sCurrentDataLine, "[DayB]", "")), Int32)
                                        ElseIf Trim(sCurrentDataLine) Like "[[]DayM]*" Then
                                            NewMemo.DayMod = CType(Trim(Replace(sCurrentDataLine, "[DayM]", "")), Int32)
                                        ElseIf Trim(sCurrentDataLine) Like "[[]DayR]*" Then
                                            NewMemo.DayRev = CType(Trim(Replace(sCurrentDataLine, "[DayR]", "")), Int32)
                                        ElseIf Trim(sCurrentDataLine) Like "[[]DayL]*" Then
                                            NewMemo.DayLearned = CType(Trim(Replace(sCurrentDataLine, "[DayL]", "")), Int32)
                                        ElseIf Trim(sCurrentDataLine) Like "[[]Qrtf]*" Then
                                            SRS = srMode.QuestionRTF
                                            NewMemo.QuestionRTF = Trim(Replace(sCurrentDataLine, "[Qrtf]", ""))
                                        ElseIf Trim(sCurrentDataLine) Like "[[]A]*" Then
                                            SRS = srMode.Answer
                                            ' Unlike the other fields, the answer text is not
                                            ' trimmed, so leading spaces after [A] are kept.
                                            NewMemo.Answer = Replace(sCurrentDataLine, "[A]", "")
                                        ElseIf Trim(sCurrentDataLine) Like "[[]Artf]*" Then
                                            SRS = srMode.AnswerRTF
                                            NewMemo.AnswerRTF = Trim(Replace(sCurrentDataLine, "[Artf]", ""))
                                        ElseIf Trim(sCurrentDataLine) Like "[[]Notes]*" Then
                                            SRS = srMode.Notes
                                            NewMemo.Notes = Trim(Replace(sCurrentDataLine, "[Notes]", ""))
                                        ElseIf Trim(sCurrentDataLine) Like "[[]Atemp]*" Then
                                            NewMemo.AnsTemplate = Trim(Replace(sCurrentDataLine, "[Atemp]", ""))
                                        ElseIf Trim(sCurrentDataLine) Like "[[]Hist]*" Then
                                            NewMemo.History = Trim(Replace(sCurrentDataLine, "[Hist]", ""))
                                        ElseIf Trim(sCurrentDataLine) Like "[[]CQ]*" Then
                                            NewMemo.ClipQ = Trim(Replace(sCurrentDataLine, "[CQ]", ""))
                                        ElseIf Trim(sCurrentDataLine) Like "[[]CA]*" Then
                                            NewMemo.ClipA = Trim(Replace(sCurrentDataLine, "[CA]", ""))
                                        ElseIf Trim(sCurrentDataLine) Like "[[]IQ]*" Then
                                            NewMemo.ImageQ = Trim(Replace(sCurrentDataLine, "[IQ]", ""))
                                        ElseIf Trim(sCurrentDataLine) Like "[[]IA]*" Then
                                            NewMemo.ImageA = Trim(Replace(sCurrentDataLine, "[IA]", ""))
                                        ElseIf Trim(sCurrentDataLine) Like "//*" Then
                                        Else 'add to the question, answer, or notes section of the memo.
                                            If SRS = srMode.Question Then
                                                NewMemo.Question = NewMemo.Question & ControlChars.CrLf & sCurrentDataLine
                                            ElseIf SRS = srMode.QuestionRTF Then
                                                NewMemo.QuestionRTF = NewMemo.QuestionRTF & ControlChars.CrLf & sCurrentDataLine
                                            ElseIf SRS = srMode.Answer Then
                                                NewMemo.Answer = NewMemo.Answer & ControlChars.CrLf & sCurrentDataLine
                                            ElseIf SRS = srMode.AnswerRTF Then
                                                NewMemo.AnswerRTF = NewMemo.AnswerRTF & ControlChars.CrLf & sCurrentDataLine
                                            ElseIf SRS = srMode.Notes Then
                                                NewMemo.Notes = NewMemo.Notes & ControlChars.CrLf & sCurrentDataLine
                                            End If
                                        End If
                                    Loop Until sCurrentDataLine Is Nothing
                                Else
                                    ' Reached for lines met before a [Q] branch handles them, such
                                    ' as header lines left after a blank line or lines skipped
                                    ' after an error. They are read past without effect.
                                    sCurrentDataLine = swCurrentDataStream.ReadLine
                                    LineCount += 1
                                End If
                            Catch ex As Exception
                                ' Moving one line on stops the loop from retrying the same bad
                                ' line. The partial memo is lost when the next [Q] clears it. If
                                ' the error falls in the file's last memo, though, that memo still
                                ' reaches the end-of-file check below.
                                sCurrentDataLine = swCurrentDataStream.ReadLine
                                LineCount += 1
                            End Try
                        Loop Until sCurrentDataLine Is Nothing
                        swCurrentDataStream.Close()
                        ' The end of the file ends the last memo, which is added here.
                        If NewMemo.Answer <> "" Then NewMemo.Answer = NewMemo.Answer.TrimEnd(ControlChars.CrLf.ToCharArray)
                        If isGoodMemo(NewMemo) Then cDirMemoFolder.DirMemos.Add(NewMemo)

                    End If

                Catch ex As Exception 'File not found error, or memo format toxic to parsing
                    addDataFileErrorMsg(cDirMemoFolder.Name, "MemoData.txt")
                End Try
            End If
        Next i
    End Sub
    ''' <summary>
    ''' For each selected folder (pFolder "" means all), the binary file is written first, then
    ''' MemoData.txt is rebuilt from memory in the layout fillMemoDirALs reads. Multi-line questions
    ''' and answers contain CrLf, so WriteLine turns their later lines into untagged lines, which
    ''' the reader appends back to the same field. The day and span lines come last, after all text
    ''' fields.
    ''' </summary>
    Public Shared Sub updateDataFiles(ByVal pFolder As String)
        Dim tM As New Memo
        Dim tS As String = ""
        Dim counter As Int32 = 1
        Dim MemoDirItem As MemoDir
        For Each memoDirItem In MemoDirs
            If pFolder = MemoDirItem.Name Or pFolder = "" Then
                ' This call sits outside the Try, so only failures of the text write become a file
                ' error message here.
                MemoDir.writeFileBinary(GetMemoDir(MemoDirItem.Name)) ' Write new Binary file
                counter = 1
                Try
                    ' False overwrites the file rather than appending to it.
                    Dim swDataStream As New System.IO.StreamWriter(Settings.MemoDirsFldrPath & MemoDirItem.Name & "\MemoData.txt", False, System.Text.Encoding.Unicode)
                    swDataStream.WriteLine(GetDataFileHeader(MemoDirItem.Name))
                    swDataStream.WriteLine("[DirLR]" & CType(MemoDirItem.DirLR, String))
                    swDataStream.WriteLine("[Passed]" & CType(MemoDirItem.Passed, String))
                    swDataStream.WriteLine("[Failed]" & CType(MemoDirItem.Failed, String))
                    For i As Int32 = 0 To MemoDirItem.DirMemos.Count - 1
                        tM = DirectCast(MemoDirItem.DirMemos(i), Memo)
                        ' Memos whose Dir does not match the folder name are left out of this
                        ' file.
                        If tM.Dir = MemoDirItem.Name Then
                            ' Lines starting with // are ignored on reading, so this numbering
                            ' only helps people reading the file.
                            swDataStream.WriteLine("//Memo Item " & counter.ToString & ":")
                            counter += 1
                            tS = ("[Q]" & tM.Question.ToString)
                            swDataStream.WriteLine(tS)
                            'skip writing any fields that are currently unused to keep the text file smaller.
                            tS = ("[Qrtf]" & tM.QuestionRTF.ToString)
                            ' Optional fields are skipped when short. "[Qrtf]" is 6 characters, so
                            ' with > 8 a value needs at least 3 characters to be written.
                            If tS.Length > 8 Then swDataStream.WriteLine(tS)
                            tS = ("[A]" & tM.Answer.ToString)
                            swDataStream.WriteLine(tS)
                            tS = ("[Artf]" & tM.AnswerRTF.ToString)
                            If tS.Length > 8 Then swDataStream.WriteLine(tS)
                            tS = ("[Atemp]" & tM.AnsTemplate.ToString)
                            If tS.Length > 7 Then swDataStream.WriteLine(tS)

                            tS = ("[CQ]" & tM.ClipQ.ToString)
                            ' "[CQ]" is only 4 characters, so this > 8 test writes a clip name
                            ' only when it has 5 or more characters. The same test applies to
                            ' [CA], [IQ] and [IA].
                            If tS.Length > 8 Then swDataStream.WriteLine(tS)
                            tS = ("[CA]" & tM.ClipA.ToString)
                            If tS.Length > 8 Then swDataStream.WriteLine(tS)

                            tS = ("[IQ]" & tM.ImageQ.ToString)
                            If tS.Length > 8 Then swDataStream.WriteLine(tS)
                            tS = ("[IA]" & tM.ImageA.ToString)
                            If tS.Length > 8 Then swDataStream.WriteLine(tS)

                            tS = ("[Hist]" & tM.History.ToString)
                            ' "[Hist]" is 6 characters, so any non-empty history is written.
                            ' [Atemp] and [Notes] likewise test against their own tag length.
                            If tS.Length > 6 Then swDataStream.WriteLine(tS)


                            tS = ("[Notes]" & tM.Notes.ToString)
                            If tS.Length > 7 Then swDataStream.WriteLine(tS)

                            ' The day and span lines are always written, even when zero, so a
                            ' reload reads back every schedule value.
                            tS = ("[Day]" & tM.Day.ToString)
                            swDataStream.WriteLine(tS)
                            tS = ("[DayB]" & tM.DayBuilt.ToString)
                            swDataStream.WriteLine(tS)
                            tS = ("[DayM]" & tM.DayMod.ToString)
                            swDataStream.WriteLine(tS)
                            tS = ("[DayL]" & tM.DayLearned.ToString)
                            swDataStream.WriteLine(tS)
                            tS = ("[DayR]" & tM.DayRev.ToString)
                            swDataStream.WriteLine(tS)
                            tS = ("[Span]" & tM.ReviewSpan.ToString)
                            swDataStream.WriteLine(tS)
                        End If
                    Next
                    swDataStream.Close()
                Catch ex As Exception 'File in use, perhaps, by MS Explorer, etc.
                    addDataFileErrorMsg(MemoDirItem.Name, "MemoData.txt")
                End Try
            End If
        Next
    End Sub
    ''' <summary>
    ''' Writes SimpleMemoData.txt with only the question, answer, template, media and notes fields.
    ''' It leaves out the folder statistics, rich text, history, and the day and span lines. Unlike
    ''' updateDataFiles, failures are swallowed with no message.
    ''' </summary>
    Public Shared Sub updateSimpleDataFiles(ByVal pFolder As String)
        Dim tM As New Memo
        Dim tS As String = ""
        Dim counter As Int32 = 1
        Dim MemoDirItem As MemoDir
        For Each memoDirItem In MemoDirs
            If pFolder = MemoDirItem.Name Or pFolder = "" Then
                counter = 1
                Try
                    Dim swDataStream As New System.IO.StreamWriter(Settings.MemoDirsFldrPath & MemoDirItem.Name & "\SimpleMemoData.txt", False, System.Text.Encoding.Unicode)
                    swDataStream.WriteLine(GetSimpleDataFileHeader(MemoDirItem.Name))
                    For i As Int32 = 0 To MemoDirItem.DirMemos.Count - 1
                        tM = DirectCast(MemoDirItem.DirMemos(i), Memo)
                        If tM.Dir = MemoDirItem.Name Then
                            swDataStream.WriteLine("//Memo Item " & counter.ToString & ":")
                            counter += 1
                            tS = ("[Q]" & tM.Question.ToString)
                            swDataStream.WriteLine(tS)
                            tS = ("[A]" & tM.Answer.ToString)
                            swDataStream.WriteLine(tS)
                            tS = ("[Atemp]" & tM.AnsTemplate.ToString)
                            If tS.Length > 7 Then swDataStream.WriteLine(tS)
                            tS = ("[CQ]" & tM.ClipQ.ToString)
                            If tS.Length > 8 Then swDataStream.WriteLine(tS)
                            tS = ("[CA]" & tM.ClipA.ToString)
                            If tS.Length > 8 Then swDataStream.WriteLine(tS)

                            tS = ("[IQ]" & tM.ImageQ.ToString)
                            If tS.Length > 8 Then swDataStream.WriteLine(tS)
                            tS = ("[IA]" & tM.ImageA.ToString)
                            If tS.Length > 8 Then swDataStream.WriteLine(tS)

                            tS = ("[Notes]" & tM.Notes.ToString)
                            If tS.Length > 7 Then swDataStream.WriteLine(tS)
                        End If
                    Next
                    swDataStream.Close()
                Catch ex As Exception 'File in use, perhaps, by MS Explorer, etc.
                End Try
            End If
        Next
    End Sub
    ''' <summary>
    ''' Returns the first memo, taking folders in order and then list order, that has ReviewSpan 0
    ''' or more and is due (Day not after TodayCount). With TodayCount 5000, a memo with Day 4998 is
    ''' returned and one with Day 5001 is not.
    ''' </summary>
    Public Shared Function NextMLrev(ByVal pLearnDir As String) As Memo
        If pLearnDir = "" Then
            For Each MemoDirItem As MemoDir In MemoDirs
                For Each cMemo As Memo In MemoDirItem.DirMemos
                    If cMemo.ReviewSpan >= 0 AndAlso cMemo.Day <= TodayCount Then
                        Return cMemo
                    End If
                Next
            Next
        Else
            Dim currentMemoDir As New MemoDir("", 0)
            currentMemoDir = ADM.GetMemoDir(pLearnDir)
            For Each cMemo As Memo In currentMemoDir.DirMemos
                If cMemo.ReviewSpan >= 0 AndAlso cMemo.Day <= TodayCount Then
                    Return cMemo
                End If
            Next
        End If
        ' When nothing matches, a new Memo with Question "None" is returned instead of Nothing, so
        ' callers always get an object.
        Dim aMemo As New Memo
        aMemo.Question = "None"
        Return aMemo
    End Function
    ''' <summary>
    ''' Finds the first memo with ReviewSpan from -1 down to -98, the group the lists call not yet
    ''' learned. Values of -100 and below are skipped memos, and exactly -99 falls in neither group.
    ''' </summary>
    Public Shared Function NextNMrev(ByVal pLearnDir As String) As Memo
        If pLearnDir = "" Then
            For Each MemoDirItem As MemoDir In MemoDirs
                For Each cMemo As Memo In MemoDirItem.DirMemos
                    If cMemo.ReviewSpan < 0 AndAlso cMemo.ReviewSpan > -99 Then 'we ignore the skipped memos for now...
                        Return cMemo
                    End If
                Next
            Next
        Else
            Dim currentMemoDir As New MemoDir("", 0)
            currentMemoDir = ADM.GetMemoDir(pLearnDir)
            For Each cMemo As Memo In currentMemoDir.DirMemos
                If cMemo.ReviewSpan < 0 AndAlso cMemo.ReviewSpan > -99 Then  'we are ignoring the skipped memos for now
                    Return cMemo
                End If
            Next
        End If
        Dim aMemo As New Memo
        aMemo.Question = "None"
        aMemo.Answer = ""
        Return aMemo
    End Function
    ''' <summary>
    ''' This overload returns the pIndex-th memo with ReviewSpan 0 or more, counting from 1 across
    ''' folders, with no due-date test. With spans 3, -1, 5, pIndex 2 returns the third memo.
    ''' Because the test is i &gt;= pIndex, pIndex 0 and 1 both return the first.
    ''' </summary>
    Public Shared Function NextMLrev(ByVal pLearnDir As String, ByVal pIndex As Int32) As Memo
        Dim i As Int32 = 0
        If pLearnDir = "" Then
            For Each MemoDirItem As MemoDir In MemoDirs
                For Each cMemo As Memo In MemoDirItem.DirMemos
                    If cMemo.ReviewSpan >= 0 Then
                        i += 1
                        If i >= pIndex Then
                            Return cMemo
                        End If
                    End If
                Next
            Next
        Else
            Dim currentMemoDir As New MemoDir("", 0)
            currentMemoDir = ADM.GetMemoDir(pLearnDir)
            For Each cMemo As Memo In currentMemoDir.DirMemos
                If cMemo.ReviewSpan >= 0 Then
                    i += 1
                    If i >= pIndex Then
                        Return cMemo
                    End If
                End If
            Next
        End If
        Dim aMemo As New Memo
        aMemo.Question = "None"
        Return aMemo
    End Function
    ''' <summary>
    ''' Uses the same position counting as the NextMLrev overload, over memos with ReviewSpan from
    ''' -1 to -98.
    ''' </summary>
    Public Shared Function NextNMrev(ByVal pLearnDir As String, ByVal pIndex As Int32) As Memo
        Dim i As Int32 = 0
        If pLearnDir = "" Then
            For Each MemoDirItem As MemoDir In MemoDirs
                For Each cMemo As Memo In MemoDirItem.DirMemos
                    If cMemo.ReviewSpan < 0 AndAlso cMemo.ReviewSpan > -99 Then
                        i += 1
                        If i >= pIndex Then
                            Return cMemo
                        End If
                    End If
                Next
            Next
        Else
            Dim currentMemoDir As New MemoDir("", 0)
            currentMemoDir = ADM.GetMemoDir(pLearnDir)
            For Each cMemo As Memo In currentMemoDir.DirMemos
                If cMemo.ReviewSpan < 0 AndAlso cMemo.ReviewSpan > -99 Then
                    i += 1
                    If i >= pIndex Then
                        Return cMemo
                    End If
                End If
            Next
        End If
        Dim aMemo As New Memo
        aMemo.Question = "None"
        aMemo.Answer = ""
        Return aMemo
    End Function
    ''' <summary>
    ''' Counts memos with ReviewSpan of -100 or lower, the value setReviewDate gives when called
    ''' with Passed True and MLM False.
    ''' </summary>
    Public Shared Function NextSkippedMrev(ByVal pLearnDir As String, ByVal pIndex As Int32) As Memo
        Dim i As Int32 = 0
        If pLearnDir = "" Then
            For Each MemoDirItem As MemoDir In MemoDirs
                For Each cMemo As Memo In MemoDirItem.DirMemos
                    If cMemo.ReviewSpan < -99 Then
                        i += 1
                        If i >= pIndex Then
                            Return cMemo
                        End If
                    End If
                Next
            Next
        Else
            Dim currentMemoDir As New MemoDir("", 0)
            currentMemoDir = ADM.GetMemoDir(pLearnDir)
            For Each cMemo As Memo In currentMemoDir.DirMemos
                If cMemo.ReviewSpan < -99 Then
                    i += 1
                    If i >= pIndex Then
                        Return cMemo
                    End If
                End If
            Next
        End If
        Dim aMemo As New Memo
        aMemo.Question = "None"
        aMemo.Answer = ""
        Return aMemo
    End Function
    ''' <summary>
    ''' Counts memos whose DayRev equals TodayCount. setReviewDate sets DayRev on every path except
    ''' the one that marks a memo skipped.
    ''' </summary>
    Public Shared Function NextMRevToday(ByVal pLearnDir As String, ByVal pIndex As Int32) As Memo
        Dim i As Int32 = 0
        If pLearnDir = "" Then
            For Each MemoDirItem As MemoDir In MemoDirs
                For Each cMemo As Memo In MemoDirItem.DirMemos
                    If cMemo.DayRev = TodayCount Then
                        i += 1
                        If i >= pIndex Then
                            Return cMemo
                        End If
                    End If
                Next
            Next
        Else
            Dim currentMemoDir As New MemoDir("", 0)
            currentMemoDir = ADM.GetMemoDir(pLearnDir)
            For Each cMemo As Memo In currentMemoDir.DirMemos
                If cMemo.DayRev = TodayCount Then
                    i += 1
                    If i >= pIndex Then
                        Return cMemo
                    End If
                End If
            Next
        End If
        Dim aMemo As New Memo
        aMemo.Question = "None"
        aMemo.Answer = ""
        Return aMemo
    End Function
    ''' <summary>
    ''' Sums MReadyCount over every folder, or returns it for the one named folder. The All*
    ''' counters below follow the same pattern with other MemoDir counters.
    ''' </summary>
    Public Shared Function PendingMLM(Optional ByVal pLearnDir As String = "") As Int32
        Dim i As Int32 = 0
        If pLearnDir = "" Then
            For Each currentMemoDir As MemoDir In MemoDirs
                i += currentMemoDir.MReadyCount
            Next
        Else
            Dim cMemoDir As New MemoDir("", 0)
            cMemoDir = ADM.GetMemoDir(pLearnDir)
            i = cMemoDir.MReadyCount
        End If
        Return i
    End Function
    Public Shared Function AllMLM(Optional ByVal pDir As String = "") As Int32
        Dim i As Int32 = 0
        If pDir = "" Then
            For Each currentMemoDir As MemoDir In MemoDirs
                i += currentMemoDir.MLMcount
            Next
        Else
            Dim cMemoDir As New MemoDir("", 0)
            cMemoDir = ADM.GetMemoDir(pDir)
            i = cMemoDir.MLMcount
        End If
        Return i
    End Function
    Public Shared Function AllMemosSkipped(Optional ByVal pDir As String = "") As Int32
        Dim i As Int32 = 0
        If pDir = "" Then
            For Each currentMemoDir As MemoDir In MemoDirs
                i += currentMemoDir.SkippedCount
            Next
        Else
            Dim cMemoDir As New MemoDir("", 0)
            cMemoDir = ADM.GetMemoDir(pDir)
            i = cMemoDir.SkippedCount
        End If
        Return i
    End Function
    Public Shared Function AllMemosNoXn(Optional ByVal pDir As String = "") As Int32
        Dim i As Int32 = 0
        If pDir = "" Then
            For Each currentMemoDir As MemoDir In MemoDirs
                i += currentMemoDir.MNLcount
            Next
        Else
            Dim cMemoDir As New MemoDir("", 0)
            cMemoDir = ADM.GetMemoDir(pDir)
            i = cMemoDir.MNLcount
        End If
        Return i
    End Function
    Public Shared Function AllRevToday(Optional ByVal pDir As String = "") As Int32
        Dim i As Int32 = 0
        If pDir = "" Then
            For Each currentMemoDir As MemoDir In MemoDirs
                i += currentMemoDir.RevTodayCount
            Next
        Else
            Dim cMemoDir As New MemoDir("", 0)
            cMemoDir = ADM.GetMemoDir(pDir)
            i = cMemoDir.RevTodayCount
        End If
        Return i
    End Function
    ''' <summary>
    ''' Counts every memo regardless of state, across all folders or in one.
    ''' </summary>
    Public Shared Function AllMemos(Optional ByVal pDir As String = "") As Int32
        Dim i As Int32 = 0
        If pDir = "" Then
            For Each currentMemoDir As MemoDir In MemoDirs
                i += currentMemoDir.DirMemos.Count
            Next
        Else
            Dim cMemoDir As New MemoDir("", 0)
            cMemoDir = ADM.GetMemoDir(pDir)
            i = cMemoDir.DirMemos.Count
        End If
        Return i
    End Function
    ''' <summary>
    ''' Finds pMemo's entry in its folder by QuestImagesClips and reschedules it. With MLM True, a
    ''' pass multiplies the folder rate DirLR by MaxLR and grows the span, while a failure
    ''' multiplies it by MinLR and resets the span to 1. With MLM False, a pass marks the memo
    ''' skipped (-100) and a failure starts it as learned today. If no entry matches, the memo and
    ''' the counters are left unchanged.
    ''' </summary>
    Public Shared Sub setReviewDate(ByVal pMemo As Memo, ByVal Passed As Boolean, Optional ByVal MLM As Boolean = True)
        Dim WorkingMemoDir As New MemoDir("", 0)
        Dim MinLR As Single
        Dim MaxLR As Single
        WorkingMemoDir = ADM.GetMemoDir(pMemo.Dir)
        ' DirLR is clamped to the range 0.6 to 1.4 before each update.
        If WorkingMemoDir.DirLR < 0.6 Then WorkingMemoDir.DirLR = 0.6
        If WorkingMemoDir.DirLR > 1.4 Then WorkingMemoDir.DirLR = 1.4
        Dim rl As Single = Settings.RetentionLevel / 100.0F
        ' Example with RetentionLevel 90 and Inertia 10: rl is 0.9, MaxLR is 1 + 0.1/10 = 1.01,
        ' and MinLR is 1 - 0.9/10 = 0.91. A pass nudges the rate up slightly and a failure cuts it
        ' by more.
        MaxLR = 1.0F + ((1.0F - rl) / Settings.Inertia)
        MinLR = 1.0F - (rl / Settings.Inertia)
        Dim span As Int32 = 1
        For Each currentMemo As Memo In WorkingMemoDir.DirMemos
            If pMemo.QuestImagesClips = currentMemo.QuestImagesClips Then
                If Passed = True AndAlso MLM Then 'Passed the memory test
                    WorkingMemoDir.DirLR *= CType(MaxLR, Single)
                    WorkingMemoDir.Passed += 1
                    ' Example: span 4 and DirLR 1.01 give Ceiling(4 × 1.01 × 1.5 + 0.5) =
                    ' Ceiling(6.56) = 7 days. A span of 0 or below yields at most 1 and is raised
                    ' to 2 by the clamp; 730 is the upper limit.
                    pMemo.ReviewSpan = CType(Math.Ceiling((pMemo.ReviewSpan * WorkingMemoDir.DirLR * 1.5) + 0.5), Int32)
                    If pMemo.ReviewSpan < 2 Then pMemo.ReviewSpan = 2
                    If pMemo.ReviewSpan > 730 Then pMemo.ReviewSpan = 730
                    pMemo.Day = TodayCount + pMemo.ReviewSpan
                    pMemo.DayRev = TodayCount
                    ' Each graded review adds one mark to History: a check for a pass, a circle
                    ' for a failure.
                    pMemo.History = pMemo.History & "✔"
                ElseIf MLM Then 'failed memory test
                    WorkingMemoDir.DirLR *= CType(MinLR, Single)
                    WorkingMemoDir.Failed += 1
                    pMemo.ReviewSpan = 1
                    pMemo.Day = TodayCount + pMemo.ReviewSpan
                    pMemo.DayRev = TodayCount
                    pMemo.History = pMemo.History & "○"
                End If
                ' This block is separate from the one above, so with MLM False only this block
                ' acts: the rate is not multiplied and the counters stay the same.
                If Passed = True AndAlso Not MLM Then
                    pMemo.ReviewSpan = -100
                    pMemo.Day = -100
                ElseIf Not MLM Then
                    pMemo.ReviewSpan = 1
                    pMemo.Day = TodayCount + pMemo.ReviewSpan
                    pMemo.DayLearned = TodayCount
                    pMemo.DayRev = TodayCount
                End If
                ' pMemo replaces the folder's entry at the position GetMemoDirPosition gives for
                ' the matched memo. Returning right after ends the For Each before it can move on
                ' over the changed list.
                WorkingMemoDir.DirMemos(GetMemoDirPosition(currentMemo)) = pMemo
                cDM = pMemo
                Return
            End If
        Next
    End Sub
    ''' <summary>
    ''' Days counts whole elapsed days and drops the hours, so the number changes at local midnight.
    ''' The BeginTime values are reset only when the count changes, so repeated calls on the same
    ''' day leave them alone.
    ''' </summary>
    Public Shared Sub SetTodayCount()
        Dim intt As Int32
        Dim x As Date
        x = New Date(2007, 1, 1)
        Dim s As TimeSpan = Date.Now.Subtract(x)
        intt = s.Days
        If intt <> TodayCount Then
            TodayCount = intt
            MI.BeginTime = System.DateTime.Now
            GWB.BeginTime = System.DateTime.Now
        End If
    End Sub
    ''' <summary>
    ''' ByRef because the memo itself is updated before the duplicate test. The size checks form one
    ''' ElseIf chain, so only the first failing size rule is reported. The limits are 200000
    ''' characters for question and answer, and 2000 for notes and answer template.
    ''' </summary>
    Public Shared Function isGoodMemo(ByRef fMemo As Memo) As Boolean
        Dim isGood As Boolean = True
        'Check for required question field
        If fMemo.Question = vbNullString Then
            isGood = False
            addReportError("Memos must have a Question.", fMemo.Dir)
        ElseIf fMemo.Question.Length < 1 Then
            isGood = False
            addReportError("Memos must have a Question.", fMemo.Dir)
            'ensure each text field is not too big
        ElseIf fMemo.Question.Length > 200000 Then
            isGood = False
            addReportError("Questions cannot be more than " & (200000).ToString & " characters.", fMemo.Dir)
        ElseIf fMemo.Answer.Length > 200000 Then
            isGood = False
            addReportError("Answers cannot be more than " & (200000).ToString & " characters.", fMemo.Dir)
        ElseIf fMemo.Notes.Length > 2000 Then
            isGood = False
            addReportError("Notes cannot be more than " & (2000).ToString & " characters.", fMemo.Dir)
        ElseIf fMemo.AnsTemplate.Length > 2000 Then
            isGood = False
            addReportError("Answer Templates cannot be more than " & (2000).ToString & " characters.", fMemo.Dir)
        End If
        ' The duplicate check runs even after a size error, so one memo can add two messages. It
        ' compares QuestImagesClips, so the key is built first.
        fMemo.buildQuestImagesClips()
        If Not IsUniqueInFolder(fMemo) Then
            isGood = False
            addReportError("Duplicate Memo found (combined Question/Images/Audio).", fMemo.Dir)
        End If
        Return isGood
    End Function
    Public Shared Sub addReportError(ByVal fMessage As String, ByVal MemoFolder As String)
        FileErrors &= "ERROR! " & fMessage & "  See " & MemoFolder
        FileErrors &= ".txt at or above line " & (LineCount - 1).ToString
        FileErrors &= vbCrLf
    End Sub
    ''' <summary>
    ''' Every header line starts with //, which fillMemoDirALs ignores, so the header text can
    ''' change without affecting parsing. The folder name appears in upper case, and the write time
    ''' uses the current culture's short formats.
    ''' </summary>
    Public Shared Function GetDataFileHeader(ByVal fFolder As String) As String
        fFolder = fFolder.ToUpper()
        Dim fHeader As String = "//This is the MemoData.txt file (Microsoft Unicode or Little Endian Unicode) in the " & fFolder
        fHeader &= " folder." & vbCrLf
        fHeader &= "//" & vbCrLf
        fHeader &= "//This human-readable file is used when a more efficient MemoData.aiv file is not available.  MideTix builds or updates this file when Memos in this folder are added, deleted, edited, or learned." & vbCrLf
        fHeader &= "//" & vbCrLf
        fHeader &= "//Updated by MideTix.exe: " & DateTime.Now.ToShortDateString & " " & DateTime.Now.ToShortTimeString & vbCrLf
        fHeader &= "//"
        Return fHeader
    End Function
    ''' <summary>
    ''' Same comment-only header with instructions. fillMemoDirALs opens only MemoData.txt, so this
    ''' file is never read back as it stands.
    ''' </summary>
    Public Shared Function GetSimpleDataFileHeader(ByVal fFolder As String) As String
        fFolder = fFolder.ToUpper()
        Dim fHeader As String = "//This is the SimpleMemoData.txt file (Microsoft Unicode or Little Endian Unicode) in the " & fFolder
        fHeader &= " folder." & vbCrLf
        fHeader &= "//" & vbCrLf
        fHeader &= "//This human-readable file is not read by MideTix, but is written when Memos in this folder are added, deleted, or edited.  This file, or files in this form can be read (loaded) by MideTix in a Memo Data folder by (1) deleting/renaming any MemoData.aiv files, (2) deleting/renaming any MemoData.txt file, and (3) renaming this file ""MemoData.txt""" & vbCrLf
        fHeader &= "//" & vbCrLf
        fHeader &= "//Lines in this file beginning with two forward slashes are comment lines, and are not required.  Indeed, the only required lines are the Memo Question lines beginning with ""[Q]""" & vbCrLf
        fHeader &= "//" & vbCrLf
        fHeader &= "//Updated by MideTix.exe: " & DateTime.Now.ToShortDateString & " " & DateTime.Now.ToShortTimeString & vbCrLf
        fHeader &= "//"
        Return fHeader
    End Function
    ''' <summary>
    ''' Each folder needs MemoData.txt plus Memo Images and Memo Clips subfolders. In the Memo Data
    ''' folder beside the program, a folder missing any of them is reported and skipped. Elsewhere,
    ''' the first gap switches the data path to its default, refills the names and checks again from
    ''' the start.
    ''' </summary>
    Public Shared Sub ensureDataSubFoldersAndFiles()
        For Each str As String In MemoDirNames
            ' At the default location there is nowhere else to switch to: the folder is reported.
            If Settings.MemoDirsFldrPath = Application.StartupPath + "\Memo Data\" AndAlso Not (Util.TextFilePresent(Settings.MemoDirsFldrPath & str & "\MemoData.txt") _
                AndAlso Util.DirectoryPresent(Settings.MemoDirsFldrPath & str & "\Memo Images") AndAlso Util.DirectoryPresent(Settings.MemoDirsFldrPath & str & "\Memo Clips")) Then
                addDataFileErrorMsg(str)
                Continue For
            End If
            ' The Exit Sub after each recursive call is required: fillMemoDirNames has just
            ' cleared and refilled MemoDirNames, so this For Each must not go on over it. The
            ' recursion stops switching once the path equals the default tested above, since that
            ' case reports and continues instead.
            If Not Util.TextFilePresent(Settings.MemoDirsFldrPath & str & "\MemoData.txt") Then
                Settings.setMemoDataFldrDefaultValue()
                fillMemoDirNames()
                ensureDataSubFoldersAndFiles() 'RECURSIVE CALL to Sub to check for the new set of folders
                Exit Sub
            ElseIf Not Util.DirectoryPresent(Settings.MemoDirsFldrPath & str & "\Memo Images") Then
                Settings.setMemoDataFldrDefaultValue()
                fillMemoDirNames()
                ensureDataSubFoldersAndFiles() 'RECURSIVE CALL to Sub to check for the new set of folders
                Exit Sub
            ElseIf Not Util.DirectoryPresent(Settings.MemoDirsFldrPath & str & "\Memo Clips") Then
                Settings.setMemoDataFldrDefaultValue()
                fillMemoDirNames()
                ensureDataSubFoldersAndFiles() 'RECURSIVE CALL to Sub to check for the new set of folders
                Exit Sub
            End If
        Next
        ' Checked once after the folder loop. A missing subfolder here is only reported.
        If Not Util.DirectoryPresent(Application.StartupPath & "\Program Data\Ella Images") Then
            addSubFolderErrorMsg("Program Data", "Ella Images")
        End If
    End Sub
    ''' <summary>
    ''' Returns False when the folder already exists or any step fails. On success it has made the
    ''' folder, its two subfolders and a one-line MemoData.txt, and then saves and reloads
    ''' everything.
    ''' </summary>
    Public Shared Function DataFolderCreated(ByVal pFolderName As String) As Boolean
        DataFolderCreated = True
        Try
            If Not IO.Directory.Exists(Settings.MemoDirsFldrPath & pFolderName) Then
                IO.Directory.CreateDirectory(Settings.MemoDirsFldrPath & pFolderName)
            Else
                DataFolderCreated = False
                Exit Function
            End If
            IO.Directory.CreateDirectory(Settings.MemoDirsFldrPath & pFolderName & "\Memo Images")
            IO.Directory.CreateDirectory(Settings.MemoDirsFldrPath & pFolderName & "\Memo Clips")

            ' The single line starts with //, so the new file parses as a folder with no memos.
            Dim sw As New StreamWriter(Settings.MemoDirsFldrPath & pFolderName & "\MemoData.txt", True, System.Text.Encoding.Unicode)
            sw.WriteLine("//Unicode (little-endian byte order) MemoData.txt, for use in the """ & pFolderName & """ folder [" & DateTime.Now.ToShortDateString & "]")
            sw.Close()
            ' This entry lasts only until populateMemoDirs below replaces the whole list.
            MemoDirs.Add(New MemoDir(pFolderName, MemoDirs.Count))
        Catch ex As Exception
            Try
                ' Directory.Delete without the recursive flag removes only an empty folder. If a
                ' subfolder was already made, the call throws and the inner Catch returns False
                ' with the partial folder left in place.
                IO.Directory.Delete(Settings.MemoDirsFldrPath & pFolderName)
                DataFolderCreated = False
                Exit Function
            Catch e1 As Exception
                DataFolderCreated = False
                Exit Function
            End Try
        End Try
        ' Every folder is saved first so in-memory changes are kept, because populateMemoDirs then
        ' replaces all MemoDir objects and fillMemoDirALs rereads the files. Refilling the names
        ' gives the new folder its ordered place.
        updateDataFiles("")
        updateSimpleDataFiles("")
        fillMemoDirNames()
        populateMemoDirs()
        fillMemoDirALs()
    End Function
    ''' <summary>
    ''' With no file name the whole folder is reported; with one, that file inside it. Messages are
    ''' appended to GWB.ErrorBox_Text, each followed by a blank line.
    ''' </summary>
    Public Shared Sub addDataFileErrorMsg(ByVal fFolder As String, Optional ByVal fFile As String = "")
        If fFile = "" Then
            GWB.ErrorBox_Text &= ("CRITICAL ERROR: the """ & fFolder & """ folder is missing or corrupted.  " & _
            "Close MideTix, then restore the " & fFolder & " folder, which should be in the directory set for Memo Data.  " & _
            "An empty folder is acceptable." & vbCrLf & vbCrLf)
        Else
            GWB.ErrorBox_Text &= ("CRITICAL ERROR: the " & fFile & " file in the """ & fFolder & _
            """ folder is missing, corrupted, or open by another program.  " & _
            "Close MideTix and any programs that may be using it.  You may need to restore " & _
            fFile & " to " & fFolder & ", which should be in the directory set for Memo Data." & _
            vbCrLf & vbCrLf)
        End If
    End Sub
    ''' <summary>
    ''' Reports a missing subfolder inside a named folder, appended to the same error text.
    ''' </summary>
    Public Shared Sub addSubFolderErrorMsg(ByVal fFolder As String, ByVal fSub As String)
        GWB.ErrorBox_Text &= ("CRITICAL ERROR: the " & fSub & " folder in the """ & fFolder & _
        """ folder is missing or corrupted.  Close MideTix and any programs that may be using it.  You may " & _
        "need to restore " & fSub & " to """ & fFolder & """" & vbCrLf & vbCrLf)
    End Sub
    ''' <summary>
    ''' Builds MemoDirNames from the data path's subfolders in four passes, using "Program Data" as
    ''' a marker for names already placed or left out. Each pass inserts at the front, so later
    ''' passes end up first: custom folder, basic-sounding names, other names, advanced-sounding
    ''' names. Example: folders "basic one", "beta", "expert two", "beginner three" come out as
    ''' "beginner three", "basic one", "beta", "expert two". Within a group the order is the reverse
    ''' of the listing.
    ''' </summary>
    Public Shared Sub fillMemoDirNames()
        MemoDirNames.Clear()
        Dim cDirName As String
        Dim SortedListDirNames As New ArrayList
        Dim bCustomMemoDataFolderFound As Boolean = False
        Dim DirsArray() As String = System.IO.Directory.GetDirectories(Settings.MemoDirsFldrPath)
        SortedListDirNames.Clear()
        Dim DirCounter As Int32 = 0
        For Each cDirName In DirsArray
            DirCounter += 1
            ' The counter rises before the test, so 99 folders are accepted and the 100th triggers
            ' the message and stops the scan.
            If DirCounter > 99 Then 'ignore any Memo Folders after the 99th
                FileErrors &= "ERROR! There are " & (DirsArray.Length).ToString & " Memo Data folders in the MideTix.exe folder, when the maximum allowed is 99. Some folders will not be used." & vbCrLf
                Exit For
            End If
            ' Each path, with "/" turned into "\", goes through Util.FragAftRev, and the result is
            ' stored as the name.
            SortedListDirNames.Add(Util.FragAftRev(Replace(cDirName, "/", "\"), "\"))
        Next
        For DirCounter = 0 To SortedListDirNames.Count - 1
            cDirName = SortedListDirNames(DirCounter).ToString
            ' A real folder named "Program Data" is never listed, since it equals the marker the
            ' passes skip.
            If Util.LikeAny(cDirName, "*.OLD", "*.HIDE") Then 'leave out old or hidden MemoDirs
                SortedListDirNames(DirCounter) = "Program Data"
            ElseIf cDirName Like "My Custom Memos" Then 'make sure Custom Memos is the first folder
                SortedListDirNames(DirCounter) = "Program Data"
                bCustomMemoDataFolderFound = True
            End If
        Next
        For DirCounter = 0 To SortedListDirNames.Count - 1
            cDirName = SortedListDirNames(DirCounter).ToString
            If Util.LikeAny(cDirName, "*advance*", "*expert*", "*professional*", "*master*", "*black?belt*", "*blackbelt*") Then 'advanced folders end up at the bottom
                SortedListDirNames(DirCounter) = "Program Data"
                ' Each advanced name goes to the front for now. The later passes insert in front
                ' of it, which leaves these names last.
                MemoDirNames.Insert(0, cDirName)
            End If
        Next
        For DirCounter = 0 To SortedListDirNames.Count - 1
            cDirName = SortedListDirNames(DirCounter).ToString
            If cDirName Like "Program Data" Then Continue For
            If Util.LikeAny(cDirName, "*basic*", "*beginn*", "*fundamental*", "*junior*", "*starting*", "*manual*", "*handbook*") Then Continue For
            'intermediate folders go above the advanced ones
            SortedListDirNames(DirCounter) = "Program Data"
            MemoDirNames.Insert(0, cDirName)
        Next
        For DirCounter = 0 To SortedListDirNames.Count - 1
            cDirName = SortedListDirNames(DirCounter).ToString
            If cDirName Like "Program Data" Then Continue For
            MemoDirNames.Insert(0, cDirName)
        Next
        ' Inserted last so it ends up first.
        If bCustomMemoDataFolderFound Then MemoDirNames.Insert(0, "My Custom Memos")
        MemoDirNamesSorted.Clear()
        Dim SortedCD As String
        For Each SortedCD In MemoDirNames
            MemoDirNamesSorted.Add(SortedCD)
        Next
        ' ArrayList.Sort uses the default comparer, which does not follow Option Compare Text.
        MemoDirNamesSorted.Sort()
    End Sub
    ''' <summary>
    ''' Replaces every MemoDir with a new one per name, so memos loaded into the old objects are
    ''' dropped until fillMemoDirALs runs again.
    ''' </summary>
    Public Shared Sub populateMemoDirs()
        MemoDirs.Clear()
        For i As Int32 = 0 To MemoDirNames.Count - 1
            MemoDirs.Add(New MemoDir(MemoDirNames(i), i))
        Next
    End Sub
    Public Shared Sub resetLearning(Optional ByVal pDir As String = "")
        ' With "", every folder is reset by position, which assumes MemoDirs and MemoDirNames have
        ' the same length.
        If pDir = "" Then
            For i As Int32 = 0 To MemoDirNames.Count - 1
                DirectCast(MemoDirs(i), MemoDir).resetLearning()
            Next
        Else
            Dim MData As MemoDir = ADM.GetMemoDir(pDir)
            MData.resetLearning()
        End If
    End Sub
    ''' <summary>
    ''' Builds an RTF document: a Verdana font table, a color table whose first entry (\cf1) colors
    ''' the item numbers and second (\cf2) the file lines, then one numbered entry per search
    ''' result. \fs23 is 11.5 points, since RTF sizes are in half points. Returns "" when there are
    ''' no results.
    ''' </summary>
    Public Shared Function SearchResultMemoList() As String
        If SearchResultMemos.Count <= 0 Then Return ""
        Dim sList As String = "{\rtf1\ansi\deff0{\fonttbl{\f0\fnil\fcharset0 Verdana;}}" & vbCrLf
        sList &= "{\colortbl ;\red128\green0\blue128;\red0\green0\blue255;}" & vbCrLf
        sList &= "\viewkind4\uc1\pard\cf0\lang1033\f0\fs23 First line of each Question in the last Search Results:" & vbCrLf
        sList &= "\par\par"
        For i As Int32 = 0 To SearchResultMemos.Count - 1
            Dim cMemo As Memo = DirectCast(SearchResultMemos(i), Memo)
            sList &= RTFListQuestion(i, cMemo.Question)
            sList &= RTFListFiles(cMemo)
        Next
        sList &= vbCrLf & "}"
        Return sList
    End Function
    Public Shared Function NewMemoList() As String
        ' Loops AllMemosNoXn times and fetches item i+1 with NextNMrev, which rescans from the
        ' first folder on every call. If the count and the selection disagree, the extra entries
        ' show the "None" placeholder.
        Dim AllQuestionsCount As Int32 = AllMemosNoXn("")
        If AllQuestionsCount <= 0 Then Return ""
        Dim sList As String = "{\rtf1\ansi\deff0{\fonttbl{\f0\fnil\fcharset0 Verdana;}}" & vbCrLf
        sList &= "{\colortbl ;\red128\green0\blue128;\red0\green0\blue255;}" & vbCrLf
        sList &= "\viewkind4\uc1\pard\cf0\lang1033\f0\fs23 First line of each Question in Memos not yet Learned or Skipped:" & vbCrLf
        sList &= "\par\par"
        For i As Int32 = 0 To AllQuestionsCount - 1
            Dim cMemo As Memo = NextNMrev("", i + 1)
            sList &= RTFListQuestion(i, cMemo.Question)
            sList &= RTFListFiles(cMemo)
        Next
        sList &= vbCrLf & "}"
        Return sList
    End Function
    Public Shared Function SkippedMemoList() As String
        ' Same layout; items come from NextSkippedMrev by position, bounded by AllMemosSkipped.
        Dim AllQuestionsCount As Int32 = AllMemosSkipped("")
        If AllQuestionsCount <= 0 Then Return ""
        Dim sList As String = "{\rtf1\ansi\deff0{\fonttbl{\f0\fnil\fcharset0 Verdana;}}" & vbCrLf
        sList &= "{\colortbl ;\red128\green0\blue128;\red0\green0\blue255;}" & vbCrLf
        sList &= "\viewkind4\uc1\pard\cf0\lang1033\f0\fs23 First line of each Question in Memos you have Skipped:" & vbCrLf
        sList &= "\par\par"
        For i As Int32 = 0 To AllQuestionsCount - 1
            Dim cMemo As Memo = NextSkippedMrev("", i + 1)
            sList &= RTFListQuestion(i, cMemo.Question)
            sList &= RTFListFiles(cMemo)
        Next
        sList &= vbCrLf & "}"
        Return sList
    End Function
    Public Shared Function MLMMemoList() As String
        ' Bounded by AllMLM but filled from the NextMLrev overload that ignores due dates, so
        ' learned memos are listed by position whether due or not.
        Dim AllLMcount As Int32 = AllMLM("")
        If AllLMcount <= 0 Then Return ""
        Dim sList As String = "{\rtf1\ansi\deff0{\fonttbl{\f0\fnil\fcharset0 Verdana;}}" & vbCrLf
        sList &= "{\colortbl ;\red128\green0\blue128;\red0\green0\blue255;}" & vbCrLf
        sList &= "\viewkind4\uc1\pard\cf0\lang1033\f0\fs23 First line of each Question in all Learned Memos:" & vbCrLf
        sList &= "\par\par"
        For i As Int32 = 0 To AllLMcount - 1
            Dim cMemo As Memo = NextMLrev("", i + 1)
            sList &= RTFListQuestion(i, cMemo.Question)
            sList &= RTFListFiles(cMemo)
        Next
        sList &= vbCrLf & "}"
        Return sList
    End Function
    Public Shared Function TodayMemoList() As String
        ' Bounded by AllRevToday and filled from NextMRevToday by position.
        Dim AllRevtodayCount As Int32 = AllRevToday("")
        If AllRevtodayCount <= 0 Then Return ""
        Dim sList As String = "{\rtf1\ansi\deff0{\fonttbl{\f0\fnil\fcharset0 Verdana;}}" & vbCrLf
        sList &= "{\colortbl ;\red128\green0\blue128;\red0\green0\blue255;}" & vbCrLf
        sList &= "\viewkind4\uc1\pard\cf0\lang1033\f0\fs23 First line of each Question in all Memos Learned or Reviewed today:" & vbCrLf
        sList &= "\par\par"
        For i As Int32 = 0 To AllRevtodayCount - 1
            Dim cMemo As Memo = NextMRevToday("", i + 1)
            sList &= RTFListQuestion(i, cMemo.Question)
            sList &= RTFListFiles(cMemo)
        Next
        sList &= vbCrLf & "}"
        Return sList
    End Function
    ''' <summary>
    ''' pI is zero-based and shown as pI + 1. A question containing CrLf, CR or LF is first passed
    ''' through Util.FragPriorAll with that separator. The padding before the number shrinks as the
    ''' number gains digits: pI 8 shows 9 with the most padding, pI 9 shows 10, and pI 99 shows 100
    ''' with the least.
    ''' </summary>
    Public Shared Function RTFListQuestion(ByVal pI As Int32, ByVal pTextQuestion As String) As String
        Dim sList As String
        If pTextQuestion Like "*" & vbCrLf & "*" Then pTextQuestion = Util.FragPriorAll(pTextQuestion, vbCrLf)
        If pTextQuestion Like "*" & vbCr & "*" Then pTextQuestion = Util.FragPriorAll(pTextQuestion, vbCr)
        If pTextQuestion Like "*" & vbLf & "*" Then pTextQuestion = Util.FragPriorAll(pTextQuestion, vbLf)
        If pI < 9 Then
            sList = (vbCrLf & "\pard\cf1\b\i\fs23     " & (pI + 1).ToString & ".\cf0\b0\i0   " & pTextQuestion & "\par")
        ElseIf pI < 99 Then
            sList = (vbCrLf & "\pard\cf1\b\i\fs23   " & (pI + 1).ToString & ".\cf0\b0\i0   " & pTextQuestion & "\par")
        Else
            sList = (vbCrLf & "\pard\cf1\b\i\fs23 " & (pI + 1).ToString & ".\cf0\b0\i0   " & pTextQuestion & "\par")
        End If
        Return sList
    End Function
    ''' <summary>
    ''' Returns "" when the memo names no images or clips; otherwise it adds one smaller, italic
    ''' line per non-empty name. The function name serves as the result variable. It starts as
    ''' Nothing, which &amp; treats as "", so the first append works.
    ''' </summary>
    Public Shared Function RTFListFiles(ByVal pMemo As Memo) As String
        If pMemo.ImageQ = "" AndAlso pMemo.ImageA = "" AndAlso pMemo.ClipQ = "" AndAlso pMemo.ClipA = "" Then Return ""
        If pMemo.ImageQ <> "" Then RTFListFiles &= (vbCrLf & "\cf2\i\fs20             Question Image:  " & pMemo.ImageQ & "\par")
        If pMemo.ImageA <> "" Then RTFListFiles &= (vbCrLf & "\cf2\i\fs20             Answer Image:  " & pMemo.ImageA & "\par")
        If pMemo.ClipQ <> "" Then RTFListFiles &= (vbCrLf & "\cf2\i\fs20             Question Audio:  " & pMemo.ClipQ & "\par")
        If pMemo.ClipA <> "" Then RTFListFiles &= (vbCrLf & "\cf2\i\fs20             Answer Audio:  " & pMemo.ClipA & "\par")
    End Function
End Class
