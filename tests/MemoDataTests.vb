Imports System.IO

''' <summary>
''' The memo data layer: loading Memo Data folders, the review schedule, and the mends made to it.
''' </summary>
<TestFixture> Public Class MemoDataTests

    <SetUp> Public Sub SetUp()
        FreshData()
    End Sub

    ''' <summary>
    ''' "My Custom Memos" must come first. "Old.old" must be missing from the list, so a folder
    ''' whose name has a dot is not loaded.
    ''' </summary>
    <Test> Public Sub FoldersLoadByNameUnderMono_MyCustomMemosFirst()
        MakeFolder("Spanish", "hola|hello")
        MakeFolder("My Custom Memos", "one|1")
        MakeFolder("Old.old", "x|y")
        Reload()
        Assert.That(Mem.MemoDirNames(0), [Is].EqualTo("My Custom Memos"))
        Assert.That(Mem.MemoDirNamesSorted.ToArray(), [Is].EqualTo(New String() {"My Custom Memos", "Spanish"}))
        ' Each line is written as question|answer, and the answer is the part after the bar.
        Assert.That(MemoAt("Spanish", 0).Answer, [Is].EqualTo("hello"))
    End Sub

    <Test> Public Sub DuplicateMemosInAFileLoadOnce()
        ' The first two lines differ only in the case of "what" and in their answers. They load as
        ' one memo, which leaves 2.
        MakeFolder("Math", "What is 2+2?|4", "what is 2+2?|four", "What is 3+3?|6")
        Reload()
        Assert.That(FolderMemos("Math").Count, [Is].EqualTo(2))
    End Sub

    <Test> Public Sub SavingAndLoadingKeepsTheLastMemoUnchanged()
        MakeFolder("Notes", "first|a")
        ' This adds a second memo in tagged-line form, with a [Q] question and a [Notes] line but
        ' no answer line.
        File.AppendAllText(DataRoot & "Notes/MemoData.txt", "[Q]last" & vbCrLf & "[Notes]remember this" & vbCrLf, System.Text.Encoding.Unicode)
        Reload()
        Mem.updateDataFiles("Notes")
        ' Deleting the .aiv file makes the next Reload read MemoData.txt again. That way the note
        ' must survive a real save and load from text.
        File.Delete(DataRoot & "Notes/MemoData.aiv")
        Reload()
        Assert.That(MemoAt("Notes", 1).Notes, [Is].EqualTo("remember this"))
    End Sub

    <Test> Public Sub ReviewScheduleGrowsOnPassAndFallsBackOnFail()
        MakeFolder("F", "q|a")
        Reload()
        ' The third argument False marks a first learning rather than a scored review, and the
        ' span starts at 1.
        Mem.setReviewDate(MemoAt("F", 0), False, False)           ' learn
        Assert.That(MemoAt("F", 0).ReviewSpan, [Is].EqualTo(1))
        Dim spans As New List(Of Integer)
        For i As Integer = 1 To 4
            Mem.setReviewDate(MemoAt("F", 0), True)
            spans.Add(MemoAt("F", 0).ReviewSpan)
        Next
        ' Each pass lengthens the span: 1 to 3, 6, 10 and then 16.
        Assert.That(spans, [Is].EqualTo(New Integer() {3, 6, 10, 16}))
        ' The next review day is today's count plus the newest span, which after the fourth pass
        ' is TodayCount + 16.
        Assert.That(MemoAt("F", 0).Day, [Is].EqualTo(Mem.TodayCount + 16))
        ' One fail drops the span back to 1 and adds a ○ after the four ✔ marks in the history.
        Mem.setReviewDate(MemoAt("F", 0), False)
        Assert.That(MemoAt("F", 0).ReviewSpan, [Is].EqualTo(1))
        Assert.That(MemoAt("F", 0).History, [Is].EqualTo("✔✔✔✔○"))
        Dim d As MemoDir = ADM.GetMemoDir("F")
        ' The folder counts the four passes and the one fail. The learning step counts as neither.
        Assert.That(New Integer() {d.Passed, d.Failed}, [Is].EqualTo(New Integer() {4, 1}))
        ' Passing True with a third argument of False counts as a skip.
        Mem.setReviewDate(MemoAt("F", 0), True, False)            ' skip
        Assert.That(Mem.AllMemosSkipped("F"), [Is].EqualTo(1))
    End Sub

    <Test> Public Sub PassRateIsReportedFromScoredReviews()
        MakeFolder("F", "q|a|3|0")
        Reload()
        Mem.setReviewDate(MemoAt("F", 0), True)
        Mem.setReviewDate(MemoAt("F", 0), False)
        Mem.updateDataFiles("F")
        Reload()
        ' One pass and one fail give a 50 percent rate, and the count still holds after a save and
        ' reload.
        Assert.That(Progress.OverallProgress(), Does.Contain("50"))
        Assert.That(ADM.GetMemoDir("F").Passed, [Is].EqualTo(1))
    End Sub

    <Test> Public Sub AddingAMemoKeepsItsBuildDayAndCopiesItsImage()
        MakeFolder("F")
        Reload()
        Dim img As String = Path.Combine(Path.GetTempPath(), "cat-" & Guid.NewGuid().ToString("N") & ".png")
        Using b As New Bitmap(8, 8)
            b.Save(img, Imaging.ImageFormat.Png)
        End Using
        Dim m As New Memo
        m.Clear()
        m.Question = "A cat?"
        m.Answer = "yes"
        ' A build day set by the caller must be kept as it is.
        m.DayBuilt = 42
        m.ImageQpath = img
        Assert.That(ADM.CheckAdd(m, -1, "F", False), Does.StartWith("Memo successfully added"))
        Assert.That(MemoAt("F", 0).DayBuilt, [Is].EqualTo(42))
        ' The memo stores only the image's file name, while the file itself is copied into the
        ' folder's "Memo Images" subfolder.
        Assert.That(MemoAt("F", 0).ImageQ, [Is].EqualTo(Path.GetFileName(img)))
        Assert.That(File.Exists(DataRoot & "F/Memo Images/" & Path.GetFileName(img)), [Is].True)
        ' The file test report must not name the copied image.
        Assert.That(Progress.FileTest(), Does.Not.Contain(Path.GetFileName(img)))
        ' Adding the same memo a second time is refused.
        Assert.That(ADM.CheckAdd(m, -1, "F", False), Does.StartWith("Another Memo"))
    End Sub

    <Test> Public Sub IncompleteFolderAtTheDefaultRootIsReportedNotRecursed()
        ' This test works under the default root rather than the test data, so Finally removes the
        ' empty folder even when the check fails.
        Settings.setMemoDataFldrDefaultValue()
        Dim broken As String = Settings.MemoDirsFldrPath & "Broken-" & Guid.NewGuid().ToString("N")
        Directory.CreateDirectory(broken)
        Try
            Reload()
            Assert.That(GWB.ErrorBox_Text, Does.Contain(Path.GetFileName(broken)))
        Finally
            Directory.Delete(broken, True)
        End Try
    End Sub

    <Test> Public Sub SearchFindsBestFitAllTermsAndPhrase()
        MakeFolder("A", "The quick brown fox|jumps", "A fox|fox fox", "Brown bear|grr")
        MakeFolder("B", "brown fox again|yes")
        Reload()
        ' Without the second flag, only the two memos holding the phrase "brown fox" match. With
        ' it, all four memos holding either word match.
        Assert.That(Search.Find("brown fox", False, False, False), [Is].True)
        Assert.That(Search.myResults.Count, [Is].EqualTo(2))
        Search.Find("brown fox", True, False, False)
        Assert.That(Search.myResults.Count, [Is].EqualTo(4))
        Search.Find("BROWN", False, False, True)
        ' With the match-case flag set, "BROWN" finds nothing, because no memo holds it in
        ' capitals.
        Assert.That(Search.myResults.Count, [Is].EqualTo(0))
        ' Setting SearchFolder limits the search to folder B's single memo.
        Search.SearchFolder = "B"
        Search.Find("brown fox", True, False, False)
        Assert.That(CType(Search.myResults(0), Memo).Dir, [Is].EqualTo("B"))
        Assert.That(Search.myResults.Count, [Is].EqualTo(1))
    End Sub

    <Test> Public Sub LicenceCheckTreatsDefaultAndWrongCodesAsTrial()
        ' The default settings, a wrong code and an empty code all leave the copy in trial mode.
        Assert.That(Util.IsTrialVersion(), [Is].True)
        Settings.ProductCode = "WRONG-CODE"
        Assert.That(Util.IsTrialVersion(), [Is].True)
        Settings.ProductCode = ""
        Assert.That(Util.IsTrialVersion(), [Is].True)
    End Sub

    <Test> Public Sub TrialDayOver40MinutesAnswersWithTheLimit()
        Status.Intro()
        MI.Response("")
        ' Adding 41 minutes passes the 40-minute daily limit named in the message, so the next
        ' reply is that message.
        Settings.increaseDayTime(41)
        Assert.That(MI.Response(""), Does.StartWith("Sorry, but this program has been in use for more the 40 minutes today"))
    End Sub

End Class
