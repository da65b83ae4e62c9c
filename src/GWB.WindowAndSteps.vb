Option Compare Text
Option Strict Off
Option Explicit On

Partial Public Class GWB
    Inherits System.Windows.Forms.Form

    Private components As System.ComponentModel.IContainer
    Public Shared DoneUP As Boolean = False
    ''' <summary>
    ''' True while the loading dialog (ProgressBar) should stay up; the fade-in clears it.
    ''' </summary>
    Public Shared PBvisible As Boolean = False

    Private myStream As System.IO.Stream
    Private isEditMode As Boolean
    Private EllaDefaultPic As Image
    ''' <summary>
    ''' False until Load has run, so the colour pickers set by the designer change no settings.
    ''' </summary>
    Private isLoaded As Boolean

    ' The editor's default texts. ADM.CheckAdd removes or rejects these exact strings.
    Private Const QuestionDefaultText As String = "Type or Paste (Crtl+V) Question here."
    Private Const AnswerDefaultText As String = "Type or Paste (Crtl+V) Answer here (optional)"
    Private Const NotesDefaultText As String = "Notes, e.g. author, website, source (optional)"
    Private Const TemplateDefaultText As String = "Template for Answers, e.g. A, 3, Osmium (optional)"
    Private Const ImageQuestDefaultTxt As String = "Image to show with Question (optional)"
    Private Const ImageAnsDefaultTxt As String = "Image to show with Answer (optional)"
    Private Const AudioQuestDefaultTxt As String = "Audio clip to play with Question (optional)"
    Private Const AudioAnsDefaultTxt As String = "Audio clip to play with Answer (optional)"

    Private Const MemoryResponse As String = "Get#Memory#Response"

#Region " Time since start "

    Public Shared Function ElapsedMin() As Integer
        Return CInt(Math.Floor(Date.Now.Subtract(BeginTime).TotalMinutes))
    End Function

    ''' <summary>
    ''' Returns only the seconds part of the elapsed time (0 to 59), not the total, so 2 minutes 5
    ''' seconds after BeginTime gives 5.
    ''' </summary>
    Public Shared Function ElapsedSec() As Integer
        Return Date.Now.Subtract(BeginTime).Seconds
    End Function

#End Region

#Region " Window life "

    Private Sub GWB_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' LoadBeginTime and LoadEndTime bracket the whole start-up, including the first
        ' GWB_refresh that shows the intro.
        LoadBeginTime = Date.Now
        ' Must run before the first MI.Response: it sets today's count and MI.BeginTime.
        Mem.loadInitialValues()
        BI.loadInitialValues()
        Dim r As Rectangle = Settings.FormRectangle
        ' A saved X and Y of -1 marks a size with no position: the window is centred on the
        ' primary screen's working area, and Math.Max keeps it at 0 when it is wider or taller,
        ' e.g. width 1920 and 1000 gives X = 460.
        If r.X = -1 AndAlso r.Y = -1 Then
            Size = r.Size
            Location = New Point(Math.Max(0, (Screen.PrimaryScreen.WorkingArea.Width - r.Width) \ 2), _
                                 Math.Max(0, (Screen.PrimaryScreen.WorkingArea.Height - r.Height) \ 2))
        Else
            Bounds = r
        End If
        ' Only a maximized state is restored; any other saved state leaves the window normal.
        If Settings.FormState = FormWindowState.Maximized Then WindowState = FormWindowState.Maximized
        ' Called with the stored colours, so the Settings comparisons inside it find no change and
        ' nothing is written at start-up.
        bkg2Color(Settings.ULcolor, Settings.LRcolor)
        ' RTBE sits inside NewMemoPanel with a 4-pixel margin and its height follows the panel,
        ' then it is hidden until editing needs it.
        RTBE.SetBounds(4, 4, 300, NewMemoPanel.Height - 8)
        NewMemoPanel.Controls.Add(RTBE)
        hideRTBE()
        ' Owning Ella's window ties it to the main form, so it minimizes with the form and stays
        ' above it.
        myEllaPic.Owner = Me
        loadBtnBkgImages()
        restoreMemoBoxColors()
        ViewMenu_Popup(Me, EventArgs.Empty)
        RegisterMenu.Visible = Util.IsTrialVersion()
        MenuPanel.Visible = False
        SearchPanel.Visible = False
        ToolTip1.Active = False
        Cursor = Cursors.WaitCursor
        ' Set just before Status.Intro and GWB_refresh, so GWB_Resize may show Ella from here on
        ' and colour-picker events now change settings.
        isLoaded = True
        Status.Intro()
        GWB_refresh("")
        LoadEndTime = Date.Now
    End Sub

    Private Sub GWB_Move(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Move
        placeMyEllaPic()
    End Sub

    Private Sub GWB_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Resize
        ' Ella's window is hidden while minimized, and shown again only when the setting is on,
        ' Load has run and the form is visible, so resizes during start-up never show it early.
        If WindowState = FormWindowState.Minimized Then
            myEllaPic.Hide()
        Else
            placeMyEllaPic()
            If Settings.ViewElla AndAlso isLoaded AndAlso Visible Then myEllaPic.Show()
        End If
        Invalidate()
    End Sub

    ''' <summary>
    ''' FormState first: its setter does not write the file, and the FormRectangle setter does.
    ''' </summary>
    Private Sub saveFormLayout()
        ' The file write comes from the FormRectangle setter below, so FormState must already hold
        ' its value by then.
        Settings.FormState = WindowState
        If WindowState = FormWindowState.Normal Then
            Settings.FormRectangle = Bounds
        Else
            ' RestoreBounds holds the normal-state bounds while maximized or minimized, so the
            ' maximized size is never saved as the normal rectangle.
            Settings.FormRectangle = RestoreBounds
        End If
    End Sub

    ''' <summary>
    ''' Ella's window stands beside the main window: to its right, or to its left where the
    ''' screen has no room.
    ''' </summary>
    Private Sub placeMyEllaPic()
        If myEllaPic.Owner Is Nothing Then myEllaPic.Owner = Me
        Dim area As Rectangle = Screen.FromControl(Me).WorkingArea
        Dim x As Integer = Right
        ' If the right side does not fit, e.g. area right 1920, form right 1500, Ella 500 wide,
        ' then 2000 > 1920 and she moves to the form's left, but never past the area's left edge.
        If x + myEllaPic.Width > area.Right Then x = Math.Max(area.Left, Left - myEllaPic.Width)
        ' She sits 30 pixels below the form's top, held inside the top of the working area.
        myEllaPic.Location = New Point(x, Math.Max(area.Top, Top + 30))
    End Sub

    ''' <summary>
    ''' Shows Ella's picture for Express.Emotion from Program Data\Ella Images, or her default one.
    ''' </summary>
    Private Sub setEllaPic()
        ' The designer's picture is kept on the first call, so every later call can fall back to
        ' it.
        If EllaDefaultPic Is Nothing Then EllaDefaultPic = myEllaPic.EllaPicBox.Image
        Dim picPath As String = Application.StartupPath & "\Program Data\Ella Images\" & Express.Emotion & ".png"
        Try
            ' An empty emotion, a missing file or any exception while loading the picture all fall
            ' through to the default picture, because the Catch swallows the error.
            If Express.Emotion <> "" AndAlso Util.TextFilePresent(picPath) Then
                myEllaPic.EllaPicBox.Image = Util.GetImage(picPath)
                Return
            End If
        Catch ex As Exception
        End Try
        myEllaPic.EllaPicBox.Image = EllaDefaultPic
    End Sub

#End Region

#Region " Colours "

    Private ReadOnly Property AvgColor() As Color
        Get
            Dim ul As Color = ColorUpperLeft.Color, lr As Color = ColorLowerRight.Color
            ' The channels are widened to Integer before adding, since two Byte values such as 200
            ' + 101 would overflow; integer division then gives 150.
            Return Color.FromArgb((CInt(ul.R) + lr.R) \ 2, (CInt(ul.G) + lr.G) \ 2, (CInt(ul.B) + lr.B) \ 2)
        End Get
    End Property

    Private Sub bkg2Color(ByVal fColorUL As Color, ByVal fColorLR As Color)
        ColorUpperLeft.Color = fColorUL
        ColorLowerRight.Color = fColorLR
        ' Settings are written only when a colour really changed.
        If Not Settings.ULcolor.Equals(fColorUL) Then Settings.ULcolor = fColorUL
        If Not Settings.LRcolor.Equals(fColorLR) Then Settings.LRcolor = fColorLR
        setForecolorOnBkg(fColorUL, fColorLR)
        Invalidate()
    End Sub

    ''' <summary>
    ''' Learning colours and the chosen text size for the memo box (browsing turns it grey).
    ''' </summary>
    Private Sub restoreMemoBoxColors()
        MemoBox.BackColor = Color.White
        ' The regular font setting keeps zoom 1.0; otherwise the memo text is enlarged to 1.3.
        MemoBox.ZoomFactor = If(Settings.ViewRegFont, 1.0F, 1.3F)
        ViewRegFontMenu.Checked = Settings.ViewRegFont
    End Sub

#End Region

#Region " Showing and hiding "

    Private Sub hideBtns()
        ' GWB_refresh calls this first on every step, so each step shows only the buttons it
        ' needs.
        For Each c As Control In New Control() {btnYes, btnNo, btnAdd, btnSkip, btnPass, btnFail, btnShowAnswer, _
                btnContinue, btnNext, btnPrevious, boxScan, btnLearnThisMemo, btnCorrectAns, btnHideImage, _
                btnShowImageAgain, btnPlaySoundAgain}
            c.Visible = False
        Next
    End Sub

    Private Sub hideMemoImage()
        MemoPic.Visible = False
        btnHideImage.Visible = False
        btnShowImageAgain.Visible = True
        btnStopFocusSelect()
    End Sub

    ''' <summary>
    ''' Parks the focus on the 1x1 btnStop, so no visible control keeps it.
    ''' </summary>
    Private Sub btnStopFocusSelect()
        ' Both Select and Focus are called, so the focus moves to btnStop and no visible control
        ' keeps it.
        btnStop.Select()
        btnStop.Focus()
    End Sub

    Private Function CurrDisplayImagePath() As String
        Return MemoPicOrigImagePath
    End Function

    Public Sub ShowOpenWithDialog(ByVal fPath As String)
        Try
            ' Process.Start hands the path to the shell, which opens it with its associated
            ' program; any failure is shown as a warning instead of being thrown.
            Process.Start(fPath)
        Catch ex As Exception
            MessageBox.Show(ex.Message, " Open With", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub

    Private Sub showHideBoxAnswer()
        ViewBoxAnswerMenu.Checked = Settings.ViewBoxAnswer
        boxAnswer.Visible = Settings.ViewBoxAnswer AndAlso Status.Okay4boxAnswer()
        ' The correct-answer button is only meaningful with boxAnswer, so it is hidden along with
        ' it.
        If Not boxAnswer.Visible Then btnCorrectAns.Visible = False
    End Sub

    Private Sub showHideBtnLearnThisMemo()
        ' The button also needs either no current memo folder or a ReviewSpan of 0 or less, so a
        ' memo already being learned does not offer it.
        btnLearnThisMemo.Visible = Status.Okay4AddMemo() AndAlso MemoBox.Visible _
            AndAlso (ADM.cDM.Dir = "" OrElse ADM.cDM.ReviewSpan <= 0)
    End Sub

    Private Sub showHideImageMenuItems()
        Dim memoShown As Boolean = MemoBox.Visible AndAlso ADM.cDM.Dir <> ""
        For Each mi As MenuItem In New MenuItem() {EditMemoMenu, CopyMemoMenu, RemoveMemoMenu, MoveMemoMenu, Copy2FldrMenu, DateCreateMenu}
            mi.Enabled = memoShown
        Next
        LearnMenuHdr.Enabled = memoShown AndAlso ADM.cDM.ReviewSpan < 0
        ' The image menu needs a memo on show and an image path longer than four characters; an
        ' empty path leaves it disabled.
        ImageMenuHdr.Enabled = memoShown AndAlso MemoPicOrigImagePath <> "" AndAlso MemoPicOrigImagePath.Length > 4
        ImageMenuHide.Enabled = MemoPic.Visible
        ' Hide and Show are always opposite, following whether MemoPic is visible.
        ImageMenuShow.Enabled = Not MemoPic.Visible
    End Sub

#End Region

#Region " Learning, browsing and search "

    ''' <summary>
    ''' Every step goes through MI.Response, which holds the trial's daily limit: outside chat it
    ''' answers "Get#Memory#Response", and anything else is shown instead of the step.
    ''' </summary>
    Public Sub GWB_refresh(ByVal cmd As String)
        ' MI.Response runs before anything else, so the daily limit and chat replies are decided
        ' before any step changes the screen.
        Dim r As String = MI.Response(cmd)
        hideBtns()
        ErrorBox.Text = ErrorBox_Text
        ' The error box is shown only while ErrorBox_Text is non-empty.
        ErrorBox.Visible = ErrorBox_Text <> ""
        If r <> MemoryResponse Then
            hideMemoPanel()
            MIText.Text = r
            Return
        End If
        ' A memo step closes the help or buy panel, which would lie over the memo's buttons.
        If Status.Now <> Status.s.Intro Then AllMenuClosedReady()
        Select Case Status.Now
            Case Status.s.ProcessIntroResp
                ' Option Compare Text makes this case-insensitive, so "No" also ends the session;
                ' any other reply starts learning.
                If cmd = "no" Then
                    finishSession("Okay, " & Settings.UserName & ".  We can learn more another time.", False)
                Else
                    nextLearningMemo()
                End If
            Case Status.s.GiveMLAnswer
                showQandA(ADM.cDM)
                MIText.Text = "Did you remember it?  Pass or Fail?"
                btnPass.Visible = True
                btnFail.Visible = True
                ' Moving to ProcessMLScore sends the following "pass" or "fail" to the next case.
                Status.ProcessMLScore()
            Case Status.s.ProcessMLScore
                If cmd = "pass" OrElse cmd = "fail" Then
                    ' A pass becomes True, and the memo's folder files are saved before the next
                    ' memo is chosen.
                    Mem.setReviewDate(ADM.cDM, cmd = "pass", True)
                    Mem.updateDataFiles(ADM.cDM.Dir)
                    nextLearningMemo()
                Else
                    showQandA(ADM.cDM)
                    btnPass.Visible = True
                    btnFail.Visible = True
                End If
            Case Status.s.ProcessNMResp, Status.s.GiveNMAnswer, Status.s.ProcessNMScore
                ' With Option Compare Text, "add" and "skip" match in any case; any other reply
                ' shows the answer and offers Add or Skip.
                If cmd = "add" OrElse cmd = "Skip" Then
                    Status.ProcessNMScore()
                    If cmd = "add" Then Mem.NewMemosCount += 1
                    ' The skip flag is True only for "Skip", and each "add" raises today's
                    ' new-memo count.
                    Mem.setReviewDate(ADM.cDM, cmd = "Skip", False)
                    Mem.updateDataFiles(ADM.cDM.Dir)
                    nextLearningMemo()
                Else
                    showQandA(ADM.cDM)
                    MIText.Text = "Add this Memo to the ones you learn, or Skip it?"
                    btnAdd.Visible = True
                    btnSkip.Visible = True
                    Status.GiveNMAnswer()
                End If
            Case Status.s.MyLearnedMemosScanQ, Status.s.MySkippedMemosScanQ, Status.s.MemosNotLearnedScanQ, _
                 Status.s.SearchScanQ, Status.s.MemoDirScanQ, Status.s.TodayScanQ
                Dim m As Memo = scanMemo()
                ' scanMemo's empty-list marker is Question "None" with no Dir; the browse then
                ' ends and the intro is shown by a second pass through this method.
                If m.Question = "None" AndAlso m.Dir = "" Then
                    Status.Intro()
                    GWB_refresh("")
                    Return
                End If
                ' Another memo: the last one's picture and clip bar go first.
                hideMemoPanel()
                MemoPicOrigImagePath = ""
                showQuestion(m)
                ' This grey browsing background stays until restoreMemoBoxColors sets it back to
                ' white.
                MemoBox.BackColor = ColorTranslator.FromHtml("237,237,237")
                MIText.Text = "Memo " & boxScan.Text & "." & " Ready for the answer?"
                btnShowAnswer.Visible = True
                showScanButtons()
                Status.Now = Status.Now + 1 ' each ScanQ is followed by its ScanA
            Case Status.s.MyLearnedMemosScanA, Status.s.MySkippedMemosScanA, Status.s.MemosNotLearnedScanA, _
                 Status.s.SearchScanA, Status.s.MemoDirScanA, Status.s.TodayScanA
                showQandA(ADM.cDM)
                MemoBox.BackColor = ColorTranslator.FromHtml("237,237,237")
                MIText.Text = "Memo " & boxScan.Text & "." & " Next?"
                showScanButtons()
            ' Both finish states go back to the intro screen on the next refresh, so btnContinue
            ' restarts the session.
            Case Status.s.CompleteFinish, Status.s.VolTimeFinish
                Status.Intro()
                GWB_refresh("")
                Return
            Case Else
                showIntro()
        End Select
        ' Skipped by every early Return above, since those paths either replace the memo panel or
        ' are handled by a recursive pass through this method.
        showHideBtnLearnThisMemo()
        showHideBoxAnswer()
        MI.EndTime = Date.Now
    End Sub

    Private Sub showIntro()
        Status.Intro()
        hideMemoPanel()
        MemoPicOrigImagePath = ""
        restoreMemoBoxColors()
        Me.Text = "  MideTix 2.2"
        LblHistory.Text = ""
        boxScan.Text = "0"
        ' Both counts are taken for the learning folder Mem.cLearnD.
        Dim fDue As Integer = Mem.PendingMLM(Mem.cLearnD)
        Dim fNew As Integer = Mem.AllMemosNoXn(Mem.cLearnD)
        If Mem.MemoDirs.Count = 0 Then
            MIText.Text = "Hello " & Settings.UserName & ".  There are no Memo Data folders yet: Tools, then New Memo Data Folder makes one."
        Else
            MIText.Text = "Hello " & Settings.UserName & ".  " & fDue.ToString & " Memos are ready for review and " & _
                fNew.ToString & " new Memos are waiting to be learned.  Shall we begin?" & _
                ControlChars.CrLf & ControlChars.CrLf & Progress.RandomTip()
        End If
        ' ProcessIntroResp makes the next Yes or No reply land in the first case of GWB_refresh.
        showYNbuttons()
        Status.ProcessIntroResp()
    End Sub

    ''' <summary>
    ''' Due reviews come first, then new memos; when neither is left the session is complete.
    ''' </summary>
    Private Sub nextLearningMemo()
        hideMemoPanel()
        restoreMemoBoxColors()
        MemoPicOrigImagePath = ""
        If Mem.PendingMLM(Mem.cLearnD) > 0 Then
            ' The status is set before the memo is shown, so Show Answer leads to the Pass/Fail
            ' step.
            Status.GiveMLAnswer()
            showQuestion(Mem.NextMLrev(Mem.cLearnD))
            ' The position of ADM.cDM within its folder is 0-based, so 0 is shown as "1".
            boxScan.Text = (ADM.GetMemoDirPosition(ADM.cDM) + 1).ToString
            MIText.Text = Mem.PendingMLM(Mem.cLearnD).ToString & " Memos to review." & " Ready to see the Answer?"
            btnShowAnswer.Visible = True
            btnShowAnswer.Select()
        ElseIf Mem.AllMemosNoXn(Mem.cLearnD) > 0 Then
            Status.ProcessNMResp()
            showQuestion(Mem.NextNMrev(Mem.cLearnD))
            boxScan.Text = (ADM.GetMemoDirPosition(ADM.cDM) + 1).ToString
            MIText.Text = "A new Memo: Add it to learn it, or Skip it." & " Ready for the answer?"
            btnShowAnswer.Visible = True
            btnAdd.Visible = True
            btnSkip.Visible = True
            btnShowAnswer.Select()
        Else
            finishSession("All done, " & Settings.UserName & "!  No Memos are waiting for review or learning now.", True)
        End If
    End Sub

    Private Sub finishSession(ByVal fText As String, ByVal fComplete As Boolean)
        hideMemoPanel()
        boxScan.Text = "0"
        MIText.Text = fText
        btnContinue.Visible = True
        btnContinue.Select()
        ' A complete finish and a voluntary stop get different states, but both lead back to the
        ' intro in GWB_refresh.
        If fComplete Then Status.CompleteFinish() Else Status.VolTimeFinish()
    End Sub

    Private Sub showScanButtons()
        btnNext.Visible = True
        btnPrevious.Visible = True
        boxScan.Visible = True
    End Sub

    ''' <summary>
    ''' The memo at Mem.MemoIndexScan in the list being browsed, with the index kept inside the
    ''' list: 1-based for the lists, 0-based for a folder. boxScan shows the 1-based position.
    ''' </summary>
    Private Function scanMemo() As Memo
        Dim fCount As Integer
        Dim isDir As Boolean = False
        Select Case Status.Now
            Case Status.s.MyLearnedMemosScanQ : fCount = Mem.AllMLM("")
            Case Status.s.MySkippedMemosScanQ : fCount = Mem.AllMemosSkipped("")
            Case Status.s.MemosNotLearnedScanQ : fCount = Mem.AllMemosNoXn("")
            Case Status.s.TodayScanQ : fCount = Mem.AllRevToday("")
            Case Status.s.SearchScanQ : fCount = Mem.SearchResultMemos.Count
            Case Else
                isDir = True
                ' A folder that is not found leaves fCount at 0, so the "None" marker is returned.
                If ADM.GetMemoDir(Mem.cScanD) IsNot Nothing Then fCount = ADM.GetDirMemoCount(Mem.cScanD)
        End Select
        Dim none As New Memo
        none.Clear()
        none.Question = "None"
        ' The marker's empty Dir lets callers tell it apart from a real memo.
        If fCount < 1 Then Return none
        Dim first As Integer = If(isDir, 0, 1)
        ' For a list of 5, an index of 9 is clamped to 5 and shown as "5"; for a folder of 5, -2
        ' becomes 0 and is shown as "1", and 9 becomes 4 and is shown as "5".
        Mem.MemoIndexScan = Math.Max(first, Math.Min(Mem.MemoIndexScan, fCount - 1 + first))
        boxScan.Text = (Mem.MemoIndexScan + 1 - first).ToString
        Select Case Status.Now
            Case Status.s.MyLearnedMemosScanQ : Return Mem.NextMLrev("", Mem.MemoIndexScan)
            Case Status.s.MySkippedMemosScanQ : Return Mem.NextSkippedMrev("", Mem.MemoIndexScan)
            Case Status.s.MemosNotLearnedScanQ : Return Mem.NextNMrev("", Mem.MemoIndexScan)
            Case Status.s.TodayScanQ : Return Mem.NextMRevToday("", Mem.MemoIndexScan)
            Case Status.s.SearchScanQ
                ' The results are copies, so the memo is read again from its folder, where
                ' learning or skipping it changed it.
                Dim found As Memo = CType(Mem.SearchResultMemos(Mem.MemoIndexScan - 1), Memo)
                ' A result no longer found in its folder, with a position below 0, is shown from
                ' the copy.
                Dim i As Integer = ADM.GetMemoDirPosition(found)
                Return If(i < 0, found, CType(ADM.GetMemoDir(found.Dir).DirMemos(i), Memo))
            ' Folder scans index DirMemos directly with the 0-based index.
            Case Else : Return CType(ADM.GetMemoDir(Mem.cScanD).DirMemos(Mem.MemoIndexScan), Memo)
        End Select
    End Function

    ''' <summary>
    ''' Back to the question step of what is going on: a scan shows its question again, a
    ''' learning session fetches its next memo, and chat and the start screen go back to Intro.
    ''' </summary>
    Public Sub SetStatusAfterModAddDelMemo()
        Select Case Status.Now
            Case Status.s.MyLearnedMemosScanA, Status.s.MySkippedMemosScanA, Status.s.MemosNotLearnedScanA, _
                 Status.s.SearchScanA, Status.s.MemoDirScanA, Status.s.TodayScanA
                ' Each ScanA state directly follows its ScanQ, so subtracting one returns to the
                ' question of the same browse.
                Status.Now = Status.Now - 1
            Case Status.s.MyLearnedMemosScanQ, Status.s.MySkippedMemosScanQ, Status.s.MemosNotLearnedScanQ, _
                 Status.s.SearchScanQ, Status.s.MemoDirScanQ, Status.s.TodayScanQ, Status.s.Intro
            Case Status.s.Chat, Status.s.ProcessIntroResp
                Status.Intro()
            Case Else
                ' Every other state, such as a learning step or a finish, becomes
                ' ProcessIntroResp, whose handler fetches the next learning memo for any reply but
                ' "no".
                Status.ProcessIntroResp()
        End Select
    End Sub

    ''' <summary>
    ''' boxScan holds the 1-based position; a folder scan counts from 0.
    ''' </summary>
    Private Sub SetStatusAfterBoxScanEntry()
        SetStatusAfterModAddDelMemo()
        ' Lowers MemoIndexScan by one only for folder scans, since scanMemo counts folders from 0
        ' and the other lists from 1.
        If Status.Now = Status.s.MemoDirScanQ Then Mem.MemoIndexScan -= 1
    End Sub

    ''' <summary>
    ''' The search box serves both chat and memo search: MI.Response tells which.
    ''' </summary>
    Private Sub initiateSearch()
        Dim fText As String = TextBoxSearch.Text
        ' The status is checked after MI.Response, so this call itself decides whether the text is
        ' chat or a search.
        Dim r As String = MI.Response(fText)
        If Status.Now = Status.s.Chat Then
            hideBtns()
            showMemoPanel()
            MemoBox.BackColor = Color.White
            ' The transcript gains the user's line as MI.UIDisplay and Ella's reply, followed by a
            ' blank line.
            MemoBox.AppendText(Settings.UserName & ":  " & MI.UIDisplay & ControlChars.CrLf & "Ella:  " & r & ControlChars.CrLf & ControlChars.CrLf)
            MemoBox.ScrollToCaret()
            MIText.Text = r
            btnContinue.Visible = True
            setEllaPic()
            ' The box is cleared and keeps the focus, ready for the next chat line.
            TextBoxSearch.Text = ""
            TextBoxSearch.Focus()
        ElseIf r = MemoryResponse Then
            ' The no-matches label shows when Search.Find returns False; the results are loaded
            ' either way.
            LblNoMatches.Visible = Not Search.Find(fText, RadioBest.Checked, RadioComplete.Checked, CheckCase.Checked)
            loadSearchResults(fText)
        Else
            ' Any other reply, such as a daily limit message, replaces the memo panel with that
            ' text.
            hideBtns()
            hideMemoPanel()
            MIText.Text = r
        End If
    End Sub

#End Region

End Class
