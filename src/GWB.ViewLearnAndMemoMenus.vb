' Builds the handlers behind the View, Learn, Review and Current Memo menus of the main form. Each
' handler changes shared state on Settings, Mem, ADM or Status and then calls GWB_refresh to
' redraw. Folder submenus are rebuilt on every Popup from Mem.MemoDirNamesSorted, with a count
' suffix such as "Spanish (12)", and each click handler strips that suffix to get the folder name
' back. A Review entry's checkmark marks the scan that is running, so a second click on it does
' nothing. Option Compare Text makes the Like test in MoveMemoMenu_Click case-insensitive.
Option Compare Text
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic

Partial Public Class GWB
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Sets each label's and option's text color to the inverse of the background behind it, so
    ''' text stays readable on any gradient. MIText sits over the upper-left color, LblHistory over
    ''' the lower-right color, and every other control over AvgColor.
    ''' </summary>
    Private Sub setForecolorOnBkg(ByVal fColorUL As System.Drawing.Color, ByVal fColorLR As System.Drawing.Color)

        MIText.ForeColor = ColorPicker.GetInvertedColor(fColorUL)
        ' AvgColor is read here rather than passed in, so it must already hold the new
        ' background's average before this runs.
        LblNoMatches.ForeColor = ColorPicker.GetInvertedColor(AvgColor)
        '   The GetInvertedColor function produces approx or same as White for both Black and Lavender
        '   This only happens for the two Query formats.  Add bold in those two cases.
        If ColorPicker.GetInvertedColor(AvgColor).ToArgb() = Color.White.ToArgb() Then
            ' Each New Font(font, style) replaces the whole style, so Bold here also drops any
            ' italic or underline the control had; the Else branch sets all eight controls back to
            ' Regular the same way.
            RadioComplete.Font = New Font(RadioComplete.Font, FontStyle.Bold)
            RadioAllTerms.Font = New Font(RadioAllTerms.Font, FontStyle.Bold)
            RadioBest.Font = New Font(RadioBest.Font, FontStyle.Bold)
            CheckCase.Font = New Font(CheckCase.Font, FontStyle.Bold)
            LblNewMemoLocation.Font = New Font(LblNewMemoLocation.Font, FontStyle.Bold)
            RadioBegin.Font = New Font(RadioBegin.Font, FontStyle.Bold)
            RadioEnd.Font = New Font(RadioEnd.Font, FontStyle.Bold)
            RadioPosition.Font = New Font(RadioPosition.Font, FontStyle.Bold)
        Else
            RadioComplete.Font = New Font(RadioComplete.Font, FontStyle.Regular)
            RadioAllTerms.Font = New Font(RadioAllTerms.Font, FontStyle.Regular)
            RadioBest.Font = New Font(RadioBest.Font, FontStyle.Regular)
            CheckCase.Font = New Font(CheckCase.Font, FontStyle.Regular)
            LblNewMemoLocation.Font = New Font(LblNewMemoLocation.Font, FontStyle.Regular)
            RadioBegin.Font = New Font(RadioBegin.Font, FontStyle.Regular)
            RadioEnd.Font = New Font(RadioEnd.Font, FontStyle.Regular)
            RadioPosition.Font = New Font(RadioPosition.Font, FontStyle.Regular)
        End If
        RadioComplete.ForeColor = ColorPicker.GetInvertedColor(AvgColor)
        RadioAllTerms.ForeColor = ColorPicker.GetInvertedColor(AvgColor)
        RadioBest.ForeColor = ColorPicker.GetInvertedColor(AvgColor)
        CheckCase.ForeColor = ColorPicker.GetInvertedColor(AvgColor)
        LblHistory.ForeColor = ColorPicker.GetInvertedColor(fColorLR)
        LblNewMemo.ForeColor = ColorPicker.GetInvertedColor(AvgColor)
        LblNewMemoLocation.ForeColor = ColorPicker.GetInvertedColor(AvgColor)
        RadioBegin.ForeColor = ColorPicker.GetInvertedColor(AvgColor)
        RadioEnd.ForeColor = ColorPicker.GetInvertedColor(AvgColor)
        RadioPosition.ForeColor = ColorPicker.GetInvertedColor(AvgColor)
    End Sub
    Private Sub BkgBlack_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BkgBlack.Click
        ' Each background preset passes an upper-left and a lower-right color to bkg2Color; the
        ' pair is the gradient, for example Yellow fading to Red.
        InitializeTimerCursor()
        bkg2Color(Color.Black, Color.Indigo)
    End Sub
    Private Sub BkgWhite_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BkgWhite.Click
        InitializeTimerCursor()
        bkg2Color(Color.White, Color.Silver)
    End Sub
    Private Sub BkgRed_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BkgRed.Click
        InitializeTimerCursor()
        bkg2Color(Color.Yellow, Color.Red)
    End Sub
    Private Sub BkgPink_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BkgPink.Click
        InitializeTimerCursor()
        bkg2Color(Color.LemonChiffon, Color.DarkKhaki)
    End Sub
    Private Sub BkgGreen_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BkgGreen.Click
        InitializeTimerCursor()
        bkg2Color(Color.Yellow, Color.Green)
    End Sub
    Private Sub BkgLavender_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BkgLavender.Click
        InitializeTimerCursor()
        bkg2Color(Color.SkyBlue, Color.Purple)
    End Sub

    ''' <summary>
    ''' Fires for either picker and redraws with both current picker colors, so changing one corner
    ''' keeps the other. ColorChangedUL and ColorChangedLR handle the same events to store the
    ''' colors in Settings.
    ''' </summary>
    Private Sub bkgColorChanged_ColorPicker(ByVal sender As Object, ByVal e As System.EventArgs) Handles ColorUpperLeft.ColorChanged, ColorLowerRight.ColorChanged
        InitializeTimerCursor()
        bkg2Color(ColorUpperLeft.Color, ColorLowerRight.Color)

    End Sub
    Private Sub ColorChangedUL(ByVal sender As Object, ByVal e As System.EventArgs) Handles ColorUpperLeft.ColorChanged
        Settings.ULcolor = ColorUpperLeft.Color
        Me.Refresh()
    End Sub
    Private Sub ColorChangedLR(ByVal sender As Object, ByVal e As System.EventArgs) Handles ColorLowerRight.ColorChanged
        Settings.LRcolor = ColorLowerRight.Color
        Me.Refresh()
    End Sub
    Private Sub ViewDirPathMenu_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ViewDirPathMenu.Click
        FolderBrowserDialog1.Description = "Set location of Memo Data folders here." & "  NOW: " & Settings.MemoDirsFldrPath & "  NOTE: The folder should not contain folders intended for other uses. "

        If FolderBrowserDialog1.ShowDialog(Me) = DialogResult.OK Then   'selected and clicked ok
            ' A trailing backslash is added because later paths are built by plain concatenation,
            ' for example MemoDirsFldrPath & Dir & "\Memo Images\" & file in EditMemoMenu_Click.
            Settings.MemoDirsFldrPath = FolderBrowserDialog1.SelectedPath & "\"
            ' After the root folder changes, the memo data is reloaded and the status is reset to
            ' Intro, so nothing from the old location stays on display.
            Mem.loadInitialValues()
            Status.Now = Status.s.Intro
            GWB_refresh("")
        End If
    End Sub
    Private Sub LearningVariablesMenu_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles LearningVariablesMenu.Click
        Dim LF As New DeltaLearnVars

        ' Shown modally; the handler returns only after the learning-variables dialog closes.
        LF.ShowDialog()
        Exit Sub
    End Sub
    Private Sub ViewBoxAnswerMenu_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ViewBoxAnswerMenu.Click

        ' Flips the stored setting; showHideBoxAnswer then applies the new value to the form.
        If Settings.ViewBoxAnswer Then Settings.ViewBoxAnswer = False Else Settings.ViewBoxAnswer = True
        showHideBoxAnswer()
    End Sub
    Private Sub ViewRevQAMenu_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ViewRevQAMenu.Click
        ' The menu checkmark and QAreversed are always set together, so the checkmark shows
        ' whether question and answer are swapped.
        If ViewRevQAMenu.Checked Then
            ViewRevQAMenu.Checked = False
            QAreversed = False
        Else
            ViewRevQAMenu.Checked = True
            QAreversed = True
        End If
    End Sub
    ''' <summary>
    ''' Returns a copy of the memo with the question side and the answer side exchanged: text, RTF,
    ''' image and clip names and paths. Dates, folder, notes, review span and score are copied
    ''' unchanged. Fields not listed here, such as AnsTemplate, are not copied.
    ''' </summary>
    Private Function SwappedQnA(ByVal pDisplayMemo As Memo) As Memo

        With SwappedQnA
            .Day = pDisplayMemo.Day
            .DayBuilt = pDisplayMemo.DayBuilt
            .DayMod = pDisplayMemo.DayMod
            .DayLearned = pDisplayMemo.DayLearned
            .DayRev = pDisplayMemo.DayRev
            .Dir = pDisplayMemo.Dir
            .Notes = pDisplayMemo.Notes
            .ReviewSpan = pDisplayMemo.ReviewSpan
            .Score = pDisplayMemo.Score
            .Question = pDisplayMemo.Answer
            .QuestionRTF = pDisplayMemo.AnswerRTF
            .ImageQ = pDisplayMemo.ImageA
            .ImageQpath = pDisplayMemo.ImageApath
            .ClipQ = pDisplayMemo.ClipA
            .ClipQpath = pDisplayMemo.ClipApath
            .Answer = pDisplayMemo.Question
            .AnswerRTF = pDisplayMemo.QuestionRTF
            .ImageA = pDisplayMemo.ImageQ
            .ImageApath = pDisplayMemo.ImageQpath
            .ClipA = pDisplayMemo.ClipQ
            .ClipApath = pDisplayMemo.ClipQpath
        End With
    End Function
    Private Sub ViewRegFontMenu_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ViewRegFontMenu.Click
        ' Toggles the regular-font setting; restoreMemoBoxColors then redraws the memo boxes with
        ' it.
        If Settings.ViewRegFont Then Settings.ViewRegFont = False Else Settings.ViewRegFont = True
        restoreMemoBoxColors()
    End Sub
    Private Sub ViewAutoScaleMenu_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ViewAutoScaleMenu.Click
        ' Only the stored setting and the menu caption change here; the form is not rescaled, and
        ' the message tells the user to restart. The caption always names the opposite action, and
        ' Exit Sub keeps the turn-on branch from running after a turn-off.
        If Settings.AutoScale Then
            Settings.AutoScale = False
            ViewAutoScaleMenu.Text = "Turn AutoScale &On"
            MessageBox.Show(" Form size AutoScale has been turned off.  For this to take effect, close " & Chr(13) & Chr(10) & _
                " MideTix and restart the program.  To stop automatic font size " & Chr(13) & Chr(10) & _
                " adjustment, change the Display setting (Advanced) to normal. ", " AutoScale Off", MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1, MessageBoxOptions.DefaultDesktopOnly)
            Exit Sub
        End If
        Settings.AutoScale = True
        ViewAutoScaleMenu.Text = "Turn AutoScale &Off"
        MessageBox.Show(" Form size AutoScale has been turned on.  For this to take effect, close " & Chr(13) & Chr(10) & _
                " MideTix and restart the program.  To start automatic font size " & Chr(13) & Chr(10) & _
                " adjustment, change the Display setting (Advanced) to large. ", " AutoScale On", MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1, MessageBoxOptions.DefaultDesktopOnly)
    End Sub
    Private Sub LearnMenu_Popup(ByVal sender As Object, ByVal e As System.EventArgs) Handles LearnMenu.Popup
        ' TodayCount is refreshed first so the counts and add/learn checks below use the current
        ' day.
        Mem.SetTodayCount()
        ' The first four Learn items are fixed; everything from index 4 on is a folder item from
        ' the last popup and is removed before the list is rebuilt.
        While LearnMenu.MenuItems.Count > 4
            LearnMenu.MenuItems.RemoveAt(4)
        End While

        Dim DirName As String, L As String
        For Each DirName In Mem.MemoDirNamesSorted
            ' The caption gets the folder's memo count, for example "French (25)";
            ' LearnMenuDir_Click strips this suffix again with FragPriorRev.
            DirName = DirName & " (" & ADM.GetMemoDir(DirName).DirMemos.Count.ToString & ")"
            LearnMenu.MenuItems.Add(DirName, New System.EventHandler(AddressOf LearnMenuDir_Click))
        Next
        LearnShownMenu.Visible = False
        AddShownToMenu.Visible = False
        ' Both add/learn items stay hidden unless the status allows adding a memo. An empty Dir on
        ' the displayed memo means it belongs to no folder, so a folder list is offered for adding
        ' it. A memo that is in a folder but has a ReviewSpan of zero or less is offered for
        ' learning.
        If Not Status.Okay4AddMemo Then Exit Sub
        If ADM.cDM.Dir = "" Then
            AddShownToMenu.MenuItems.Clear()

            For Each L In Mem.MemoDirNamesSorted
                AddShownToMenu.MenuItems.Add(L, New System.EventHandler(AddressOf AddShownToMenu_Click))
            Next
            AddShownToMenu.Visible = True
        ElseIf ADM.cDM.ReviewSpan <= 0 Then
            LearnShownMenu.Visible = True
        End If

    End Sub
    Private Sub LearnShownMenu_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles LearnShownMenu.Click
        learnMemoShown()
    End Sub
    ''' <summary>
    ''' Order matters: the review date is set before updateDataFiles writes the memo's folder, so
    ''' the saved file holds the new schedule; the header and history are then redrawn from the
    ''' updated memo.
    ''' </summary>
    Private Sub learnMemoShown()
        Mem.NewMemosCount = Mem.NewMemosCount + 1
        Mem.setReviewDate(ADM.cDM, False, False)

        Mem.updateDataFiles(ADM.cDM.Dir)

        showHideBtnLearnThisMemo()

        setHdrAndHist(ADM.cDM)

        MessageBox.Show("Displayed Memo successfully added to My Learned Memos in the " & Chr(13) & Chr(10) & ADM.cDM.Dir & " folder, and will be shown for review as scheduled by Ella.", " Successfully Added to Review Schedule", MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1, MessageBoxOptions.DefaultDesktopOnly)

        SetStatusAfterModAddDelMemo()
        GWB_refresh("Yes")
    End Sub
    Private Sub AddShownToMenu_Click(ByVal sender As Object, ByVal e As System.EventArgs)

        ' The clicked caption is the plain folder name, because AddShownToMenu items are added
        ' without a count suffix.
        Dim AddToLearnD As String = CType(sender, System.Windows.Forms.MenuItem).Text
        ADM.cDM.Dir = AddToLearnD
        ' The memo is stamped as built and modified today before CheckAdd stores it, with -1 as
        ' the position argument.
        ADM.cDM.DayBuilt = Mem.TodayCount
        ADM.cDM.DayMod = Mem.TodayCount
        Dim msgResult As String = ADM.CheckAdd(ADM.cDM, -1, AddToLearnD, False)
        ' The string from CheckAdd is shown as it is, and learnMemoShown runs whatever that string
        ' says.
        MessageBox.Show(msgResult, " Successfully Added to " & AddToLearnD & ".", MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1, MessageBoxOptions.DefaultDesktopOnly)
        learnMemoShown()

    End Sub
    Private Sub LearnMenuDir_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        ' A checked item is the folder already in use, so clicking it again does nothing.
        If CType(sender, System.Windows.Forms.MenuItem).Checked Then Exit Sub
        Dim MemoDataDir As String = CType(sender, System.Windows.Forms.MenuItem).Text
        MemoDataDir = Util.FragPriorRev(MemoDataDir, "(")

        ' A folder with no memos is ignored, and its item stays unchecked.
        If ADM.GetDirMemoCount(MemoDataDir) < 1 Then
            CType(sender, System.Windows.Forms.MenuItem).Checked = False
            Exit Sub
        End If

        ' Setting cLearnD before ProcessIntroResp makes the learning session draw only from the
        ' chosen folder.
        Mem.cLearnD = MemoDataDir
        Status.ProcessIntroResp()
        GWB_refresh("Yes")
    End Sub
    Private Sub LearnEllaMenu_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles LearnEllaMenu.Click

        ' An empty cLearnD means no single folder is chosen, so ProcessIntroResp picks memos
        ' across all folders.
        Mem.cLearnD = ""
        Status.ProcessIntroResp()
        GWB_refresh("Yes")
    End Sub
    Private Sub ReviewMenu_Popup(ByVal sender As Object, ByVal e As System.EventArgs) Handles ReviewMenu.Popup

        Mem.SetTodayCount()
        addText2ScanMenus()
    End Sub
    ''' <summary>
    ''' Public, so it can also be called from outside this menu's Popup to refresh the captions.
    ''' Each category caption shows its current count from Mem, with "" as the argument. The
    ''' search-results item is visible only when the last search found memos.
    ''' </summary>
    Public Sub addText2ScanMenus()

        MyLearnedMemosMenu.Text = "&Learned Memos (" & Mem.AllMLM("").ToString & ")"
        MenuToday.Text = "Learned/Reviewed &Today (" & Mem.AllRevToday("").ToString & ")"
        MemosSkippedMenu.Text = "&Skipped Memos (" & Mem.AllMemosSkipped("").ToString & ")"
        MemosNoActionMenu.Text = "&Not Learned or Skipped (" & Mem.AllMemosNoXn("").ToString & ")"
        If Mem.SearchResultMemos.Count > 0 Then
            MenuSearchResults.Visible = True
            MenuSearchResults.Text = "&Results of Last Search (" & Mem.SearchResultMemos.Count.ToString & ")"
        Else
            MenuSearchResults.Visible = False
        End If

        ' The first seven Review items are fixed; folder items from index 7 on are dropped and
        ' rebuilt with counts, like the Learn menu.
        While ReviewMenu.MenuItems.Count > 7
            ReviewMenu.MenuItems.RemoveAt(7)
        End While

        Dim DirName As String
        For Each DirName In Mem.MemoDirNamesSorted
            DirName = DirName & " (" & ADM.GetMemoDir(DirName).DirMemos.Count.ToString & ")"
            ReviewMenu.MenuItems.Add(DirName, New System.EventHandler(AddressOf AllMemosDirScanMenu_Click))
        Next
        'Menu has been loaded, so return if no action is underway or has been last day.
        If Not Status.AnyScanStatus() Then
            ' When no scan is running, every checkmark is cleared so none points to a finished
            ' scan.
            ClearCheckedReview()
            Exit Sub
        End If
    End Sub
    ''' <summary>
    ''' Unchecks only the top-level items of ReviewMenu, fixed and folder alike; nested submenu
    ''' items are left as they are.
    ''' </summary>
    Private Sub ClearCheckedReview()
        Dim chMI As MenuItem
        For Each chMI In ReviewMenu.MenuItems
            chMI.Checked = False
        Next
        Exit Sub
    End Sub
    Private Sub setNormalLearningMode()
        Status.Intro()
        GWB_refresh("")
        restoreMemoBoxColors()

    End Sub
    Private Sub MyLearnedMemosMenu_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyLearnedMemosMenu.Click
        ' Each scan handler exits on a checked item so a second click does not restart the running
        ' scan at its first memo.
        If MyLearnedMemosMenu.Checked Then Exit Sub

        If Mem.AllMLM("") < 1 Then
            'Shouldn't happen since below happens at beginning of day and one part at end of day when scoring changes
            '   Intro() sets all Memos in DisplayStatus as to be learned, first Memo chosen randomly
            '       Memo turned all grey provides mechanism to display all the new, unlearned Memos.
            'In DailyProcessMemos() If Menu MLM - If nxt day rev - If block rev=finish day :All ML Memos probably still have scores geter than 3 or negative
            '   Like above, Intro() resetts the DisplayStatus list.
            MyLearnedMemosMenu.Checked = False
            Exit Sub
        End If

        ' Category scans start MemoIndexScan at 1; folder scans in setUpGoMemoDirScanQ start it at
        ' 0.
        Mem.MemoIndexScan = 1
        Status.MyLearnedMemosScanQ()
        ' Clearing comes before checking this item; the other way round, ClearCheckedReview would
        ' remove the new checkmark too.
        ClearCheckedReview()
        MyLearnedMemosMenu.Checked = True
        GWB_refresh("Yes")

    End Sub
    Private Sub MenuToday_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuToday.Click
        If MenuToday.Checked Then Exit Sub

        Mem.MemoIndexScan = 1
        Status.TodayScanQ()
        ClearCheckedReview()
        MenuToday.Checked = True

        GWB_refresh("Yes")
    End Sub
    Private Sub MemosSkippedMenu_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MemosSkippedMenu.Click
        If MemosSkippedMenu.Checked Then Exit Sub

        ' An empty Skipped category starts no scan and leaves the item unchecked.
        If Mem.AllMemosSkipped("") < 1 Then
            'Like all MyLearned Memos, unless modified by User, will have a score of -1, 0 (or MediumDayInterval?)
            '   These numbers are set to be learned by SetReviewDate and Determinetoday(34)
            'So the only way these can get in the Skipped category is from the user having selected F)orget on a ML Memo
            '    or by the user opening (and probably editing) a reg Memo that Ella selected.
            MemosSkippedMenu.Checked = False
            Exit Sub
        End If

        Mem.MemoIndexScan = 1
        Status.MySkippedMemosScanQ()
        ClearCheckedReview()
        MemosSkippedMenu.Checked = True
        GWB_refresh("Yes")
    End Sub
    Private Sub MemosNoActionMenu_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MemosNoActionMenu.Click
        If MemosNoActionMenu.Checked Then Exit Sub
        ' Same guard as the other categories: no matching memos means no scan and no checkmark.
        If Mem.AllMemosNoXn("") < 1 Then
            MemosNoActionMenu.Checked = False
            Exit Sub
        End If

        Mem.MemoIndexScan = 1
        Status.MemosNotLearnedScanQ()
        ClearCheckedReview()
        MemosNoActionMenu.Checked = True
        GWB_refresh("Yes")
    End Sub
    ''' <summary>
    ''' No count check here, since addText2ScanMenus hides this item when the search list is empty.
    ''' </summary>
    Private Sub MenuSearchResults_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuSearchResults.Click
        If MenuSearchResults.Checked Then Exit Sub

        Mem.MemoIndexScan = 1
        Status.SearchScanQ()
        ClearCheckedReview()
        MenuSearchResults.Checked = True
        GWB_refresh("Yes")
    End Sub
    ''' <summary>
    ''' An empty search only records MI.EndTime and keeps the previous SearchResultMemos and search
    ''' terms. Otherwise the terms are stored and the list is replaced, not appended, and the
    ''' search-results scan starts as if its menu item had been clicked.
    ''' </summary>
    Private Sub loadSearchResults(ByVal SearchTerms As String)
        If Search.myResults.Count < 1 Then
            MI.EndTime = Date.Now
            Exit Sub
        End If

        Mem.SucessSearchTerms = SearchTerms

        Mem.SearchResultMemos.Clear()
        Mem.SearchResultMemos.AddRange(Search.myResults)

        Mem.MemoIndexScan = 1
        Status.SearchScanQ()
        ClearCheckedReview()
        MenuSearchResults.Checked = True
        GWB_refresh("Yes")
    End Sub
    Private Sub AllMemosDirScanMenu_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        'See Private sub LearnMenuDir_Click(sender, e) for insight into next line and related
        If CType(sender, System.Windows.Forms.MenuItem).Checked Then Exit Sub

        ' Same caption parsing and empty-folder guard as LearnMenuDir_Click, but the name goes
        ' into cScanD, the folder to scan, not cLearnD.
        Dim MemoDataDir As String = CType(sender, System.Windows.Forms.MenuItem).Text
        MemoDataDir = Util.FragPriorRev(MemoDataDir, "(")
        If ADM.GetDirMemoCount(MemoDataDir) < 1 Then
            CType(sender, System.Windows.Forms.MenuItem).Checked = False
            Exit Sub
        End If

        Mem.cScanD = MemoDataDir
        setUpGoMemoDirScanQ(CType(sender, System.Windows.Forms.MenuItem))
    End Sub
    ''' <summary>
    ''' Checks the clicked folder item after clearing the others, then starts the folder scan at
    ''' index 0. The overload below does the same but leaves every Review item unchecked.
    ''' </summary>
    Private Sub setUpGoMemoDirScanQ(ByRef ScanMemos As System.Windows.Forms.MenuItem)
        InitializeTimerCursor()
        ClearCheckedReview()
        ScanMemos.Checked = True

        Mem.MemoIndexScan = 0
        Status.MemoDirScanQ()
        GWB_refresh("Yes")
    End Sub
    Private Sub setUpGoMemoDirScanQ()
        InitializeTimerCursor()
        ClearCheckedReview()

        Mem.MemoIndexScan = 0
        Status.MemoDirScanQ()
        GWB_refresh("Yes")
    End Sub

    Private Sub CurrentMemoMenu_Popup(ByVal sender As Object, ByVal e As System.EventArgs) Handles CurrentMemoMenu.Popup

        ' Refreshes TodayCount before showHideImageMenuItems decides which image items to show.
        Mem.SetTodayCount()
        showHideImageMenuItems()

    End Sub
    Private Sub DateCreateMenu_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles DateCreateMenu.Click
        Dim MemoStatus As New MemoNotesStatus
        MemoStatus.ShowDialog()
        Exit Sub
    End Sub
    Private Sub EditMemoMenu_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles EditMemoMenu.Click
        ' A boxScan value of "0" stops the edit from starting.
        If boxScan.Text = "0" Then Exit Sub
        setUp4Edit(True)
        'put edit text into memo edit box
        ADM.EditMemo = ADM.cDM
        Mem.cEditD = ADM.EditMemo.Dir
        LblNewMemo.Text = "Click SAVE after you complete all changes desired to content and location for the currently display Memo."

        ' RTF is loaded only when longer than eight characters; if the RichTextBox throws on
        ' invalid RTF, the plain text is loaded instead.
        If ADM.EditMemo.QuestionRTF.Length > 8 Then
            Try
                RTBE.Quest.Rtf = ADM.cDM.QuestionRTF
            Catch ex As Exception
                RTBE.Quest.Text = ADM.cDM.Question
            End Try
        Else
            RTBE.Quest.Text = ADM.cDM.Question
        End If

        If ADM.EditMemo.AnswerRTF.Length > 8 Then
            Try
                RTBE.Ans.Rtf = ADM.cDM.AnswerRTF
            Catch ex As Exception
                RTBE.Ans.Text = ADM.cDM.Answer
            End Try
        Else
            RTBE.Ans.Text = ADM.cDM.Answer
        End If

        RTBE.Template.Text = ADM.cDM.AnsTemplate

        RTBE.Notes.Text = ADM.cDM.Notes

        TextBoxIQ.Text = ADM.cDM.ImageQ
        TextBoxIA.Text = ADM.cDM.ImageA
        TextBoxCQ.Text = ADM.cDM.ClipQ
        TextBoxCA.Text = ADM.cDM.ClipA

        '   Prepare for edit
        If RTBE.Template.Text.Length <= 0 Then RTBE.Template.Text = TemplateDefaultText
        If RTBE.Notes.Text.Length <= 0 Then RTBE.Notes.Text = NotesDefaultText
        If RTBE.Ans.Text.Length <= 0 Then RTBE.Ans.Text = AnswerDefaultText

        If TextBoxIQ.Text.Length <= 0 Then TextBoxIQ.Text = ImageQuestDefaultTxt
        If TextBoxIA.Text.Length <= 0 Then TextBoxIA.Text = ImageAnsDefaultTxt
        If TextBoxCQ.Text.Length <= 0 Then TextBoxCQ.Text = AudioQuestDefaultTxt
        If TextBoxCA.Text.Length <= 0 Then TextBoxCA.Text = AudioAnsDefaultTxt
        ' Full paths are rebuilt from the root folder, which ends in a backslash: with root
        ' "C:\Memos\", Dir "French" and ImageQ "cat.png" the result is "C:\Memos\French\Memo
        ' Images\cat.png". Audio goes under "\Memo Clips\".
        If ADM.cDM.ImageQ <> "" Then ADM.cDM.ImageQpath = Settings.MemoDirsFldrPath & ADM.cDM.Dir & "\Memo Images\" & ADM.cDM.ImageQ
        If ADM.cDM.ImageA <> "" Then ADM.cDM.ImageApath = Settings.MemoDirsFldrPath & ADM.cDM.Dir & "\Memo Images\" & ADM.cDM.ImageA
        If ADM.cDM.ClipA <> "" Then ADM.cDM.ClipApath = Settings.MemoDirsFldrPath & ADM.cDM.Dir & "\Memo Clips\" & ADM.cDM.ClipA
        If ADM.cDM.ClipQ <> "" Then ADM.cDM.ClipQpath = Settings.MemoDirsFldrPath & ADM.cDM.Dir & "\Memo Clips\" & ADM.cDM.ClipQ

        ' GetMemoDirPosition is zero-based and the box is one-based, so position 0 shows as "1".
        boxPosition.Text = (ADM.GetMemoDirPosition(ADM.cDM) + 1).ToString
        Me.Text = GetEditMemoHdr(ADM.cDM.Dir)

        'make copy of original
        ADM.EditMemo.Clear()
        ADM.EditMemo = ADM.cDM

        makeEditMemoBoxesSmoke()

        ' While editing, Copy is offered and Paste is hidden.
        btnPaste.Visible = False
        btnCopy.Visible = True
    End Sub
    Private Sub CopyMemoMenu_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CopyMemoMenu.Click

        ' Copies only while a memo is displayed; the message explains how to paste it through Add
        ' New Memo.
        If MemoBox.Visible Then
            copyDisplayedMemo(ADM.CopyPasteMemo)

            MessageBox.Show("To put this Memo into another folder, select " & Chr(13) & Chr(10) & "Tools " & ChrW(&H22) & "Add New Memo" & ChrW(&H22) & " above, choose a folder, " & Chr(13) & Chr(10) & ChrW(&H22) & "PASTE," & ChrW(&H22) & " make any changes, and " & ChrW(&H22) & "SAVE." & ChrW(&H22), " Memo Copied ", MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1, MessageBoxOptions.DefaultDesktopOnly)
            ' Brings the form back to the front after the desktop-level message box.
            Me.Activate()
        End If

    End Sub
    Private Sub RemoveMemoMenu_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles RemoveMemoMenu.Click

        ' No is the default button, so pressing Enter does not delete.
        If MessageBox.Show("Choosing Yes will erase this Memo from the" & Chr(13) & Chr(10) & ChrW(&H22) & ADM.cDM.Dir & ChrW(&H22) & " data file.", " Are you sure you want to do this? ", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2, MessageBoxOptions.DefaultDesktopOnly) = DialogResult.Yes Then
            Me.Activate()

            ' The folder name is kept before DeletedMemo runs, so that folder can still be looked
            ' up after the deletion.
            Dim DirTxt As String = ADM.cDM.Dir
            ADM.DeletedMemo()
            'Chances are if you remove a Memo from a dir that is in review, then the dir is actually empty.
            If ADM.GetMemoDir(DirTxt).DirMemos.Count < 1 Then
                Status.Intro()
                GWB_refresh("")
            Else
                SetStatusAfterModAddDelMemo()
                GWB_refresh("Yes")
            End If
        End If
    End Sub
    Private Sub MoveMemoMenu_Popup(ByVal sender As Object, ByVal e As System.EventArgs) Handles MoveMemoMenu.Popup
        Dim Dir As String
        ' Rebuilt on every popup so the folder list and counts are current. When there are no
        ' folders, a placeholder without a click handler is added.
        MoveMemoMenu.MenuItems.Clear()

        For Each Dir In Mem.MemoDirNamesSorted
            Dir = Dir & " (" & ADM.GetMemoDir(Dir).DirMemos.Count.ToString & ")"
            MoveMemoMenu.MenuItems.Add(Dir, New System.EventHandler(AddressOf MoveMemoMenu_Click))
        Next
        If MoveMemoMenu.MenuItems.Count = 0 Then MoveMemoMenu.MenuItems.Add("No Memo Data folders Now")

    End Sub
    Private Sub MoveMemoMenu_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim msgResults As String
        Dim MoveToDir As String = CType(sender, System.Windows.Forms.MenuItem).Text
        MoveToDir = Util.FragPriorRev(MoveToDir, "(")
        Dim CurrDir As String = ADM.cDM.Dir

        ' The displayed memo is copied into CopyMoveMemo first; a memo with no folder cannot be
        ' moved, so the handler stops there.
        copyDisplayedMemo(ADM.CopyMoveMemo)

        If CurrDir = "" Then
            Me.Activate()
            Exit Sub
        End If
        ADM.CopyMoveMemo.Dir = MoveToDir

        ' The move is refused when the target folder already holds a memo with the same
        ' question-images-audio combination.
        If Not ADM.IsUniqueInFolder(ADM.CopyMoveMemo) Then
            MessageBox.Show("A Memo with the same question-images-audio combination " & Chr(13) & Chr(10) & " already exists in the " & ChrW(&H22) & MoveToDir & ChrW(&H22) & " Memo Data folder. ", " Cannot Move Memo ", MessageBoxButtons.OK, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button1, MessageBoxOptions.DefaultDesktopOnly)
            Exit Sub
        End If

        If MessageBox.Show("Choosing Yes will remove the displayed Memo from the " & Chr(13) & Chr(10) & ChrW(&H22) & CurrDir & ChrW(&H22) & " Memo Data folder, and put it into the " & Chr(13) & Chr(10) & ChrW(&H22) & MoveToDir & ChrW(&H22) & " Memo Data folder. ", " Are you sure you want to do this? ", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2, MessageBoxOptions.DefaultDesktopOnly) = DialogResult.Yes Then
            msgResults = ADM.CheckAdd(ADM.CopyMoveMemo, -1, MoveToDir, False)
            MessageBox.Show(msgResults, " Adding Memo to " & MoveToDir, MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1, MessageBoxOptions.DefaultDesktopOnly)
            ' The memo leaves its folder only once it is in the other one.
            If Not msgResults Like "Memo successfully added*" Then Exit Sub
            ' Runs only after the add succeeded, so a failed add leaves the memo in its old
            ' folder.
            ADM.DeletedMemo()
            SetStatusAfterModAddDelMemo()
            GWB_refresh("Yes")
            Me.Activate()
        Else
            Exit Sub
        End If
    End Sub
End Class
