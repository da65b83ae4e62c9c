Option Compare Text
Option Strict Off
Option Explicit On

Partial Public Class GWB
    Inherits System.Windows.Forms.Form

#Region " Folder submenus "

    ''' <summary>
    ''' Rebuilds a folder submenu after its first fKeep items: one "Name (count)" item per folder,
    ''' or the inert "No Memo Data folders Now" item.
    ''' </summary>
    Private Sub fillFolderMenu(ByVal fMenu As MenuItem, ByVal fKeep As Integer, ByVal fHandler As EventHandler)
        ' Mem.SetTodayCount runs before the counts are read, as it does in ChartCounts.
        Mem.SetTodayCount()
        ' Removing at index fKeep again and again drops every item after the kept ones. With fKeep
        ' 2, items 0 and 1 stay, and the folder items are added after them.
        While fMenu.MenuItems.Count > fKeep
            fMenu.MenuItems.RemoveAt(fKeep)
        End While
        ' The " (count)" suffix is part of the item text, so menuFolder has to cut it off before
        ' the text can be used as a folder name.
        For Each dirName As String In Mem.MemoDirNamesSorted
            fMenu.MenuItems.Add(dirName & " (" & ADM.GetMemoDir(dirName).DirMemos.Count.ToString & ")", fHandler)
        Next
        ' A count of 0 can only happen when fKeep is 0 and there are no folders. The placeholder
        ' is added with no handler, so clicking it does nothing.
        If fMenu.MenuItems.Count = 0 Then fMenu.MenuItems.Add("No Memo Data folders Now")
    End Sub

    Private Function menuFolder(ByVal sender As Object) As String
        ' The sender must be a MenuItem whose text was built by fillFolderMenu. Util.FragPriorRev
        ' cuts the text at "(" to strip the count.
        Return Util.FragPriorRev(CType(sender, MenuItem).Text, "(")
    End Function

    ''' <summary>
    ''' One handler serves both ActionsMenu and InfoMenu, so either popup calls Mem.SetTodayCount
    ''' before its items show.
    ''' </summary>
    Private Sub ActionsMenu_Popup(ByVal sender As Object, ByVal e As System.EventArgs) Handles ActionsMenu.Popup, InfoMenu.Popup
        Mem.SetTodayCount()
    End Sub

    Private Sub SearchFolderMenu_Popup(ByVal sender As Object, ByVal e As System.EventArgs) Handles SearchFolderMenu.Popup
        ' The search, delete, random and restart submenus hold only folder items, so nothing is
        ' kept.
        fillFolderMenu(SearchFolderMenu, 0, AddressOf SearchFolderMenuDir_Click)
    End Sub

    Private Sub DeleteFolderMenu_Popup(ByVal sender As Object, ByVal e As System.EventArgs) Handles DeleteFolderMenu.Popup
        fillFolderMenu(DeleteFolderMenu, 0, AddressOf DeleteFolderMenuDir_Click)
    End Sub

    Private Sub RandomMenu_Popup(ByVal sender As Object, ByVal e As System.EventArgs) Handles RandomMenu.Popup
        fillFolderMenu(RandomMenu, 0, AddressOf RandomMenuDir_Click)
    End Sub

    Private Sub RestartFolderMenu_Popup(ByVal sender As Object, ByVal e As System.EventArgs) Handles RestartFolderMenu.Popup
        fillFolderMenu(RestartFolderMenu, 0, AddressOf RestartFolderMenuDir_Click)
    End Sub

    Private Sub ProgressHdrMenu_Popup(ByVal sender As Object, ByVal e As System.EventArgs) Handles ProgressHdrMenu.Popup
        ' The three header menus keep their first two fixed items, and the per-folder items follow
        ' them.
        fillFolderMenu(ProgressHdrMenu, 2, AddressOf ProgressMenuDir_Click)
    End Sub

    Private Sub SchedRevHdrMenu_Popup(ByVal sender As Object, ByVal e As System.EventArgs) Handles SchedRevHdrMenu.Popup
        fillFolderMenu(SchedRevHdrMenu, 2, AddressOf SchedRevMenuDir_Click)
    End Sub

    Private Sub RevSpanHdrMenu_Popup(ByVal sender As Object, ByVal e As System.EventArgs) Handles RevSpanHdrMenu.Popup
        fillFolderMenu(RevSpanHdrMenu, 2, AddressOf RevSpanMenuDir_Click)
    End Sub

#End Region

#Region " Search "

    Private Sub SearchMenu_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles SearchMenu.Click
        ' An empty SearchFolder means every folder is searched, which matches the window title set
        ' here.
        Search.SearchFolder = ""
        setSearchPanel4Search(" Search all Memo Data folders")
    End Sub

    Private Sub SearchFolderMenuDir_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Search.SearchFolder = menuFolder(sender)
        setSearchPanel4Search(" Search the """ & Search.SearchFolder & """ Memo Data folder")
    End Sub

    Private Sub setSearchPanel4Search(ByVal fTitle As String)
        ' In the Chat status, Status.Intro and a refresh run before the search panel is brought
        ' forward.
        If Status.Now = Status.s.Chat Then
            Status.Intro()
            GWB_refresh("")
        End If
        Me.Text = fTitle
        SearchPanel.Visible = True
        SearchPanel.BringToFront()
        ' These controls are all made visible on each open. The no-matches label is hidden so that
        ' a result from an earlier search does not stay on screen.
        For Each c As Control In New Control() {btnSearch, RadioBest, RadioAllTerms, RadioComplete, CheckCase}
            c.Visible = True
        Next
        LblNoMatches.Visible = False
        TextBoxSearch.Focus()
    End Sub

    Private Sub btnSearch_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSearch.Click
        InitializeTimerCursor()
        initiateSearch()
    End Sub

#End Region

#Region " Folders "

    Private Sub NewFolderMenu_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles NewFolderMenu.Click
        ' InputBox returns "" on Cancel, and the input is trimmed, so Cancel and blank input both
        ' leave without a message.
        Dim fName As String = Trim(InputBox("Name of the new Memo Data folder:", " New Memo Data Folder"))
        If fName = "" Then Return
        ' Option Compare Text makes the "Program Data" test case-insensitive, so "program data" is
        ' refused too. Names matching *.OLD or *.HIDE are refused through Util.LikeAny.
        If fName.IndexOfAny(IO.Path.GetInvalidFileNameChars()) >= 0 OrElse fName.IndexOf("\") >= 0 _
            OrElse fName = "Program Data" OrElse Util.LikeAny(fName, "*.OLD", "*.HIDE") Then
            MessageBox.Show("""" & fName & """ cannot be used as a Memo Data folder name.", " New Memo Data Folder", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        ElseIf Mem.MemoDirNames.Count >= 99 Then
            MessageBox.Show("There are already 99 Memo Data folders, the most allowed.", " New Memo Data Folder", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        ElseIf Mem.DataFolderCreated(fName) Then
            MessageBox.Show("The """ & fName & """ Memo Data folder is ready for new Memos.", " New Memo Data Folder", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Else
            MessageBox.Show("The """ & fName & """ Memo Data folder could not be made, or it already exists.", " New Memo Data Folder", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End If
        ' Activate brings focus back to the form after whichever message box was shown.
        Activate()
    End Sub

    Private Sub DeleteFolderMenuDir_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim fDir As String = menuFolder(sender)
        ' YesNoCancel with Button2 makes No the default. Only an explicit Yes goes on; No, Cancel
        ' or closing the box returns.
        If MessageBox.Show("Choosing Yes will delete the """ & fDir & """ Memo Data folder, with all its Memos, images and audio clips.", _
            " Are you sure you want to do this? ", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) <> DialogResult.Yes Then Return
        If Not ADM.DeletedDir(fDir) Then
            MessageBox.Show("The """ & fDir & """ Memo Data folder could not be deleted.", " Delete Memo Data Folder", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return
        End If
        ' When the current learn or scan folder was the deleted one, its name is cleared so those
        ' fields no longer name the deleted folder.
        If Mem.cLearnD = fDir Then Mem.cLearnD = ""
        If Mem.cScanD = fDir Then Mem.cScanD = ""
        ' The search results and the displayed memo are cleared because they may hold memos from
        ' the deleted folder. The view is then reset through Status.Intro and a refresh.
        Mem.SearchResultMemos.Clear()
        ADM.cDM.Clear()
        Status.Intro()
        GWB_refresh("")
    End Sub

    ''' <summary>
    ''' SortMemoDir reorders the folder in memory, so the folder is saved after it closes.
    ''' </summary>
    Private Sub RandomMenuDir_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        ' The folder reaches the dialog through the shared field SortMemoDir.fFolder, not through
        ' a constructor. It is set before the dialog is made and read again after the dialog
        ' closes.
        SortMemoDir.fFolder = menuFolder(sender)
        Dim dlg As New SortMemoDir
        dlg.ShowDialog(Me)
        ' Both data file updates run after the dialog is closed, whatever the dialog returned.
        Mem.updateDataFiles(SortMemoDir.fFolder)
        Mem.updateSimpleDataFiles(SortMemoDir.fFolder)
        ' Status and the view are refreshed only when Status.AnyScanStatus is true. Otherwise the
        ' saved files are the only change.
        If Status.AnyScanStatus() Then
            SetStatusAfterModAddDelMemo()
            GWB_refresh("Yes")
        End If
    End Sub

    Private Sub RestartMenu_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles RestartMenu.Click
        restartLearning("")
    End Sub

    Private Sub RestartFolderMenuDir_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        restartLearning(menuFolder(sender))
    End Sub

    ''' <summary>
    ''' Clears the learning logs of one folder, or of all of them for "" (resetLearning saves nothing).
    ''' </summary>
    Private Sub restartLearning(ByVal fDir As String)
        ' Like the folder delete, this confirm defaults to No and goes on only on Yes. An empty
        ' fDir is worded as all Memo Data folders.
        If MessageBox.Show("Choosing Yes will restart learning for " & If(fDir = "", "all Memo Data folders", """" & fDir & """") & _
            ": every Memo there becomes not learned.", " Are you sure you want to do this? ", _
            MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) <> DialogResult.Yes Then Return
        Mem.resetLearning(fDir)
        ' resetLearning changes only memory, so the data files are written straight after it, with
        ' the same fDir, "" included.
        Mem.updateDataFiles(fDir)
        Status.Intro()
        GWB_refresh("")
    End Sub

#End Region

#Region " Reports, charts and help "

    ''' <summary>
    ''' The panel toggle of ShortCutsMenu_Click: a checked item closes the panel, else shows fText.
    ''' </summary>
    Private Sub showReport(ByVal fItem As MenuItem, ByVal fText As String)
        ' A checked item means its report is already open, so a second click on it closes the
        ' panel instead of showing the text again.
        If fItem.Checked Then
            AllMenuClosedReady()
        Else
            ' MenuBoxReady runs before the item is checked. The box and the panel get the same RGB
            ' colour 223,220,255 so they match.
            MenuBoxReady()
            fItem.Checked = True
            MenuBox.Text = fText
            MenuBox.BackColor = ColorTranslator.FromHtml("223,220,255")
            MenuPanel.BackColor = ColorTranslator.FromHtml("223,220,255")
        End If
    End Sub

    Private Sub FileTestMenu_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles FileTestMenu.Click
        ' When the item is checked, showReport only closes the panel, so "" is passed and
        ' Progress.FileTest is not run. The other report items build their text even when the
        ' click only closes.
        showReport(FileTestMenu, If(FileTestMenu.Checked, "", Progress.FileTest()))
    End Sub

    Private Sub ProgramPerfMenu_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ProgramPerfMenu.Click
        showReport(ProgramPerfMenu, Progress.ProgramPerf())
    End Sub

    Private Sub ProgressMenu_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ProgressMenu.Click
        showReport(ProgressMenu, Progress.OverallProgress())
    End Sub

    Private Sub ProgressMenuDir_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        ' The clicked folder item is passed to showReport, so its own check mark is toggled.
        ' fillFolderMenu replaces these items with new, unchecked ones on each popup, so after a
        ' reopen a click always shows the report.
        showReport(CType(sender, MenuItem), Progress.OverallProgress(menuFolder(sender)))
    End Sub

    Private Sub HelpTopicsMenu_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles HelpTopicsMenu.Click
        showReport(HelpTopicsMenu, Progress.Help())
    End Sub

    Private Sub TipsMenu_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TipsMenu.Click
        showReport(TipsMenu, Progress.RandomTip(True))
    End Sub

    Private Sub SchedRevMenu_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles SchedRevMenu.Click
        ' "" selects every folder, and True selects the scheduled review chart rather than the
        ' review span chart.
        showChart("", True)
    End Sub

    Private Sub SchedRevMenuDir_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        showChart(menuFolder(sender), True)
    End Sub

    Private Sub RevSpanMenu_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles RevSpanMenu.Click
        showChart("", False)
    End Sub

    Private Sub RevSpanMenuDir_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        showChart(menuFolder(sender), False)
    End Sub

    ''' <summary>
    ''' Counts of learned memos by days until their scheduled review, or by days between reviews,
    ''' for one folder or all ("").
    ''' </summary>
    Friend Shared Function ChartCounts(ByVal fDir As String, ByVal fSchedRev As Boolean) As SortedDictionary(Of Integer, Integer)
        ' SortedDictionary keeps the keys ascending, so the points reach the chart in day order.
        Dim counts As New SortedDictionary(Of Integer, Integer)
        Mem.SetTodayCount()
        For Each d As MemoDir In Mem.MemoDirs
            ' An empty fDir matches every folder. Under Option Compare Text the name test is
            ' case-insensitive.
            If fDir <> "" AndAlso d.Name <> fDir Then Continue For
            For Each m As Memo In d.DirMemos
                ' Memos with a negative ReviewSpan are not counted at all.
                If m.ReviewSpan < 0 Then Continue For
                ' For the schedule chart, a memo with Day 105 when TodayCount is 100 counts at 5.
                ' An overdue one with Day 97 gives -3, which Math.Max raises to 0, so overdue
                ' memos join today's bar.
                Dim x As Integer = If(fSchedRev, Math.Max(0, m.Day - Mem.TodayCount), m.ReviewSpan)
                ' The first memo for a key stores 1, and each later one adds 1 to it.
                counts(x) = If(counts.ContainsKey(x), counts(x), 0) + 1
            Next
        Next
        Return counts
    End Function

    Private Sub showChart(ByVal fDir As String, ByVal fSchedRev As Boolean)
        ' Each call builds a new chart and a new window, so several charts can be open at once.
        Dim chart As New ZedGraph.ZedGraphControl
        chart.Dock = DockStyle.Fill
        With chart.GraphPane
            .Title.Text = If(fSchedRev, "Scheduled review dates", "Days between scheduled reviews") & _
                " (" & If(fDir = "", "all Memo Data folders", fDir) & ")"
            .XAxis.Title.Text = If(fSchedRev, "Days from today", "Days between reviews")
            .YAxis.Title.Text = "Memos learned"
            Dim points As New ZedGraph.PointPairList
            ' Each key becomes an x value and its count a bar height. Days with no memos have no
            ' point, so they show no bar.
            For Each kv As KeyValuePair(Of Integer, Integer) In ChartCounts(fDir, fSchedRev)
                points.Add(kv.Key, kv.Value)
            Next
            .AddBar("Memos", points, Color.SteelBlue)
        End With
        ' AxisChange recalculates the axis ranges from the bars just added. Without it the scale
        ' would not fit the data.
        chart.AxisChange()
        Dim f As New Form
        f.Text = " " & chart.GraphPane.Title.Text & "  (Esc closes)"
        f.Size = New Size(640, 440)
        ' KeyPreview lets the form's KeyDown see Esc before the focused chart control does.
        f.KeyPreview = True
        ' Handled keeps the Esc from the chart control's own KeyDown, which would run on the
        ' control that the close has disposed.
        AddHandler f.KeyDown, Sub(s As Object, k As KeyEventArgs)
                                  If k.KeyCode <> Keys.Escape Then Return
                                  k.Handled = True
                                  f.Close()
                              End Sub
        f.Controls.Add(chart)
        ' Show(Me) opens the window without blocking and makes this form its owner.
        f.Show(Me)
    End Sub

#End Region

#Region " Settings menu "

    Private Sub ViewMenu_Popup(ByVal sender As Object, ByVal e As System.EventArgs) Handles ViewMenu.Popup
        ' The check marks are read from Settings on each popup, so changes made anywhere else show
        ' correctly.
        ViewEllaMenu.Checked = Settings.ViewElla
        ViewToolTips.Checked = Settings.ViewToolTips
        ViewBoxAnswerMenu.Checked = Settings.ViewBoxAnswer
        ViewRegFontMenu.Checked = Settings.ViewRegFont
        ViewRevQAMenu.Checked = QAreversed
        ' The item text names the action the click would take, so it reads the opposite of the
        ' current AutoScale value.
        ViewAutoScaleMenu.Text = If(Settings.AutoScale, "Turn AutoScale &Off", "Turn AutoScale &On")
    End Sub

    Private Sub ViewEllaMenu_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ViewEllaMenu.Click
        Settings.ViewElla = Not Settings.ViewElla
        ViewEllaMenu.Checked = Settings.ViewElla
        If Settings.ViewElla Then
            ' The picture is placed and its image set before it is shown, so it appears in place
            ' at once.
            placeMyEllaPic()
            setEllaPic()
            myEllaPic.Show()
        Else
            myEllaPic.Hide()
        End If
    End Sub

    Private Sub ViewToolTips_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ViewToolTips.Click
        Settings.ViewToolTips = Not Settings.ViewToolTips
        ViewToolTips.Checked = Settings.ViewToolTips
        ' Turning tips off deactivates them and removes them all. Turning them on sets them again
        ' through setToolTips.
        ToolTip1.Active = Settings.ViewToolTips
        If Settings.ViewToolTips Then setToolTips() Else ToolTip1.RemoveAll()
    End Sub

#End Region

#Region " Memo shown "

    ''' <summary>
    ''' A memo from no folder is offered the folders to add it to; one in a folder is learned.
    ''' </summary>
    Private Sub btnLearnThisMemo_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnLearnThisMemo.Click
        InitializeTimerCursor()
        ' A memo that already has a folder is learned directly. Only a memo with an empty Dir gets
        ' the folder choice menu.
        If ADM.cDM.Dir <> "" Then
            learnMemoShown()
            Return
        End If
        ' The menu is cleared and rebuilt on each click. Its items carry plain folder names with
        ' no count suffix.
        cmAddMemo.MenuItems.Clear()
        For Each L As String In Mem.MemoDirNamesSorted
            cmAddMemo.MenuItems.Add(L, New EventHandler(AddressOf AddShownToMenu_Click))
        Next
        ' The point is relative to the button, so the menu opens just below its bottom-left
        ' corner.
        cmAddMemo.Show(btnLearnThisMemo, New Point(0, btnLearnThisMemo.Height))
    End Sub

    Private Sub btnCorrectAns_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCorrectAns.Click
        InitializeTimerCursor()
        btnStopFocusSelect()
    End Sub

    Private Sub btnCorrectAns_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCorrectAns.MouseEnter
        setToolTipAlways()
    End Sub

    Private Sub TextBoxCA_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBoxCA.LostFocus
        ' BoxBackColor holds the edit or add colour that replaces the white focus colour.
        TextBoxCA.BackColor = RichTextEdit.BoxBackColor
    End Sub

    ''' <summary>
    ''' Renames the shown picture's file in Memo Images and saves the memo with the new name.
    ''' </summary>
    Private Sub cmImageRename_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmImageRename.Click
        ' The current display path is read here and again at the move, and it gives "" when no
        ' image is shown.
        Dim oldName As String = IO.Path.GetFileName(CurrDisplayImagePath())
        If oldName = "" OrElse ADM.cDM.Dir = "" Then Return
        Dim newName As String = Trim(InputBox("New name for the image file:", " Rename Image", oldName))
        ' Under Option Compare Text the test against oldName ignores case, so a rename that
        ' changes only case is dropped without a message.
        If newName = "" OrElse newName = oldName OrElse newName.IndexOfAny(IO.Path.GetInvalidFileNameChars()) >= 0 Then Return
        ' Settings.MemoDirsFldrPath is joined with no separator, so it must end in "\".
        Dim newPath As String = Settings.MemoDirsFldrPath & ADM.cDM.Dir & "\Memo Images\" & newName
        Try
            ' The file is moved before any memo is changed. If the move throws, for example
            ' because the target name exists, the error is shown and no memo or data file is
            ' touched.
            IO.File.Move(CurrDisplayImagePath(), newPath)
        Catch ex As Exception
            MessageBox.Show(ex.Message, " Rename Image", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return
        End Try
        ' Every memo in the folder is checked, because more than one memo can use the same image
        ' file for its question or answer.
        Dim m As MemoDir = ADM.GetMemoDir(ADM.cDM.Dir)
        For i As Integer = 0 To m.DirMemos.Count - 1
            Dim zMemo As Memo = CType(m.DirMemos(i), Memo)
            If zMemo.ImageQ = oldName Then zMemo.ImageQ = newName
            If zMemo.ImageA = oldName Then zMemo.ImageA = newName
            zMemo.buildQuestImagesClips()
            m.DirMemos(i) = zMemo
        Next
        ' The displayed memo is updated on its own, in the same way, so the shown memo carries the
        ' new name as well.
        If ADM.cDM.ImageQ = oldName Then ADM.cDM.ImageQ = newName
        If ADM.cDM.ImageA = oldName Then ADM.cDM.ImageA = newName
        ADM.cDM.buildQuestImagesClips()
        MemoPicOrigImagePath = newPath
        MemoPic.Text = newName
        ' Only the current folder's data files are written, after the file and all the memos in
        ' memory carry the new name.
        Mem.updateDataFiles(ADM.cDM.Dir)
    End Sub

#End Region

#Region " Keys with no menu "

    ''' <summary>
    ''' The order of the arguments is the priority: the first visible button is clicked, and False
    ''' lets the caller pass the key on.
    ''' </summary>
    Private Function clickFirstVisible(ByVal ParamArray fButtons() As Button) As Boolean
        For Each b As Button In fButtons
            If b.Visible Then
                b.PerformClick()
                Return True
            End If
        Next
        Return False
    End Function

    ''' <summary>
    ''' The keys Help, Keyboard Shortcuts names that no menu item carries.
    ''' </summary>
    Protected Overrides Function ProcessCmdKey(ByRef msg As Message, ByVal keyData As Keys) As Boolean
        ' Alt combinations arrive as WM_SYSKEYDOWN, so both messages are checked for the Alt+Left
        ' and Alt+Right cases to work.
        If msg.Msg = WM_KEYDOWN Or msg.Msg = WM_SYSKEYDOWN Then
            Select Case keyData
                ' Shift+Space tries the positive choices first and Ctrl+Space the negative ones.
                ' If no button in the chain is visible, the key goes on to the base handler.
                Case Keys.Shift Or Keys.Space
                    If clickFirstVisible(btnYes, btnAdd, btnPass, btnShowAnswer, btnContinue) Then spaceStepTaken = True : Return True
                Case Keys.Control Or Keys.Space
                    If clickFirstVisible(btnNo, btnSkip, btnFail, btnShowAnswer, btnContinue) Then spaceStepTaken = True : Return True
                Case Keys.Enter
                    ' Enter is left alone in text boxes, on buttons and in RTBE, so line breaks
                    ' and a focused button's own Enter keep working.
                    If Not (TypeOf ActiveControl Is TextBoxBase OrElse TypeOf ActiveControl Is ButtonBase OrElse ActiveControl Is RTBE) _
                        AndAlso clickFirstVisible(btnYes, btnShowAnswer, btnContinue) Then Return True
                Case Keys.Escape
                    ' For Esc, an open new memo panel comes first, then the menu panel, then Skip.
                    ' Only when none of these applies does the base class get the key.
                    If NewMemoPanel.Visible Then
                        btnNewMemoClose.PerformClick()
                    ElseIf MenuPanel.Visible Then
                        btnMenuItemClose.PerformClick()
                    ElseIf Not clickFirstVisible(btnSkip) Then
                        Return MyBase.ProcessCmdKey(msg, keyData)
                    End If
                    Return True
                Case Keys.Alt Or Keys.Right
                    If clickFirstVisible(btnNext) Then Return True
                Case Keys.Alt Or Keys.Left
                    If clickFirstVisible(btnPrevious) Then Return True
                ' Keys.Decimal is the keypad decimal point key.
                Case Keys.Decimal
                    If clickFirstVisible(btnFail) Then Return True
                Case Keys.Control Or Keys.S
                    If clickFirstVisible(btnSaveMemo) Then Return True
                Case Keys.F11
                    ' F11 is always consumed, even when showBrowsedMemoList finds no list to show.
                    showBrowsedMemoList()
                    Return True
            End Select
        End If
        Return MyBase.ProcessCmdKey(msg, keyData)
    End Function

    ' Set when Shift/Ctrl+Space took a step: the Space key-up of that press then goes to the button
    ' the step selected, which would click it (Mono clicks a button on a Space key-up alone).
    Private spaceStepTaken As Boolean

    Protected Overrides Function ProcessKeyPreview(ByRef m As Message) As Boolean
        ' Only the first Space key-up after a step is swallowed, and the flag is cleared there, so
        ' later Space presses work as usual.
        If m.Msg = WM_KEYUP AndAlso spaceStepTaken AndAlso m.WParam.ToInt32 = Keys.Space Then
            spaceStepTaken = False
            Return True
        End If
        Return MyBase.ProcessKeyPreview(m)
    End Function

    ''' <summary>
    ''' F11: the questions and files of the memos being browsed, in the panel.
    ''' </summary>
    Private Sub showBrowsedMemoList()
        Dim rtf As String = ""
        ' Each scan has a question and an answer status, and both map to the same list. Any other
        ' status leaves rtf empty and nothing is shown.
        Select Case Status.Now
            Case Status.s.SearchScanQ, Status.s.SearchScanA : rtf = Mem.SearchResultMemoList()
            Case Status.s.MemosNotLearnedScanQ, Status.s.MemosNotLearnedScanA : rtf = Mem.NewMemoList()
            Case Status.s.MySkippedMemosScanQ, Status.s.MySkippedMemosScanA : rtf = Mem.SkippedMemoList()
            Case Status.s.MyLearnedMemosScanQ, Status.s.MyLearnedMemosScanA : rtf = Mem.MLMMemoList()
            Case Status.s.TodayScanQ, Status.s.TodayScanA : rtf = Mem.TodayMemoList()
            Case Status.s.MemoDirScanQ, Status.s.MemoDirScanA
                ' GetMemoDir is checked for Nothing first because Mem.cScanD may name no existing
                ' folder, for example after the folder delete cleared it.
                If ADM.GetMemoDir(Mem.cScanD) IsNot Nothing Then rtf = ADM.GetMemoDir(Mem.cScanD).MemoList
        End Select
        If rtf = "" Then Return
        MenuBoxReady()
        MenuBox.Rtf = rtf
        ' List views use a white background, which sets them apart from the coloured report panel
        ' of showReport.
        MenuBox.BackColor = Color.White
        MenuPanel.BackColor = Color.White
    End Sub

#End Region

End Class
