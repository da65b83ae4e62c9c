' Option Compare Text makes every = comparison here ignore case, so typed answers match regardless
' of capitalisation. This code shows a memo's question and answer on the form, loads its optional
' image and audio clip from the memo's folder, and sets the window title. After the display is
' built, setBoxAnswerQA checks any text already in the answer box against the current memo.
' Missing image or clip files add a message to ErrorBox_Text instead of stopping the display.
Option Compare Text

#Region " Imports "

Imports System.IO

Imports System.Data.SqlClient
Imports System.Runtime.InteropServices
Imports System.Text.Encoding

#End Region

Partial Public Class GWB
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Holds the full path of the question-side clip; it is set only when the memo has no usable
    ''' answer clip.
    ''' </summary>
    Public Shared MemoClipOrigPath As String

#Region " Private other sub and functions "

    Private Sub showQandA(ByVal fDisplayMemo As Memo)
        'SHOW Q
        cDM = fDisplayMemo
        cDM.Score = 1
        fDisplayMemo.Score = 1
        setHdrAndHist(fDisplayMemo)

        ' The swap happens after cDM is assigned, so cDM keeps the unswapped memo. In reversed
        ' mode setBoxAnswerQA relies on this by reading cDM.Question.
        If QAreversed Then fDisplayMemo = SwappedQnA(fDisplayMemo)
        loadRTBEwithQA(fDisplayMemo)

        Dim success As Boolean
        Dim imgPath As String = ""

        ' A name needs more than four characters to count, so "a.png" (5) qualifies. The answer
        ' image takes priority and is shown at once; a question image is loaded but left behind
        ' the show-again button.
        If fDisplayMemo.ImageA.Length > 4 Then
            Try
                imgPath = Settings.MemoDirsFldrPath
                ' No separator is inserted between MemoDirsFldrPath and Dir, so the setting's
                ' value must end with one.
                imgPath &= fDisplayMemo.Dir & "\Memo Images\" &
                            fDisplayMemo.ImageA
                MemoPic.Image = GetImage(imgPath)
                MemoPic.Text = fDisplayMemo.ImageA
                MemoPic.Visible = True
                btnHideImage.Visible = True
                btnShowImageAgain.Visible = False
            Catch ex As Exception
                ErrorBox_Text &= "ERROR: " + fDisplayMemo.ImageA
                ErrorBox_Text &=
                " image specified by a MemoData.txt or MemoData.aiv file cannot be opened from the Memo Images folder which should be in the " + fDisplayMemo.Dir + " folder." & vbCrLf & vbCrLf

            End Try
        ElseIf fDisplayMemo.ImageQ.Length > 4 Then
            ' A failure loading the question image is ignored and, unlike the answer image, leaves
            ' no error text.
            Try
                imgPath = Settings.MemoDirsFldrPath
                imgPath &= fDisplayMemo.Dir & "\Memo Images\" &
                            fDisplayMemo.ImageQ
                MemoPic.Image = GetImage(imgPath)
                MemoPic.Text = fDisplayMemo.ImageQ
                btnShowImageAgain.Visible = True
                btnHideImage.Visible = False
            Catch ex As Exception
            End Try
        End If

        showMemoPanel()

        ' If neither image name qualifies, imgPath is still "", which clears the stored original
        ' image path.
        MemoPicOrigImagePath = imgPath

        ' ClipA is tested against Nothing before Length is read. The answer clip plays
        ' immediately, while a question clip only has its path stored.
        If Not fDisplayMemo.ClipA = Nothing _
        AndAlso fDisplayMemo.ClipA.Length > 4 Then
            CtlPlayer1.Visible = True
            imgPath =
            Settings.MemoDirsFldrPath
            imgPath &= fDisplayMemo.Dir &
                "\Memo Clips\" & fDisplayMemo.ClipA
            success = CtlPlayer1.PlayClips(imgPath)
            If Not success Then
                ErrorBox_Text &= "ERROR: " + fDisplayMemo.ClipA
                ErrorBox_Text &=
                " audio clip specified by a MemoData.txt or MemoData.aiv file cannot be opened from the Memo Clips folder which should be in the " + fDisplayMemo.Dir + " folder." & vbCrLf & vbCrLf
            End If
        ElseIf Not fDisplayMemo.ClipQ = Nothing _
        AndAlso fDisplayMemo.ClipQ.Length > 4 Then
            btnPlaySoundAgain.Visible = True
            MemoClipOrigPath = Settings.MemoDirsFldrPath
            MemoClipOrigPath &=
                fDisplayMemo.Dir & "\Memo Clips\" &
                fDisplayMemo.ClipQ
        End If
        setBoxAnswerQA()

    End Sub

    Private Sub setBoxAnswerQA()
        ' Line breaks are removed before trimming, so pasted multi-line text becomes one line.
        boxAnswer.Text = Trim(Replace(boxAnswer.Text, vbCrLf, ""))
        Dim ansTemplate As String
        Dim userAns As String = boxAnswer.Text
        ' Punctuation is stripped only when the text has letters, so a numeric answer such as
        ' "3.14" keeps its point.
        If AnyLetters(userAns) Then userAns = NoPunc(userAns)
        If userAns = "" Then Return

        ansTemplate = (cDM).AnsTemplate
        If AnyLetters(ansTemplate) Then ansTemplate = NoPunc(ansTemplate)

        ' In normal mode three tests run in order: the answer template, then the answer, then both
        ' sides with question phrases removed.
        If ViewRevQAMenu.Checked = False Then
            Dim answerAttr As String = (cDM).Answer
            If AnyLetters(answerAttr) Then answerAttr = NoPunc(answerAttr)
            If userAns = ansTemplate Then
                setBoxAnswerCorrectFormat()

            ElseIf userAns = answerAttr Then
                setBoxAnswerCorrectFormat()

            ElseIf ChatUtil.DelQuestPhrases(userAns) =
            ChatUtil.DelQuestPhrases(answerAttr) Then
                setBoxAnswerCorrectFormat()
            End If

        Else 'Reversed

            ' In reversed mode the user types the question, so only the question is compared.
            Dim reverseQuestion As String = (cDM).Question
            If AnyLetters(reverseQuestion) Then reverseQuestion = NoPunc(
            reverseQuestion)

            If userAns = reverseQuestion Then
                setBoxAnswerCorrectFormat()

            ElseIf ChatUtil.DelQuestPhrases(userAns) =
            ChatUtil.DelQuestPhrases(reverseQuestion) Then

                setBoxAnswerCorrectFormat()
            End If

        End If
    End Sub

    Private Sub resetBoxAnswerQuestion()
        btnCorrectAns.Visible = False
        boxAnswer.Text = ""
        boxAnswer.BackColor = System.Drawing.ColorTranslator.FromHtml("237,237,237")
        boxAnswer.TextAlign = HorizontalAlignment.Left
    End Sub

    Private Sub setBoxAnswerCorrectFormat()
        btnCorrectAns.Visible = True
        boxAnswer.Text = CapFirstLet(boxAnswer.Text)
        ' Only answers shorter than 25 characters are centred; longer ones keep their current
        ' alignment.
        If boxAnswer.Text.Length < 25 Then
            boxAnswer.TextAlign = HorizontalAlignment.Center
        End If

    End Sub

    Private Sub setHdrAndHist(fDisplayMemo As Memo)
        LblHistory.Text = fDisplayMemo.History

        If Status.AnySearchScanStatus() Then
            TextBoxSearch.Text = NoCrLfDblSpace(TextBoxSearch.Text)
            If SearchFolder = "" Then
                Me.Text = " Searching all Memo Data folders, """ +
                SucessSearchTerms + """ found in:  "
            Else
                Me.Text = " Searching one Memo Data folder, """ +
                SucessSearchTerms + """ found in:  "
            End If
        ElseIf Status.AnyNMStatus() Then
            Me.Text = " Learning:  "
        ElseIf Status.AnyScanStatus() Then
            Me.Text = " Browsing:  "
        Else
            ' Chat mode returns early, so no folder name or position is added to the title.
            If Status.Now = Status.s.Chat Then
                Me.Text = "  MideTix 2.2  •  Chatting with Ella"
                Return
            End If
            Me.Text = " Reviewing:  "
        End If
        ' Names of 26 to 30 characters are shown whole. A 31-character name becomes its first 25
        ' characters plus "...".
        If fDisplayMemo.Dir.Length > 30 Then
            Me.Text += fDisplayMemo.Dir.Substring(0, 25) + "..."
        Else
            Me.Text += fDisplayMemo.Dir
        End If
        ' + binds tighter than &, so the 0-based position is incremented numerically first. For
        ' example, index 4 of 12 memos shows "(5/12)".
        Me.Text &= "  (" & GetMemoDirPosition(fDisplayMemo) + 1 & "/" & GetDirMemoCount(fDisplayMemo.Dir) & ")"
    End Sub

#End Region

End Class
