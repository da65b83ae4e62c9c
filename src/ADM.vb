' Validates memo input, stores it in the in-memory folder lists, and copies any referenced image
' or audio files into that folder's subdirectories. CheckAdd is the main path: it trims the input,
' rejects blank, default or oversized content, and copies the fields into the shared NewMemo. It
' then resolves media, builds the identity key and either inserts a unique memo or swaps out cDM,
' after which Mem rewrites the data files. The lookup helpers scan Mem.MemoDirs by Name.
' LocalTypeBinder remaps type names during deserialization. Option Compare Text makes every = and
' Like below case-insensitive, folder names and identity keys included.
Option Compare Text
Option Explicit On
Option Strict On

Imports System.IO

Public Class ADM

    'AVL Data Manager module
    Public Shared cDM As Memo 'current Memo
    Public Shared CopyPasteMemo As Memo 'to copy from
    Public Shared CopyMoveMemo As Memo 'to copy or move from
    Public Shared EditMemo As Memo 'from current Memo, temp to edit
    ''' <summary>
    ''' Must already hold an instance before CheckAdd runs, because CheckAdd calls Clear on it and
    ''' then fills and inserts this same object.
    ''' </summary>
    Public Shared NewMemo As Memo 'blank Memo for adding new memos

    ''' <summary>
    ''' Returns a message for the user in every case: a rejection reason, or a success text once the
    ''' memo is stored and the data files are rewritten. pInsertPoint is a list index that
    ''' insertMemo may fall back from.
    ''' </summary>
    Public Shared Function CheckAdd(ByVal pMemo As Memo, ByVal pInsertPoint As Integer, ByVal pFolder As String, ByVal pReplace As Boolean) As String
        ' Trailing CR and LF characters go first, then Trim strips the spaces around what is left.
        pMemo.Notes = Trim(pMemo.Notes.TrimEnd(ControlChars.CrLf.ToCharArray))
        pMemo.AnswerRTF = Trim(pMemo.AnswerRTF.TrimEnd(ControlChars.CrLf.ToCharArray))
        pMemo.QuestionRTF = Trim(pMemo.QuestionRTF.TrimEnd(ControlChars.CrLf.ToCharArray))
        pMemo.Answer = pMemo.Answer.TrimEnd(ControlChars.CrLf.ToCharArray)
        pMemo.Answer = pMemo.Answer.TrimEnd(CType(" ", Char))
        ' Trailing CR, LF and spaces are removed in any mix, so a question of only line breaks
        ' becomes "" and is rejected below.
        pMemo.Question = pMemo.Question.TrimEnd((ControlChars.CrLf & " ").ToCharArray)
        pMemo.Question = pMemo.Question.TrimEnd(CType(" ", Char))
        pFolder = Trim(pFolder)
        pMemo.AnsTemplate = Trim(pMemo.AnsTemplate)
        pMemo.ImageQpath = Trim(pMemo.ImageQpath)
        pMemo.ImageApath = Trim(pMemo.ImageApath)
        pMemo.ClipQpath = Trim(pMemo.ClipQpath)
        pMemo.ClipApath = Trim(pMemo.ClipApath)
        If pMemo.Question = "" Then
            Return "Sorry.  I cannot accept a blank question.  Please think of something to ask."
        End If
        ' The asterisks let the placeholder match anywhere in the question, in any letter case.
        If pMemo.Question Like "*Type or Paste (Crtl+V) Question here.*" Then
            Return "I see default text in the Question." & ControlChars.CrLf & "Please change the Question."
        End If
        ' The limit counts characters of the RTF string, so formatting markup counts toward it,
        ' not only the visible text.
        If pMemo.AnswerRTF.Length > 8388608 Then
            Return "The answer is too big.  Please reduce the size."
        End If

        If pMemo.QuestionRTF.Length > 8388608 Then
            Return "The question is too big.  Please reduce the size."
        End If

        If pMemo.Notes.Length > 2000 Then
            Return "The notes are too big.  Please reduce the size."
        End If

        If pMemo.AnsTemplate.Length > 2000 Then
            Return "The answer template is too long.  Please reduce the size."
        End If
        'clear default text
        pMemo.Notes = Trim(Replace(pMemo.Notes, "Notes, e.g. author, website, source (optional)", ""))
        pMemo.AnsTemplate = Trim(Replace(pMemo.AnsTemplate, "Template for Answers, e.g. A, 3, Osmium (optional)", ""))
        pMemo.Answer = Trim(Replace(pMemo.Answer, "Type or Paste (Crtl+V) Answer here (optional)", ""))
        pMemo.AnswerRTF = Trim(Replace(pMemo.AnswerRTF, "Type or Paste (Crtl+V) Answer here (optional)", ""))
        'copy to a temp memo
        NewMemo.Clear()
        NewMemo.Dir = pFolder
        NewMemo.Notes = pMemo.Notes
        NewMemo.Question = pMemo.Question
        NewMemo.QuestionRTF = pMemo.QuestionRTF
        NewMemo.Answer = pMemo.Answer
        NewMemo.AnswerRTF = pMemo.AnswerRTF
        NewMemo.AnsTemplate = pMemo.AnsTemplate
        NewMemo.DayBuilt = pMemo.DayBuilt
        Dim Resp As String
        'deal with images and clips
        'Is there a file path? 
        'is it unusable?
        Resp = RespUnusableImage(NewMemo, pMemo.ImageQpath, True)
        If Resp <> "" Then
            Return Resp
        End If
        Resp = RespUnusableImage(NewMemo, pMemo.ImageApath, False)
        If Resp <> "" Then
            Return Resp
        End If
        Resp = RespUnusableClip(NewMemo, pMemo.ClipQpath, True)
        If Resp <> "" Then
            Return Resp
        End If
        Resp = RespUnusableClip(NewMemo, pMemo.ClipApath, False)
        If Resp <> "" Then
            Return Resp
        End If
        ' An edited memo keeps its original build day; only a memo without one is stamped with
        ' today.
        If NewMemo.DayBuilt <= 0 Then
            NewMemo.DayBuilt = Mem.TodayCount
        End If
        NewMemo.DayMod = Mem.TodayCount
        ' Called after ImageQ, ImageA, ClipQ and ClipA are set. QuestImagesClips is the key that
        ' IsUniqueInFolder and GetMemoDirPosition compare.
        NewMemo.buildQuestImagesClips()
        ' The duplicate check runs only when adding. When replacing, DeletedMemo removes cDM from
        ' its own folder and saves it, then NewMemo goes into pFolder, which lets a memo move
        ' between folders.
        If pReplace = False AndAlso IsUniqueInFolder(NewMemo) = False Then
            Return "Another Memo has the same question/images/audio in """ & pFolder & ".""  Please change to save."
        ElseIf pReplace = True Then
            If DeletedMemo() = True Then
                insertMemo(NewMemo, pInsertPoint)
                Mem.updateDataFiles(pFolder)
                Mem.updateSimpleDataFiles(pFolder)
                Return "Memo successfully changed and/or moved within " & ControlChars.CrLf & """" & pFolder & "."""
            Else
                Return "Memo already saved in " & ControlChars.CrLf & """" & pFolder & "."""
            End If
        Else
            insertMemo(NewMemo, pInsertPoint)
            Mem.updateDataFiles(pFolder)
            Mem.updateSimpleDataFiles(pFolder)
            Return "Memo successfully added to " & ControlChars.CrLf & """" & pFolder & "."""
        End If
    End Function

    ''' <summary>
    ''' An index inside the list inserts there; anything else appends. With 5 memos, an index of 2
    ''' inserts at 2, while 5 or -1 appends. The object added is the shared NewMemo.
    ''' </summary>
    Private Shared Sub insertMemo(ByVal fMemo As Memo, ByVal fInsertPt As Integer)
        If fInsertPt < ADM.GetDirMemoCount(fMemo.Dir) And fInsertPt >= 0 Then
            ADM.GetMemoDir(fMemo.Dir).DirMemos.Insert(fInsertPt, NewMemo)
        Else
            ADM.GetMemoDir(fMemo.Dir).DirMemos.Add(NewMemo)
        End If
    End Sub

    ''' <summary>
    ''' Returns False when cDM cannot be located; otherwise it returns True, after removing cDM and
    ''' rewriting the files of its folder.
    ''' </summary>
    Public Shared Function DeletedMemo() As Boolean
        If ADM.GetMemoDirPosition(cDM) = -1 Then
            Return False
        ElseIf cDM.Question <> "" Then
            removeMemoFromDir(cDM)
            Mem.updateDataFiles(cDM.Dir)
            Mem.updateSimpleDataFiles(cDM.Dir)
        End If
        Return True
    End Function

    ''' <summary>
    ''' Deletes the folder and everything in it, then reloads all data through
    ''' Mem.loadInitialValues. A missing folder still returns True; any exception returns False.
    ''' </summary>
    Public Shared Function DeletedDir(ByVal pFolder As String) As Boolean
        'remove a memodir
        Try
            If Directory.Exists(Settings.MemoDirsFldrPath & pFolder) Then
                Directory.Delete(Settings.MemoDirsFldrPath & pFolder, True)
                Mem.loadInitialValues()
            End If
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function

    ''' <summary>
    ''' A blank path or either image placeholder returns "" and leaves the memo unchanged. Otherwise
    ''' only the file name is kept, and it is copied into the folder's Memo Images subdirectory.
    ''' </summary>
    Private Shared Function RespUnusableImage(ByRef fMemo As Memo, ByVal iPath As String, ByVal ImageQuest As Boolean) As String
        Dim fFileName As String
        Dim fFolder As String
        If iPath = "" Or iPath = Nothing Then
            Return ""
        End If
        If iPath Like Trim("Image to show with Question (optional)") Then
            Return ""
        End If
        If iPath Like Trim("Image to show with Answer (optional)") Then
            Return ""
        End If
        fFolder = fMemo.Dir
        ' Forward slashes become backslashes so that Util.FragAftRev can split the path on a
        ' single separator.
        fFileName = Util.FragAftRev(Replace(iPath, "/", "\"), "\")
        Try
            ' A file with the same name already in the folder is reused, not overwritten.
            If File.Exists(Settings.MemoDirsFldrPath & fFolder & "\Memo Images\" & fFileName) Then
            Else
                File.Copy(iPath, Settings.MemoDirsFldrPath & fFolder & "\Memo Images\" & fFileName)
            End If
        Catch ex As Exception
            Return "Image missing, corrupted, or otherwise unusable: " & fFileName
        End Try

        If ImageQuest Then
            fMemo.ImageQ = fFileName
        Else
            fMemo.ImageA = fFileName
        End If
        Return ""
    End Function

    ''' <summary>
    ''' Works like RespUnusableImage for the Memo Clips subdirectory. The source path must also pass
    ''' CtlPlayer.AudioFilePlayable before any copy.
    ''' </summary>
    Private Shared Function RespUnusableClip(ByRef fMemo As Memo, ByVal aPath As String, ByVal ClipQuest As Boolean) As String
        Dim fFileName As String
        Dim fFolder As String
        If aPath = "" Or aPath = Nothing Then
            Return ""
        End If
        If aPath Like Trim("Audio clip to play with Question (optional)") Then
            Return ""
        End If
        If aPath Like Trim("Audio clip to play with Answer (optional)") Then
            Return ""
        End If
        fFolder = fMemo.Dir
        fFileName = Util.FragAftRev(Replace(aPath, "/", "\"), "\")
        If Not CtlPlayer.AudioFilePlayable(aPath) Then
            Return "Audio clip missing, corrupted, or otherwise unusable: " & fFileName
        End If
        Try
            If File.Exists(Settings.MemoDirsFldrPath & fFolder & "\Memo Clips\" & fFileName) Then
            Else
                File.Copy(aPath, Settings.MemoDirsFldrPath & fFolder & "\Memo Clips\" & fFileName)
            End If
        Catch ex As Exception
            Return "Audio clip missing, corrupted, or otherwise unusable: " & fFileName
        End Try
        If ClipQuest Then
            fMemo.ClipQ = fFileName
        Else
            fMemo.ClipA = fFileName
        End If
        Return ""
    End Function

    ''' <summary>
    ''' Returns the first folder whose Name matches. With no match the function ends without a
    ''' Return and yields Nothing, so callers that read DirMemos need the folder to exist.
    ''' </summary>
    Public Shared Function GetMemoDir(ByVal fDir As String) As MemoDir
        For n As Integer = 0 To Mem.MemoDirs.Count - 1
            If CType(Mem.MemoDirs(n), MemoDir).Name = fDir Then Return CType(Mem.MemoDirs(n), MemoDir)
        Next
    End Function

    ''' <summary>
    ''' An unknown folder name falls through and returns 0.
    ''' </summary>
    Public Shared Function GetDirMemoCount(ByVal fDir As String) As Integer
        Dim memd As MemoDir
        For Each memd In Mem.MemoDirs
            If memd.Name = fDir Then
                Return memd.DirMemos.Count
            End If
        Next
    End Function

    ''' <summary>
    ''' An unknown folder name falls through and returns 0.
    ''' </summary>
    Public Shared Function GetDirMLMCount(ByVal fDir As String) As Integer
        Dim memd As MemoDir
        For Each memd In Mem.MemoDirs
            If memd.Name = fDir Then
                Return memd.MLMcount
            End If
        Next
    End Function

    ''' <summary>
    ''' Unlike the two count helpers, an unknown name explicitly returns -1.
    ''' </summary>
    Public Shared Function GetDirIndex(ByVal fDir As String) As Integer
        Dim memd As MemoDir
        For Each memd In Mem.MemoDirs
            If memd.Name = fDir Then
                Return memd.Index
            End If
        Next
        Return -1
    End Function

    ''' <summary>
    ''' The position comes from GetMemoDirPosition, which searches the first folder with this name;
    ''' a negative position means nothing is removed.
    ''' </summary>
    Public Shared Sub removeMemoFromDir(ByVal fMemo As Memo)
        Dim memd As MemoDir
        Dim Pos As Integer
        For Each memd In Mem.MemoDirs
            If memd.Name = fMemo.Dir Then
                Pos = GetMemoDirPosition(fMemo)
                If Pos < 0 Then Return 'deleted already
                memd.DirMemos.RemoveAt(Pos)
            End If
        Next
    End Sub

    ''' <summary>
    ''' Questions that are Nothing, empty or "None" never match. Otherwise the index of the first
    ''' memo whose QuestImagesClips equals this one's is returned, or -1.
    ''' </summary>
    Public Shared Function GetMemoDirPosition(ByVal pMemo As Memo) As Integer
        'used for card and dir deletion to locate it in the Arraylist
        If pMemo.Question Is Nothing Then
            Return -1
        ElseIf pMemo.Question = "" Then
            Return -1
        ElseIf pMemo.Question = "None" Then
            Return -1
        End If
        Dim memd As MemoDir
        memd = ADM.GetMemoDir(pMemo.Dir)
        Dim xMemo As Memo
        For i As Integer = 0 To memd.DirMemos.Count - 1
            xMemo = CType(memd.DirMemos(i), Memo)
            'sometimes there is more than one question with the same name
            If xMemo.QuestImagesClips = pMemo.QuestImagesClips Then Return i
        Next
        Return -1
    End Function

    ''' <summary>
    ''' Compares identity keys only within the memo's own folder, without regard to letter case.
    ''' </summary>
    Public Shared Function IsUniqueInFolder(ByVal pMemo As Memo) As Boolean
        Dim xMemo As New Memo
        Dim memd As MemoDir = ADM.GetMemoDir(pMemo.Dir)
        For i As Integer = 0 To memd.DirMemos.Count - 1
            xMemo = CType(memd.DirMemos(i), Memo)
            If pMemo.QuestImagesClips = xMemo.QuestImagesClips Then Return False
        Next
        Return True
    End Function

    ''' <summary>
    ''' Same key comparison as IsUniqueInFolder, but across every loaded folder.
    ''' </summary>
    Public Shared Function IsUniqueInAll(ByVal pMemo As Memo) As Boolean
        Dim xMemo As New Memo
        Dim memd As MemoDir
        For Each memd In Mem.MemoDirs
            For i As Integer = 0 To memd.DirMemos.Count - 1
                xMemo = CType(memd.DirMemos(i), Memo)
                If pMemo.QuestImagesClips = xMemo.QuestImagesClips Then Return False
            Next
        Next
        Return True
    End Function

End Class

#Region "deserialize"
''' <summary>
''' Redirects the type names stored in serialized data to types in the running assembly.
''' </summary>
Friend Class LocalTypeBinder
    Inherits System.Runtime.Serialization.SerializationBinder

    Public Overrides Function BindToType(ByVal assemblyName As String, ByVal typeName As String) As Type
        Dim typeToDeserialize As Type = Nothing
        'project name
        Dim fExe As String = Reflection.Assembly.GetExecutingAssembly.FullName
        Dim namespac As String = Util.FragPrior(fExe, ",")
        'works for first-level namespaces
        Dim assemblyNm As String = Util.Word1(assemblyName)
        Dim typeNm As String = Util.FragAft(typeName, ".")
        'if namespace and project identical (usually so with main project), build new full type string
        If namespac = assemblyNm Then
            typeToDeserialize = Type.GetType(typeName & "," & assemblyName)
        Else
            typeToDeserialize = Type.GetType(namespac & "." & typeNm & "," & fExe)
        End If
        Return typeToDeserialize
    End Function 'BindToType
End Class
#End Region
