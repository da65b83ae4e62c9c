Imports System.IO
Imports System.Reflection

''' <summary>
''' Folders, settings, reports, help, keys, registration and the tray: the menu commands.
''' </summary>
<TestFixture> Public Class MenuTests

    Private w As GWB

    <SetUp> Public Sub SetUp()
        FreshData()
        ' In Capitals, only France (3) and Peru (10) carry extra number fields. The chart test
        ' below relies on those two values.
        MakeFolder("Capitals", "Capital of France?|Paris|3|0", "Capital of Peru?|Lima|10|0", "Capital of Chad?|N'Djamena")
        MakeFolder("Birds", "Bird that cannot fly?|Penguin")
        w = Window()
    End Sub

    Private Function Key(ByVal k As Keys) As Boolean
        ' A key-down message is built and the window's protected ProcessCmdKey is called through
        ' reflection, as the form would do for a shortcut. The Boolean it returns says whether the
        ' window handled the key.
        Dim m As Message = Message.Create(w.Handle, Util.WM_KEYDOWN, IntPtr.Zero, IntPtr.Zero)
        Dim r As Object = GetType(GWB).GetMethod("ProcessCmdKey", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(w, New Object() {m, k})
        Pump()
        ' The press ends with the key-up (WM_KEYUP), which reaches the control that now has the focus.
        If w.ActiveControl IsNot Nothing Then CallPrivate(w.ActiveControl, "WndProc", Message.Create(w.ActiveControl.Handle, Util.WM_KEYUP, New IntPtr(k And Keys.KeyCode), IntPtr.Zero))
        Return CBool(r)
    End Function

    <Test> Public Sub NewFolderIsMadeAndBadNamesAreRefused()
        ' The replies are set up before the click, so they are ready when the dialog opens.
        Answer("=Spanish Verbs", "OK")
        w.NewFolderMenu.PerformClick()
        Pump()
        Assert.That(Mem.MemoDirNamesSorted.Contains("Spanish Verbs"), [Is].True)
        Assert.That(File.Exists(DataRoot & "Spanish Verbs/MemoData.txt"), [Is].True)
        Answer("=Old.old", "OK")
        w.NewFolderMenu.PerformClick()
        Pump()
        ' A dotted name is refused: a second dialog appears and no folder is made.
        Assert.That(DialogTexts.Count = 2 AndAlso Not Directory.Exists(DataRoot & "Old.old"), [Is].True)
        Answer("=Birds", "OK")
        w.NewFolderMenu.PerformClick()
        Pump()
        Assert.That(DialogTexts.Count, [Is].EqualTo(2))
        ' "Birds" already exists, so the list stays at three folders: Capitals, Birds and Spanish
        ' Verbs.
        Assert.That(Mem.MemoDirNamesSorted.Count, [Is].EqualTo(3))
    End Sub

    <Test> Public Sub DeleteFolderAsksFirst()
        ' "No" keeps the folder, and only the later "Yes" deletes it.
        Answer("No")
        FolderItem(w.DeleteFolderMenu, "Birds").PerformClick()
        Pump()
        Assert.That(Directory.Exists(DataRoot & "Birds"), [Is].True)
        Answer("Yes")
        FolderItem(w.DeleteFolderMenu, "Birds").PerformClick()
        Pump()
        Assert.That(Directory.Exists(DataRoot & "Birds"), [Is].False)
        Assert.That(Mem.MemoDirNamesSorted.ToArray(), [Is].EqualTo(New String() {"Capitals"}))
        Answer("Yes")
        FolderItem(w.DeleteFolderMenu, "Capitals").PerformClick()
        Pump()
        ' Once the last folder is gone, the menu holds a single placeholder item.
        Assert.That(FolderItem(w.DeleteFolderMenu, "No Memo Data folders Now"), [Is].Not.Null)
    End Sub

    <Test> Public Sub RestartLearningForOneFolderAndAll()
        MakeFolder("Birds", "Bird that cannot fly?|Penguin|4|9999")
        Reload()
        Answer("Yes")
        FolderItem(w.RestartFolderMenu, "Capitals").PerformClick()
        Pump()
        Reload()
        ' Restarting Capitals brings its count to 0 and leaves Birds at 1. The restart for every
        ' folder then brings the total to 0.
        Assert.That(New Integer() {Mem.AllMLM("Capitals"), Mem.AllMLM("Birds")}, [Is].EqualTo(New Integer() {0, 1}))
        Answer("Yes")
        w.RestartMenu.PerformClick()
        Pump()
        Reload()
        Assert.That(Mem.AllMLM(""), [Is].EqualTo(0))
    End Sub

    <Test> Public Sub SortFolderIsSavedAndShuffleMovesEveryMemo()
        Answer("#rQuestion,#btnSort,#btnClose")
        FolderItem(w.RandomMenu, "Capitals").PerformClick()
        Pump()
        Reload()
        ' Sorting by question puts Chad first, since it comes before France and Peru in
        ' alphabetical order.
        Assert.That(MemoAt("Capitals", 0).Question, [Is].EqualTo("Capital of Chad?"))
        Dim many As New List(Of String)
        For i As Integer = 1 To 30
            many.Add("q" & i & "|a")
        Next
        MakeFolder("Many", many.ToArray())
        Reload()
        MI.Max = 0
        Answer("#rRandom,#btnSort,#btnClose")
        FolderItem(w.RandomMenu, "Many").PerformClick()
        Pump()
        Dim moved As Integer = 0
        ' A random order can leave some memos in place, so only more than 5 of the first 20 need
        ' to have moved.
        For i As Integer = 0 To 19
            If MemoAt("Many", i).Question <> "q" & (i + 1) Then moved += 1
        Next
        Assert.That(moved, [Is].GreaterThan(5))
    End Sub

    <Test> Public Sub AppearanceAndSettingsMenu()
        w.BkgBlack.PerformClick()
        Assert.That(Settings.ULcolor.ToArgb(), [Is].EqualTo(Color.Black.ToArgb()))
        ' A black background switches the reply text to white.
        Assert.That(w.MIText.ForeColor.ToArgb(), [Is].EqualTo(Color.White.ToArgb()))
        w.ViewEllaMenu.PerformClick()
        Assert.That(Settings.ViewElla OrElse w.myEllaPic.Visible, [Is].False)
        w.ViewEllaMenu.PerformClick()
        ' After two clicks, the setting and the picture's visibility must agree again.
        Assert.That(Settings.ViewElla AndAlso w.myEllaPic.Visible, [Is].True)
        w.ViewToolTips.PerformClick()
        Assert.That(Settings.ViewToolTips, [Is].False)
        Popup(w.ViewMenu)
        ' Opening the menu refreshes its check marks from the settings, so ToolTips is unchecked
        ' and Ella is checked.
        Assert.That(w.ViewToolTips.Checked OrElse Not w.ViewEllaMenu.Checked, [Is].False)
        w.ViewRegFontMenu.PerformClick()
        Assert.That(w.MemoBox.ZoomFactor, [Is].GreaterThan(1.0F))
        w.ViewRevQAMenu.PerformClick()
        FolderItem(w.ReviewMenu, "Birds").PerformClick()
        Pump()
        ' With review reversed, the answer shows without the question. The last click switches it
        ' back.
        Assert.That(w.MemoBox.Text, Does.Contain("Penguin").And.Not.Contain("fly"))
        w.ViewRevQAMenu.PerformClick()
    End Sub

    <Test> Public Sub LearningVariablesAreSaved()
        Answer("BoxRetention=90,BoxInertia=10,#btnSave,#btnClose")
        w.LearningVariablesMenu.PerformClick()
        Pump()
        Assert.That(New Single() {Settings.RetentionLevel, Settings.Inertia}, [Is].EqualTo(New Single() {90, 10}))
        Mem.setReviewDate(MemoAt("Birds", 0), False, False)
        Mem.setReviewDate(MemoAt("Birds", 0), True)
        ' After one learning step and one pass with these values, the folder rate is 1.01, within
        ' 0.0001.
        Assert.That(ADM.GetMemoDir("Birds").DirLR, [Is].EqualTo(1.01F).Within(0.0001))
    End Sub

    <Test> Public Sub ReportsShowInThePanelAndCloseAgain()
        w.FileTestMenu.PerformClick()
        Assert.That(w.MenuPanel.Visible AndAlso w.MenuBox.Text.Contains("Capitals"), [Is].True)
        ' Clicking the same report menu a second time closes the panel.
        w.FileTestMenu.PerformClick()
        Assert.That(w.MenuPanel.Visible, [Is].False)
        w.ProgramPerfMenu.PerformClick()
        Assert.That(w.MenuBox.Text, Does.StartWith("PROGRAM PERFORMANCE"))
        w.ProgressMenu.PerformClick()
        Assert.That(w.MenuBox.Text, Does.Contain("2"))
        FolderItem(w.ProgressHdrMenu, "Birds").PerformClick()
        Assert.That(w.MenuBox.Text, Does.Contain("Birds"))
        w.HelpTopicsMenu.PerformClick()
        Assert.That(w.MenuBox.Text, [Is].EqualTo(Progress.Help()))
        w.TipsMenu.PerformClick()
        Assert.That(w.MenuBox.Text, Does.StartWith("     1. "))
        w.LicenseMenu.PerformClick()
        Assert.That(w.MenuBox.Text, Does.Contain("LICENSE AGREEMENT"))
        w.AboutMenu.PerformClick()
        Assert.That(w.MenuBox.Text, Does.Contain("ABOUT MIDETIX"))
        Answer("OK")
        w.AboutProgramMenu.PerformClick()
        Pump()
        Assert.That(DialogTexts(0), Does.Contain("mailto:support@studyapp.example"))
    End Sub

    <Test> Public Sub ChartsCountLearnedMemosAndEscCloses()
        Dim counts As SortedDictionary(Of Integer, Integer) = GWB.ChartCounts("", False)
        ' Only the two Capitals memos with a value carry one, so the counts are keyed 3 and 10.
        ' Birds has none.
        Assert.That(counts.Keys, [Is].EqualTo(New Integer() {3, 10}))
        Assert.That(GWB.ChartCounts("Birds", True).Count, [Is].EqualTo(0))
        Dim before As Integer = Application.OpenForms.Count
        w.SchedRevMenu.PerformClick()
        Pump()
        Dim chart As Form = Application.OpenForms(Application.OpenForms.Count - 1)
        Assert.That(chart.Text, Does.Contain("Scheduled review dates"))
        ' Esc along a key press's path: the form's KeyPreview first, then the chart control's own keys.
        Dim zed As Control = chart.Controls(0)
        Dim m As Message = Message.Create(zed.Handle, Util.WM_KEYDOWN, New IntPtr(Keys.Escape), IntPtr.Zero)
        CallPrivate(zed, "WndProc", m)
        Assert.That(Application.OpenForms.Count, [Is].EqualTo(before))
        FolderItem(w.RevSpanHdrMenu, "Capitals").PerformClick()
        Pump()
        Assert.That(Application.OpenForms(Application.OpenForms.Count - 1).Text, Does.Contain("Days between"))
        Application.OpenForms(Application.OpenForms.Count - 1).Close()
    End Sub

    <Test> Public Sub KeysWithNoMenu()
        ' With no menu open, Shift+Space starts a review at France and shows the Show Answer
        ' button. The True result means the window handled the key.
        Assert.That(Key(Keys.Shift Or Keys.Space), [Is].True)
        Assert.That(w.MemoBox.Text.Contains("France") AndAlso w.btnShowAnswer.Visible, [Is].True)
        ' Control+Space reveals the answer, so the Fail button appears.
        Key(Keys.Control Or Keys.Space)
        Assert.That(w.btnFail.Visible, [Is].True)
        ' The Decimal key fails the memo, which sets its span to 1.
        Key(Keys.Decimal)
        Assert.That(MemoAt("Capitals", 0).ReviewSpan, [Is].EqualTo(1))
        FolderItem(w.ReviewMenu, "Capitals").PerformClick()
        Pump()
        ' Alt+Right and Alt+Left step forward to Peru and back to France.
        Key(Keys.Alt Or Keys.Right)
        Assert.That(w.MemoBox.Text, Does.Contain("Peru"))
        Key(Keys.Alt Or Keys.Left)
        Assert.That(w.MemoBox.Text, Does.Contain("France"))
        ' F11 lists the folder's questions in the panel, and Escape hides the panel again.
        Key(Keys.F11)
        Assert.That(w.MenuPanel.Visible AndAlso w.MenuBox.Text.Contains("Capital of Chad?"), [Is].True)
        Key(Keys.Escape)
        Assert.That(w.MenuPanel.Visible, [Is].False)
    End Sub

    <Test> Public Sub RegistrationRefusesAWrongCodeAndTheTrialLimitStopsLearning()
        Answer("=NOT-A-CODE", "OK")
        w.MenuEnterCode.PerformClick()
        Pump()
        ' The second dialog reports the refusal, and the Register menu stays visible.
        Assert.That(DialogTexts(1), Does.Contain("Registration Failed"))
        Assert.That(w.RegisterMenu.Visible AndAlso Util.IsTrialVersion(), [Is].True)
        w.MenuBuyCode.PerformClick()
        Assert.That(w.MenuBox.Text, Does.Contain("NOT REGISTERED"))
        ' Going past the daily limit blocks learning: the reply is the limit message and the
        ' review controls stay hidden.
        Settings.increaseDayTime(41)
        w.LearnEllaMenu.PerformClick()
        Pump()
        Assert.That(w.MIText.Text, Does.StartWith("Sorry, but this program has been in use"))
        Assert.That(w.MemoBox.Visible OrElse w.btnShowAnswer.Visible, [Is].False)
    End Sub

    <Test> Public Sub NotesDialogImageMenuAndSound()
        FolderItem(w.ReviewMenu, "Capitals").PerformClick()
        Pump()
        Answer("#btnClose")
        w.DateCreateMenu.PerformClick()
        Pump()
        Assert.That(DialogTexts(0), Does.Contain("Capitals"))
        ' An MPEG frame header: the stand-in player accepts it and stays silent (no sound device here).
        File.WriteAllBytes(DataRoot & "Birds/Memo Clips/peep.mp3", New Byte() {&HFF, &HFB, &H90, &H64})
        ' This appends a memo whose [CQ] line names the clip. Deleting the .aiv file makes the
        ' text be read again, and a new window is opened so its menus list the memo.
        File.AppendAllText(DataRoot & "Birds/MemoData.txt", "[Q]Which bird peeps?" & vbCrLf & "[A]Chick" & vbCrLf & "[CQ]peep.mp3" & vbCrLf, System.Text.Encoding.Unicode)
        File.Delete(DataRoot & "Birds/MemoData.aiv")
        w = Window()
        FolderItem(w.ReviewMenu, "Birds").PerformClick()
        Pump()
        Press(w.btnNext)
        ' Moving to the second memo records its clip path.
        Assert.That(CtlPlayer.ClipPaths(0), Does.EndWith("peep.mp3"))
        Press(w.btnShowAnswer)
        Press(w.btnPlaySoundAgain)
        ' Replaying must not write any error, even though nothing is heard.
        Assert.That(GWB.ErrorBox_Text, [Is].Empty)
        Press(w.btnPrevious)
        ' Going back to the first memo hides the player.
        Assert.That(w.CtlPlayer1.Visible, [Is].False, "memo 1 has no clip")
    End Sub

    <Test> Public Sub TrayHideRestoreAndEllaFollowsTheWindow()
        w.Location = New Point(40, 40)
        Pump()
        ' After the window moves, the Ella picture sits against the window's right edge.
        Assert.That(w.myEllaPic.Left, [Is].EqualTo(w.Right))
        w.ExitMenu.PerformClick()
        Pump()
        ' Exit hides the window and leaves the tray icon showing.
        Assert.That(w.Visible OrElse Not Mod1.aSysTray.SysTrayIcon.Visible, [Is].False)
        Mod1.aSysTray.TrayMenuOpen_Click(Nothing, EventArgs.Empty)
        Pump()
        ' Opening from the tray shows the window and its taskbar button again.
        Assert.That(w.Visible AndAlso w.ShowInTaskbar, [Is].True)
        CallPrivate(w, "saveFormLayout")
        ' saveFormLayout stores the window's current bounds in the settings.
        Assert.That(Settings.FormRectangle, [Is].EqualTo(w.Bounds))
    End Sub

End Class
