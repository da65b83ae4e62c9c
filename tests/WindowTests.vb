Imports System.IO

''' <summary>
''' The main window's jobs, driven through its own buttons and menus as a user would.
''' </summary>
<TestFixture> Public Class WindowTests

    ''' <summary>
    ''' The shown main window, shared with each test's steps; SetUp replaces it, and later tests
    ''' call Window() again after changing data on disk.
    ''' </summary>
    Private w As GWB

    ''' <summary>
    ''' Each test starts from default settings and its own data root. Capitals holds France and Peru
    ''' as new memos and Chad as a learned one (span 5, day 0); Birds holds one new memo. Window()
    ''' then returns the main window at Intro on this data.
    ''' </summary>
    <SetUp> Public Sub SetUp()
        FreshData()
        MakeFolder("Capitals", "Capital of France?|Paris", "Capital of Peru?|Lima", "Capital of Chad?|N'Djamena|5|0")
        MakeFolder("Birds", "Bird that cannot fly?|Penguin")
        w = Window()
    End Sub

    <Test> Public Sub StartShowsIntroWithTodaysCountsAndTheTrialMenu()
        ' Worked from SetUp's data: Chad is the one learned memo, so it is the 1 review, and
        ' France, Peru and the penguin make the 3 new memos.
        Assert.That(w.MIText.Text, Does.Contain("1 Memos are ready for review and 3 new Memos"))
        Assert.That(w.btnYes.Visible AndAlso w.btnNo.Visible, [Is].True)
        Assert.That(w.RegisterMenu.Visible, [Is].True)
        Assert.That(w.MenuBox.Text, Does.Contain("NOT REGISTERED"))
        Assert.That(w.LoadEndTime, [Is].GreaterThanOrEqualTo(w.LoadBeginTime))
        ' The Ella picture is its own form, owned by the main window and placed against its right
        ' edge.
        Assert.That(w.myEllaPic.Owner Is w AndAlso w.myEllaPic.Left = w.Right, [Is].True)
        ' Once start-up finishes, neither the loading dialog nor the splash may still be open.
        For Each f As Form In Application.OpenForms
            Assert.That(TypeOf f Is ProgressBar OrElse TypeOf f Is BelsaTixLogo, [Is].False, f.Name)
        Next
    End Sub

    ''' <summary>
    ''' Chad is passed, France is answered and added, and Peru is skipped, so the session ends at
    ''' "All done".
    ''' </summary>
    <Test> Public Sub LearnNewMemosWithElla_AddAndSkip()
        FolderItem(w.LearnMenu, "Capitals").PerformClick()
        Pump()
        ' the due review comes first
        Assert.That(w.MemoBox.Text, Does.Contain("Chad"))
        Press(w.btnShowAnswer)
        Press(w.btnPass)
        Assert.That(w.MemoBox.Text, Does.Contain("France"))
        Press(w.btnShowAnswer)
        Assert.That(w.MemoBox.Text, Does.Contain("Paris"))
        Press(w.btnAdd)
        Assert.That(w.MemoBox.Text, Does.Contain("Peru"))
        Press(w.btnSkip)
        Assert.That(w.MIText.Text, Does.StartWith("All done"))
        Press(w.btnContinue)
        Assert.That(w.btnYes.Visible, [Is].True)
        Reload()
        ' Reload rebuilds the counts from disk, so these checks read what the session saved. The
        ' expected 2, 1 and 1 follow from Chad passed, France added and Peru skipped.
        Assert.That(New Integer() {Mem.AllMLM("Capitals"), Mem.AllMemosSkipped("Capitals"), Mem.AllMemosNoXn("")}, [Is].EqualTo(New Integer() {2, 1, 1}))
        ' Index 2 is Chad, the third memo written for Capitals, and the pass leaves a single tick
        ' in its history.
        Assert.That(MemoAt("Capitals", 2).History, [Is].EqualTo("✔"))
        ' Capitals has no new memos left, so the next Ella session is expected to start on the
        ' Birds memo.
        w.LearnEllaMenu.PerformClick()
        Pump()
        Assert.That(w.MemoBox.Text, Does.Contain("Bird"))
    End Sub

    ''' <summary>
    ''' The due review shown first is Chad, and it is failed here instead of passed.
    ''' </summary>
    <Test> Public Sub ScheduledReviewFailComesBackTomorrow()
        FolderItem(w.LearnMenu, "Capitals").PerformClick()
        Pump()
        Press(w.btnShowAnswer)
        Press(w.btnFail)
        Reload()
        ' A failed memo is due again the next day, and the folder counts one failure.
        Assert.That(MemoAt("Capitals", 2).Day, [Is].EqualTo(Mem.TodayCount + 1))
        Assert.That(ADM.GetMemoDir("Capitals").Failed, [Is].EqualTo(1))
    End Sub

    <Test> Public Sub NoAtIntroEndsTheSession()
        Press(w.btnNo)
        Assert.That(w.btnContinue.Visible, [Is].True)
        Assert.That(Status.Now, [Is].EqualTo(Status.s.VolTimeFinish))
    End Sub

    ''' <summary>
    ''' Case and a trailing full stop are ignored when the typed answer is compared, so "paris."
    ''' counts as correct, while "Quito" for Peru does not.
    ''' </summary>
    <Test> Public Sub TypedAnswerIsMarkedCorrect()
        FolderItem(w.ReviewMenu, "Capitals").PerformClick()
        Pump()
        Assert.That(w.boxAnswer.Visible, [Is].True)
        w.boxAnswer.Text = "paris."
        Press(w.btnShowAnswer)
        Assert.That(w.btnCorrectAns.Visible, [Is].True)
        Press(w.btnNext)
        w.boxAnswer.Text = "Quito"
        Press(w.btnShowAnswer)
        Assert.That(w.btnCorrectAns.Visible, [Is].False)
    End Sub

    <Test> Public Sub BrowseLearnedAndFolderListsWithNextPreviousAndPosition()
        Popup(w.ReviewMenu)
        ' Only Chad is learned, so the submenu caption carries a count of one.
        Assert.That(w.MyLearnedMemosMenu.Text, Does.Contain("(1)"))
        ' This opens the buy panel first, so the check below shows that choosing a folder hides
        ' the panel again.
        w.MenuBuyCode.PerformClick()
        FolderItem(w.ReviewMenu, "Capitals").PerformClick()
        Pump()
        Assert.That(w.MenuPanel.Visible, [Is].False, "the buy panel would lie over the memo's buttons")
        Assert.That(w.MemoBox.Text, Does.Contain("France"), w.Text & "|" & Mem.cScanD & "|" & Status.Now.ToString)
        ' The position box is 1-based and follows the memo on screen.
        Assert.That(w.boxScan.Text, [Is].EqualTo("1"))
        Press(w.btnShowAnswer)
        Assert.That(w.MemoBox.Text, Does.Contain("Paris"))
        Press(w.btnNext)
        Assert.That(w.MemoBox.Text, Does.Contain("Peru").And.Not.Contain("Lima"))
        Press(w.btnNext)
        Press(w.btnNext)
        Assert.That(w.boxScan.Text, [Is].EqualTo("3"))
        ' An overlong number goes through the position box without error before "1" and Enter
        ' (character 13) jump back to the first memo.
        w.boxScan.Text = "99999999999"
        w.boxScan.Text = "1"
        CallPrivate(w, "boxScan_KeyPress", w.boxScan, New KeyPressEventArgs(ChrW(13)))
        Assert.That(w.MemoBox.Text, Does.Contain("France"))
        ' Previous at the first memo leaves the position at 1.
        Press(w.btnPrevious)
        Assert.That(w.boxScan.Text, [Is].EqualTo("1"))
        w.MemosNoActionMenu.PerformClick()
        Pump()
        Assert.That(w.Text, Does.StartWith(" Browsing"))
        Assert.That(w.boxScan.Text, [Is].EqualTo("1"))
    End Sub

    ''' <summary>
    ''' The words "capital peru" reach the Peru memo even though the folder name is not part of the
    ''' search, while the window title reports a search over all folders.
    ''' </summary>
    <Test> Public Sub SearchAllFoldersAndOneFolder()
        w.SearchMenu.PerformClick()
        w.TextBoxSearch.Text = "capital peru"
        Press(w.btnSearch)
        Assert.That(w.MemoBox.Text, Does.Contain("Peru"))
        Assert.That(w.Text, Does.Contain("Searching all Memo Data folders"))
        ' Choosing Birds limits the next searches to that folder, so "capital" finds nothing
        ' there.
        FolderItem(w.SearchFolderMenu, "Birds").PerformClick()
        w.TextBoxSearch.Text = "capital"
        Press(w.btnSearch)
        Assert.That(w.LblNoMatches.Visible, [Is].True)
        ' Invisible controls are skipped, so the label must be the control on top at its own
        ' location, not covered by another visible one.
        Assert.That(w.SearchPanel.GetChildAtPoint(w.LblNoMatches.Location + New Size(2, 2), GetChildAtPointSkip.Invisible), [Is].SameAs(w.LblNoMatches))
        w.TextBoxSearch.Text = "penguin"
        Press(w.btnSearch)
        Assert.That(w.MemoBox.Text, Does.Contain("Bird"))
        Assert.That(w.Text, Does.Contain("Searching one Memo Data folder"))
    End Sub

    <Test> Public Sub CurrentMemoLearnItAndRemoveIt()
        FolderItem(w.ReviewMenu, "Capitals").PerformClick()
        Pump()
        Assert.That(w.btnLearnThisMemo.Visible, [Is].True)
        ' The queued OK answers the modal box raised by the learn button.
        Answer("OK")
        Press(w.btnLearnThisMemo)
        ' Learning starts the memo at a review span of 1, and its learn button hides.
        Assert.That(MemoAt("Capitals", 0).ReviewSpan, [Is].EqualTo(1))
        Assert.That(w.btnLearnThisMemo.Visible, [Is].False)
        Answer("Yes")
        w.RemoveMemoMenu.PerformClick()
        Pump()
        ' Yes confirms the removal; Capitals drops from three memos to two, and the next memo,
        ' Peru, comes up.
        Assert.That(FolderMemos("Capitals").Count, [Is].EqualTo(2))
        Assert.That(w.MemoBox.Text, Does.Contain("Peru"))
    End Sub

    <Test> Public Sub MoveToAnotherFolderKeepsTheMemoWhenTheAddFails()
        ' This rewrites Birds so it already holds the France memo, and Window() reloads the data.
        MakeFolder("Birds", "Capital of France?|Paris")
        w = Window()
        FolderItem(w.ReviewMenu, "Capitals").PerformClick()
        Pump()
        Answer("OK")
        FolderItem(w.MoveMemoMenu, "Birds").PerformClick()
        Pump()
        ' Moving France into a folder that already has it fails, and Capitals keeps all three
        ' memos.
        Assert.That(FolderMemos("Capitals").Count, [Is].EqualTo(3))
        Press(w.btnNext)
        ' Peru moves: Yes confirms it and OK closes the following box; DialogTexts holds each
        ' box's text for the failure message.
        Answer("Yes", "OK")
        FolderItem(w.MoveMemoMenu, "Birds").PerformClick()
        Pump()
        Assert.That(FolderMemos("Capitals").Count, [Is].EqualTo(2), String.Join(" / ", DialogTexts))
        Assert.That(FolderMemos("Birds").Count, [Is].EqualTo(2))
    End Sub

    <Test> Public Sub EditorAddsAMemoAndCopyPasteKeepsTheTemplate()
        FolderItem(w.AddMemoMenu, "Birds").PerformClick()
        Assert.That(w.RTBE.Visible, [Is].True)
        w.RTBE.Quest.Text = "Fastest bird?"
        w.RTBE.Ans.Text = "Peregrine falcon"
        Answer("OK")
        ' An overlong position is replaced by 1, the only position in a one-memo folder.
        w.boxPosition.Text = "99999999999"
        Assert.That(w.boxPosition.Text, [Is].EqualTo("1"))
        w.RadioBegin.Checked = True
        w.btnSaveMemo.PerformClick()
        Assert.That(w.LblNewMemo.Text, Does.StartWith("Memo successfully added"))
        ' RadioBegin puts the new memo first, at index 0, with empty notes.
        Assert.That(MemoAt("Birds", 0).Question, [Is].EqualTo("Fastest bird?"))
        Assert.That(MemoAt("Birds", 0).Notes, [Is].EqualTo(""))
        w.btnNewMemoClose.PerformClick()
        Pump()
        Assert.That(w.RTBE.Visible, [Is].False)
        Assert.That(w.btnYes.Visible, [Is].True, "back at the start screen, no session started")
        FolderItem(w.ReviewMenu, "Capitals").PerformClick()
        Pump()
        w.EditMemoMenu.PerformClick()
        w.RTBE.Template.Text = "Paris"
        Answer("OK")
        ' The template set while editing Paris is copied, and pasting in a new Birds memo must
        ' bring it back unchanged.
        w.btnCopy.PerformClick()
        Pump()
        FolderItem(w.AddMemoMenu, "Birds").PerformClick()
        w.btnPaste.PerformClick()
        Assert.That(w.RTBE.Template.Text, [Is].EqualTo("Paris"))
        w.btnSaveMemo.PerformClick()
        Assert.That(FolderMemos("Birds").Count, [Is].EqualTo(3))
    End Sub

    <Test> Public Sub MemoImageHidesOnClickAndShowsAgain()
        Using b As New Bitmap(40, 30)
            ' A 40 by 30 bitmap is written so the width and height checks below can tell the image
            ' apart.
            b.Save(DataRoot & "Birds/Memo Images/penguin.png", Imaging.ImageFormat.Png)
        End Using
        ' The memo is appended in UTF-16 like the rest of the file and names the picture with an
        ' [IQ] line.
        File.AppendAllText(DataRoot & "Birds/MemoData.txt", "[Q]Which bird is shown?" & vbCrLf & "[A]Penguin" & vbCrLf & "[IQ]penguin.png" & vbCrLf, System.Text.Encoding.Unicode)
        ' Window() reloads the data, so the appended memo becomes Birds memo 1.
        w = Window()
        FolderItem(w.ReviewMenu, "Birds").PerformClick()
        Pump()
        Press(w.btnNext)
        Assert.That(w.MemoPic.Visible AndAlso w.MemoPic.Image.Width = 40, [Is].True)
        ' Clicking the picture hides it, and the show-again button brings it back.
        Raise(w.MemoPic, "OnClick", EventArgs.Empty)
        Assert.That(w.MemoPic.Visible, [Is].False)
        Press(w.btnShowImageAgain)
        Assert.That(w.MemoPic.Visible, [Is].True)
        Press(w.btnPrevious)
        Assert.That(w.MemoPic.Visible, [Is].False, "memo 1 has no picture")
        Press(w.btnNext)
        w.ImageMenuShow.PerformClick()
        Pump()
        Dim viewer As ShowImage = Application.OpenForms.OfType(Of ShowImage)().Single()
        Assert.That(viewer.ImageBox.Image.Height, [Is].EqualTo(30))
        viewer.Close()
        ' "=emperor.png" types the new name into the rename input box and presses OK.
        Answer("=emperor.png")
        w.cmImageRename.PerformClick()
        Pump()
        Assert.That(File.Exists(DataRoot & "Birds/Memo Images/emperor.png"), [Is].True)
        Reload()
        ' After reloading, the memo refers to the renamed file, and FileTest no longer reports
        ' that name.
        Assert.That(MemoAt("Birds", 1).ImageQ, [Is].EqualTo("emperor.png"))
        Assert.That(Progress.FileTest(), Does.Not.Contain("emperor.png"))
    End Sub

End Class
