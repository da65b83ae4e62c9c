' Builds the plain-text reports a Windows Forms front end shows: learning progress for all folders
' or for one, program and computer details, a check of each Memo Data folder's image and audio
' files, and fixed pages of reasons, tips, shortcuts and help. Every member is Shared. The
' progress figures are read from Mem, ADM and each MemoDir, and rates become percentages behind
' zero guards and are formatted by MathUtil. FileTest stamps MI.BeginTime and MI.EndTime around
' its own work, and ProgramPerf later reports the gap between those two times. RandomTip refills
' the shared tip list on every call and advances the shared TipNumb counter, so successive calls
' walk through the tips in order. Option Compare Text makes Like and = string tests ignore case,
' which the media-file matching relies on.
Option Compare Text
Imports System.IO

''' <summary>
''' Holds no instance state; the constructor does nothing and callers use the Shared members
''' directly.
''' </summary>
Public Class Progress
    Public Sub New()
    End Sub
    ''' <summary>
    ''' Whole-library report: passes "" to the Mem counters where the folder overload passes a
    ''' folder name, and adds the session count of new Memos that the folder report lacks. Each
    ''' figure is fetched as it is appended, so the text reflects the counters at the moment of the
    ''' call.
    ''' </summary>
    Public Shared Function OverallProgress() As String
        Dim strOut As String
        strOut = "YOUR OVERALL LEARNING PROGRESS:"
        strOut &= vbCrLf
        strOut &= vbCrLf & "Memos ready to review today:  " & Mem.PendingMLM("").ToString
        strOut &= vbCrLf
        strOut &= vbCrLf & "New Memos learned this Session:  " & Mem.NewMemosCount.ToString
        strOut &= vbCrLf
        strOut &= vbCrLf & "Total Memos you have learned:  " & Mem.AllMLM("").ToString
        strOut &= vbCrLf
        strOut &= vbCrLf & "Total Memos you have skipped:  " & Mem.AllMemosSkipped("").ToString
        strOut &= vbCrLf
        strOut &= vbCrLf & "Additional Memos available:  " & Mem.AllMemosNoXn("").ToString
        strOut &= vbCrLf
        ' PassRate and SkipRate return already formatted strings ("0" when there is nothing to
        ' divide), so only the percent sign is appended here.
        strOut &= vbCrLf & "Pass rate when Memos reviewed:  " & PassRate() & "%"
        strOut &= vbCrLf & "(Memos remembered when you reviewed them)"
        strOut &= vbCrLf
        strOut &= vbCrLf & "Skip rate for Memos:  " & SkipRate() & "%"
        strOut &= vbCrLf & "(Memos you did not want to learn)"
        strOut &= vbCrLf
        ' RetentionLevel is appended as stored, without going through MathUtil.
        strOut &= vbCrLf & "AIVault Retention Setting: " & Settings.RetentionLevel & "%"
        strOut &= vbCrLf & "(goal for percent of Memos remembered when reviewed)"

        strOut &= vbCrLf
        ' AvgLR weights each folder's ratio by how many Memos it has learned, so large folders
        ' dominate the figure.
        strOut &= vbCrLf & "Overal Learning Ratio: " & AvgLR()
        strOut &= vbCrLf & "(AIVault strives to reach the knowledge retention setting.  To do this, "
        strOut &= vbCrLf & "  Learning Ratio is automatically adjusted up or down. It is reduced"
        strOut &= vbCrLf & "  when retention is lower than set, leading to shorter review time"
        strOut &= vbCrLf & "  spans--and vice versa.  Initial: 1.00  Max: 1.40 Min: 0.60)"

        Return strOut
    End Function
    ''' <summary>
    ''' Counter that RandomTip increments before each single-tip pick. It starts at 0, so the first
    ''' tip shown is at index 1 of the list rather than index 0, and the value persists for the life
    ''' of the process.
    ''' </summary>
    Public Shared TipNumb As Integer
    ''' <summary>
    ''' Same layout as the whole-library report but scoped to one folder: every counter receives
    ''' DirName, the session line is left out, and the learning ratio is the folder's own DirLR
    ''' instead of a weighted average. The MemoDir returned by ADM.GetMemoDir is used without a
    ''' Nothing check.
    ''' </summary>
    Public Shared Function OverallProgress(ByVal DirName As String) As String
        Dim strOut As String
        strOut = "Your LEARNING PROGRESS in " & DirName & " folder:"
        strOut &= vbCrLf
        strOut &= vbCrLf & "Memos ready to review today:  " & Mem.PendingMLM(DirName).ToString
        strOut &= vbCrLf
        strOut &= vbCrLf & "Total Memos you have learned:  " & Mem.AllMLM(DirName).ToString
        strOut &= vbCrLf
        strOut &= vbCrLf & "Total Memos you have skipped:  " & Mem.AllMemosSkipped(DirName).ToString
        strOut &= vbCrLf
        strOut &= vbCrLf & "Additional Memos available:  " & Mem.AllMemosNoXn(DirName).ToString
        strOut &= vbCrLf
        strOut &= vbCrLf & "Pass rate when Memos reviewed:  " & PassRate(DirName) & "%"
        strOut &= vbCrLf & "(Memos remembered when you reviewed them)"
        strOut &= vbCrLf
        strOut &= vbCrLf & "Skip rate for Memos:  " & SkipRate(DirName) & "%"
        strOut &= vbCrLf & "(Memos you did not want to learn)"
        strOut &= vbCrLf
        strOut &= vbCrLf & "AIVault Retention Setting: " & Settings.RetentionLevel & "%"
        strOut &= vbCrLf & "(goal for percent of Memos remembered when reviewed)"
        strOut &= vbCrLf
        ' DirLR is concatenated with the default Double-to-string conversion rather than through
        ' MathUtil.StdNumbDisp, as AvgLR does.
        strOut &= vbCrLf & "Learning Ratio for this Folder: " & ADM.GetMemoDir(DirName).DirLR
        strOut &= vbCrLf & "(AIVault strives to reach the knowledge retention setting.  To do this, "
        strOut &= vbCrLf & "  Learning Ratio is automatically adjusted up or down.  It is reduced"
        strOut &= vbCrLf & "  when retention is lower than set, leading to shorter review time"
        strOut &= vbCrLf & "  spans--and vice versa.  Initial: 1.00  Max: 1.40 Min: 0.60)"
        strOut &= vbCrLf

        Return strOut
    End Function

    ''' <summary>
    ''' Totals Passed and Failed over Mem.MemoDirs and returns pass/(pass+fail) as a percentage. For
    ''' example, 30 passes and 10 fails give 30/40*100 = 75, which is handed to
    ''' MathUtil.SimplePctDisp for display.
    ''' </summary>
    Private Shared Function PassRate() As String
        'all folders except narration and lesson folders:
        Dim fail As Integer = 0
        Dim pass As Integer = 0
        For Each MemDir As MemoDir In Mem.MemoDirs
            pass += MemDir.Passed
            fail += MemDir.Failed
        Next
        Dim strOut As String
        Dim rate As Double
        ' With no reviews recorded, the division would be 0/0, which gives NaN as a Double, so the
        ' literal "0" is returned instead.
        If pass + fail < 1 Then
            strOut = "0"
        Else
            rate = (Convert.ToDouble(pass) / Convert.ToDouble(pass + fail)) * 100
            strOut = MathUtil.SimplePctDisp(rate)
        End If
        Return strOut
    End Function
    ''' <summary>
    ''' Same calculation limited to the MemoDir returned by ADM.GetMemoDir(DirName), which is looked
    ''' up separately for each counter.
    ''' </summary>
    Private Shared Function PassRate(ByVal DirName As String) As String
        Dim pass As Integer = ADM.GetMemoDir(DirName).Passed
        Dim fail As Integer = ADM.GetMemoDir(DirName).Failed
        Dim strOut As String
        Dim rate As Double
        If pass + fail < 1 Then
            strOut = "0"
        Else
            rate = (Convert.ToDouble(pass) / Convert.ToDouble(pass + fail)) * 100
            strOut = MathUtil.SimplePctDisp(rate)
        End If
        Return strOut
    End Function
    ''' <summary>
    ''' The skip rate is skipped / (learned + skipped). The skipped counts are summed over
    ''' Mem.MemoDirs, while the learned count comes from Mem.AllMLM(""). For example, 5 skipped and
    ''' 45 learned give 5/50*100 = 10.
    ''' </summary>
    Private Shared Function SkipRate() As String
        'all folders except narration and lesson folders:
        Dim allskipped As Integer = 0
        For Each MemDir As MemoDir In Mem.MemoDirs
            allskipped += MemDir.SkippedCount
        Next
        Dim strOut As String
        ' The guard tests only the skipped total. Once it is at least 1, the denominator includes
        ' it, so the division cannot be by zero as long as the learned count is not negative.
        If allskipped < 1 Then
            strOut = "0"
        Else
            Dim skip As Double
            Dim allReviewable As Integer = Mem.AllMLM("")
            skip = (Convert.ToDouble(allskipped) / Convert.ToDouble(allReviewable + allskipped)) * 100
            strOut = MathUtil.SimplePctDisp(skip)
        End If
        Return strOut
    End Function
    ''' <summary>
    ''' Folder version of the same ratio, using the folder's SkippedCount and Mem.AllMLM(DirName).
    ''' </summary>
    Private Shared Function SkipRate(ByVal DirName As String) As String
        Dim skipped As Integer = ADM.GetMemoDir(DirName).SkippedCount
        Dim strOut As String
        If skipped < 1 Then
            strOut = "0"
        Else
            Dim skip As Double
            Dim reviewable As Integer = Mem.AllMLM(DirName)
            skip = (Convert.ToDouble(skipped) / Convert.ToDouble(reviewable + skipped)) * 100
            strOut = MathUtil.SimplePctDisp(skip)
        End If
        Return strOut
    End Function
    ''' <summary>
    ''' Returns the Memo-count-weighted mean of the folders' learning ratios, sum(DirLR * MLMcount)
    ''' / AllMLM(""). For example, a folder at 1.20 with 10 learned and one at 0.80 with 30 learned
    ''' give (12 + 24) / 40 = 0.90.
    ''' </summary>
    Private Shared Function AvgLR() As String
        'all folders except narration and lesson folders:
        Dim strOut As String
        ' With no learned Memos the mean is undefined, so the starting ratio "1.00" quoted in the
        ' report text is shown instead. This check also keeps the later division off zero.
        If Mem.AllMLM("") < 1 Then
            strOut = "1.00"
            Return strOut
        End If
        Dim weightedLR As Double = 0
        For Each MemDir As MemoDir In Mem.MemoDirs
            ' The numerator sums over Mem.MemoDirs while the denominator is Mem.AllMLM(""), so the
            ' result is a true weighted mean only when AllMLM("") equals the sum of those MLMcount
            ' values.
            weightedLR += (MemDir.DirLR * MemDir.MLMcount)
        Next
        strOut = MathUtil.StdNumbDisp(weightedLR / Mem.AllMLM(""))
        Return strOut
    End Function
    ''' <summary>
    ''' Reports the timings kept by GWB and MI plus Windows Forms system details. Each duration is
    ''' TotalMilliseconds / 1000, shown with format "#0.00", so 1234 ms appears as "1.23" and 50 ms
    ''' as "0.05".
    ''' </summary>
    Public Shared Function ProgramPerf() As String
        Dim strOut As String
        Dim loadtime As Double = GWB.LoadEndTime.Subtract(GWB.LoadBeginTime).TotalMilliseconds / 1000
        ' MI.BeginTime and MI.EndTime hold whatever the last caller stamped. FileTest sets both,
        ' so after FileTest runs, this figure shows how long it took.
        Dim runtime As Double = MI.EndTime.Subtract(MI.BeginTime).TotalMilliseconds / 1000
        strOut = "PROGRAM PERFORMANCE:"
        strOut &= vbCrLf
        strOut &= vbCrLf & "Program file name and startup path:" & vbCrLf & Application.ExecutablePath
        strOut &= vbCrLf
        strOut &= vbCrLf & "Directory holding Memo Data folders:" & vbCrLf & Settings.MemoDirsFldrPath
        strOut &= vbCrLf & "(can be changed with menu item Settings >> Set Memo Data Folder Path)"
        strOut &= vbCrLf
        strOut &= vbCrLf & "Initial time to load program and data:  " & Format(loadtime, "#0.00") & " seconds"
        strOut &= vbCrLf & "(data from MemoData.txt or MemoData.aiv files)"
        strOut &= vbCrLf
        strOut &= vbCrLf & "Most recent program response time:  " & Format(runtime, "#0.00") & " seconds"
        strOut &= vbCrLf & "(does not include execution time for this report)"
        strOut &= vbCrLf
        ' GWB.ElapsedMin and ElapsedSec are read at call time, so the figure stays fixed until the
        ' report is rebuilt, as the note below says.
        strOut &= vbCrLf & "Time since this program started:  " & GWB.ElapsedMin().ToString & " mins, " & GWB.ElapsedSec().ToString & " secs"
        strOut &= vbCrLf & "(close and reopen this ""Program Performance"" menu item to update time)"

        strOut &= vbCrLf
        strOut &= vbCrLf & "MISC. COMPUTER INFORMATION:"
        strOut &= vbCrLf
        ' SystemInformation is the Windows Forms class; its values come from the current machine
        ' and logged-on session each time the report is built.
        strOut &= vbCrLf & "Computer's name:  " & SystemInformation.ComputerName
        strOut &= vbCrLf & "Current user name:  " & SystemInformation.UserName
        strOut &= vbCrLf & "Primary Display size:  " & SystemInformation.PrimaryMonitorSize.Width.ToString & " pixels wide by " & SystemInformation.PrimaryMonitorSize.Height.ToString & " pixels high"
        strOut &= vbCrLf & "Name of the user domain for this computer:  " & SystemInformation.UserDomainName
        strOut &= vbCrLf & "(for more details: F12)"
        Return strOut
    End Function

    ''' <summary>
    ''' Separator wrapped around every file name in the media lists. Each list starts with it and
    ''' each name is followed by it, so a search for Delim &amp; name &amp; Delim matches whole
    ''' names only: "a.jpg" never matches inside "ba.jpg". VB names are case-insensitive, so the
    ''' Delim used below is this field.
    ''' </summary>
    Private Shared delim As String = "<@@>"
    ''' <summary>
    ''' Builds the file-test report in three parts: usable Memo counts overall and per folder, then
    ''' per-folder lists of missing and unused media, then the load errors kept in Mem.FileErrors.
    ''' MI.BeginTime is stamped first and MI.EndTime last, so ProgramPerf can report how long this
    ''' took.
    ''' </summary>
    Public Shared Function FileTest() As String
        MI.BeginTime = DateTime.Now
        Dim strOut As String = "MEMO FILE FILE TESTS:" & vbCrLf
        strOut &= vbCrLf
        strOut &= Date.Now.ToLongTimeString & vbCrLf
        strOut &= Date.Now.ToLongDateString & vbCrLf
        strOut &= vbCrLf
        strOut &= "Total Usable Memos:  " & Mem.AllMemos("").ToString & vbCrLf
        strOut &= "========================================" & vbCrLf
        Dim strDirName As String
        ' Both folder loops walk Mem.MemoDirNamesSorted, so the count section and the media
        ' section list folders in the same order.
        For Each strDirName In Mem.MemoDirNamesSorted
            strOut &= "Usable Memos in """ & strDirName & """ folder:  " & ADM.GetDirMemoCount(strDirName).ToString
            strOut &= vbCrLf
        Next
        strOut &= "========================================" & vbCrLf
        strOut &= "One possible problem is missing image and audio files.  Conversely, Memo Data folders may contain image and audio files that are not used by any of the Memos.  Here is a report:" & vbCrLf
        For Each strDirName In Mem.MemoDirNamesSorted
            strOut &= vbCrLf & strDirName
            strOut &= vbCrLf & "   Missing Images:  " & MissingPics(strDirName)
            strOut &= vbCrLf & "   Missing Audio:  " & MissingClips(strDirName)
            strOut &= vbCrLf & "   Unused Images:  " & UnusedPics(strDirName)
            strOut &= vbCrLf & "   Unused Audio:  " & UnusedClips(strDirName)
            strOut &= vbCrLf
        Next
        strOut &= "========================================" & vbCrLf
        strOut &= "Memo Data is loaded from MemoData.txt files when MemoData.aiv files are not present.  A few checks are then made on the integrity of the data.  Here is the report:"
        strOut &= vbCrLf & vbCrLf
        ' A FileErrors string of two characters or fewer, such as a lone line break, is treated as
        ' no errors; anything longer is appended as is.
        If Mem.FileErrors.Length > 2 Then
            strOut &= Mem.FileErrors
        Else
            strOut &= "No problems were found in any MemoData.txt files." & vbCrLf
        End If
        strOut &= vbCrLf
        strOut &= "Errors can be caused by:" & vbCrLf
        strOut &= " - Question [Q] with no text." & vbCrLf
        ' These limits are only printed here; this method checks no Memo against them.
        strOut &= " - [Q] or [A] text more than " & (200000).ToString & " characters." & vbCrLf
        strOut &= " - Notes [Notes] or Answer Template [Atemp] text more than " & (2000).ToString & " characters." & vbCrLf
        strOut &= vbCrLf
        strOut &= "NOTES: " & vbCrLf
        strOut &= vbCrLf
        strOut &= "Memos with serious errors will be ignored.  Memos with image and audio file problems will be loaded, in the hope that the Memos are still usable." & vbCrLf
        MI.EndTime = DateTime.Now
        Return strOut
    End Function
    ''' <summary>
    ''' Lists image names that Memos in pFolder refer to but that are not present in its "Memo
    ''' Images" subfolder, one tab-indented name per line, or "none". MemoDirsFldrPath is joined
    ''' directly to pFolder, so it must already end with a path separator. Directory.GetFiles throws
    ''' if the subfolder does not exist, and nothing here catches it.
    ''' </summary>
    Private Shared Function MissingPics(ByVal pFolder As String) As String
        Dim fArray() As String = Directory.GetFiles(Settings.MemoDirsFldrPath & pFolder & "\Memo Images")
        For i As Integer = 0 To fArray.Length - 1
            ' Each path is turned to backslashes and passed through MideTix.Util.FragAftRev with
            ' "\"; the Memo image names are matched against these results below.
            fArray(i) = MideTix.Util.FragAftRev(Replace(fArray.GetValue(i).ToString, "/", "\"), "\")
        Next
        Dim cMemoDir As MemoDir = ADM.GetMemoDir(pFolder)
        Dim strPicList As String = Delim
        For Each cMemo As Memo In cMemoDir.DirMemos
            ' Names of four characters or fewer, including empty ones, are ignored. The Like test
            ' keeps an image used by several Memos from being listed twice, and under Option
            ' Compare Text it ignores case.
            If cMemo.ImageQ.Length > 4 AndAlso Not (strPicList Like "*" & Delim & cMemo.ImageQ & Delim & "*") Then
                strPicList &= cMemo.ImageQ & Delim
            End If
            If cMemo.ImageA.Length > 4 AndAlso Not (strPicList Like "*" & Delim & cMemo.ImageA & Delim & "*") Then
                strPicList &= cMemo.ImageA & Delim
            End If
        Next
        For Each pName As String In fArray
            ' Removes each name found on disk, ignoring case, leaving only the missing ones. For
            ' example, "<@@>a.jpg<@@>b.png<@@>" with only a.jpg on disk becomes "<@@>b.png<@@>".
            strPicList = Replace(strPicList, Delim & pName & Delim, Delim, , , CompareMethod.Text)
        Next
        ' Continuing the example: the delimiters become line breaks, giving CRLF b.png CRLF. The
        ' loop collapses doubled breaks, TrimEnd drops the trailing one, and the remaining leading
        ' break becomes CRLF TAB, so b.png prints on its own indented line under "Missing
        ' Images:".
        strPicList = Replace(strPicList, Delim, vbCrLf)
        ' Each pass turns every pair of breaks into one, so runs of any length shrink until no
        ' blank line is left.
        Do Until Not strPicList Like "*" & vbCrLf & vbCrLf & "*"
            strPicList = Replace(strPicList, vbCrLf & vbCrLf, vbCrLf)
        Loop
        strPicList = strPicList.TrimEnd(vbCrLf.ToCharArray)
        strPicList = Replace(strPicList, vbCrLf, vbCrLf & vbTab)
        ' When nothing is missing, the list reduces from "<@@>" to an empty string, which is
        ' reported as "none"; any result shorter than four characters is treated the same way.
        If strPicList = vbNullString OrElse strPicList.Length < 4 Then
            strPicList = "none"
        End If
        Return strPicList
    End Function
    ''' <summary>
    ''' Audio counterpart of MissingPics: the same steps against the "Memo Clips" subfolder and each
    ''' Memo's ClipQ and ClipA, with the same path precondition and the same "none" result.
    ''' </summary>
    Private Shared Function MissingClips(ByVal pFolder As String) As String
        Dim fClipArray() As String = Directory.GetFiles(Settings.MemoDirsFldrPath & pFolder & "\Memo Clips")
        For i As Integer = 0 To fClipArray.Length - 1
            fClipArray(i) = MideTix.Util.FragAftRev(Replace(fClipArray.GetValue(i).ToString, "/", "\"), "\")
        Next
        Dim cMemoDir As MemoDir = ADM.GetMemoDir(pFolder)
        Dim strClipList As String = Delim
        For Each cMemo As Memo In cMemoDir.DirMemos
            If cMemo.ClipQ.Length > 4 AndAlso Not (strClipList Like "*" & Delim & cMemo.ClipQ & Delim & "*") Then
                strClipList &= cMemo.ClipQ & Delim
            End If
            If cMemo.ClipA.Length > 4 AndAlso Not (strClipList Like "*" & Delim & cMemo.ClipA & Delim & "*") Then
                strClipList &= cMemo.ClipA & Delim
            End If
        Next
        For Each cName As String In fClipArray
            strClipList = Replace(strClipList, Delim & cName & Delim, Delim, , , CompareMethod.Text)
        Next
        strClipList = Replace(strClipList, Delim, vbCrLf)
        Do Until Not strClipList Like "*" & vbCrLf & vbCrLf & "*"
            strClipList = Replace(strClipList, vbCrLf & vbCrLf, vbCrLf)
        Loop
        strClipList = strClipList.TrimEnd(vbCrLf.ToCharArray)
        strClipList = Replace(strClipList, vbCrLf, vbCrLf & vbTab)
        If strClipList = vbNullString OrElse strClipList.Length < 4 Then
            strClipList = "none"
        End If
        Return strClipList
    End Function
    ''' <summary>
    ''' Reverse of MissingPics: starts from every file in "Memo Images" and strikes out each name a
    ''' Memo in pFolder uses as ImageQ or ImageA, so what remains is the files no Memo refers to.
    ''' </summary>
    Private Shared Function UnusedPics(ByVal pFolder As String) As String
        Dim fArray() As String = Directory.GetFiles(Settings.MemoDirsFldrPath & pFolder & "\Memo Images")
        Dim pName As String
        Dim strPicList As String = Delim
        For Each pName In fArray
            strPicList &= MideTix.Util.FragAftRev(Replace(pName, "/", "\"), "\") & Delim
        Next
        ' Dropping "Thumbs.db" leaves an empty "<@@><@@>" slot, which becomes a blank line that
        ' the collapse loop below removes. Because this is a plain substring replace, the text is
        ' also cut out of any longer name that contains it.
        strPicList = Replace(strPicList, "Thumbs.db", "", , , CompareMethod.Text)
        Dim cMemoDir As MemoDir = ADM.GetMemoDir(pFolder)
        For Each cMemo As Memo In cMemoDir.DirMemos
            ' No length check is made here, so a Memo with an empty ImageQ or ImageA turns
            ' "<@@><@@>" into "<@@>". The removal matches whole names, ignoring case.
            strPicList = Replace(strPicList, Delim & cMemo.ImageQ & Delim, Delim, , , CompareMethod.Text)
            strPicList = Replace(strPicList, Delim & cMemo.ImageA & Delim, Delim, , , CompareMethod.Text)
        Next
        strPicList = Replace(strPicList, Delim, vbCrLf)
        Do Until Not strPicList Like "*" & vbCrLf & vbCrLf & "*"
            strPicList = Replace(strPicList, vbCrLf & vbCrLf, vbCrLf)
        Loop
        strPicList = strPicList.TrimEnd(vbCrLf.ToCharArray)
        strPicList = Replace(strPicList, vbCrLf, vbCrLf & vbTab)
        If strPicList = vbNullString OrElse strPicList.Length < 4 Then
            strPicList = "none"
        End If
        Return strPicList
    End Function
    ''' <summary>
    ''' Audio counterpart of UnusedPics, using the "Memo Clips" subfolder and each Memo's ClipQ and
    ''' ClipA; "Thumbs.db" is excluded here as well.
    ''' </summary>
    Private Shared Function UnusedClips(ByVal pFolder As String) As String
        Dim fClipArray() As String = Directory.GetFiles(Settings.MemoDirsFldrPath & pFolder & "\Memo Clips")
        Dim cName As String
        Dim strClipList As String = Delim
        For Each cName In fClipArray
            strClipList &= MideTix.Util.FragAftRev(Replace(cName, "/", "\"), "\") & Delim
        Next
        strClipList = Replace(strClipList, "Thumbs.db", "", , , CompareMethod.Text)
        Dim cMemoDir As MemoDir = ADM.GetMemoDir(pFolder)
        For Each cMemo As Memo In cMemoDir.DirMemos
            strClipList = Replace(strClipList, Delim & cMemo.ClipQ & Delim, Delim, , , CompareMethod.Text)
            strClipList = Replace(strClipList, Delim & cMemo.ClipA & Delim, Delim, , , CompareMethod.Text)
        Next
        strClipList = Replace(strClipList, Delim, vbCrLf)
        Do Until Not strClipList Like "*" & vbCrLf & vbCrLf & "*"
            strClipList = Replace(strClipList, vbCrLf & vbCrLf, vbCrLf)
        Loop
        strClipList = strClipList.TrimEnd(vbCrLf.ToCharArray)
        strClipList = Replace(strClipList, vbCrLf, vbCrLf & vbTab)
        If strClipList = vbNullString OrElse strClipList.Length < 4 Then
            strClipList = "none"
        End If
        Return strClipList
    End Function

    ''' <summary>
    ''' Returns a fixed explanatory page; nothing in it depends on program state.
    ''' </summary>
    Public Shared Function Why() As String
        Dim strOut As String = "WHY DO WE USE AIVAULT?" & vbCrLf & vbCrLf
        strOut &= "     There are many types of information we need to learn and remember.  However, if that information is not used regularly, we often soon forget.  AIVault uses ""spaced repetition learning"" to efficiently present items to learn and review, then sets appropriate time spans for review.  The program also adjusts to our individual memory capabilities, both for specific items and for average retention.  The process enables the review of material often enough to clearly remember, but not more often than necessary." & vbCrLf & vbCrLf
        strOut &= "     Here are some examples of the things we need help remembering:" & vbCrLf & vbCrLf
        strOut &= "     1. First aid, emergency procedures, and other safety information must be remembered immediately.  There will not be time to go find it and re-learn when we need it.  Studies by the American Red Cross have shown that retraining is required as often as every six weeks to keep knowlege of first aid measures current." & vbCrLf & vbCrLf
        strOut &= "     2. Many important concepts and policies are intended to guide us.  These have been very carefully worded and developed, but without review our memory of them may not be clear." & vbCrLf & vbCrLf
        strOut &= "     3. If we review and keep important information readily in mind, we are more likely to apply it to our work and decision making.  Continually having important concepts ""on top of our minds"" can change the way we think." & vbCrLf & vbCrLf
        strOut &= "     4. Much corporate training is a repetition of things already taught and learned before.  100% attendance of the intended audience is rare.  When trainers can be certain that students know the basics, class time will be much more effective." & vbCrLf & vbCrLf
        strOut &= "     5. New employees and transferred employees arrive regularly.  The flurry of information contained in various short training sessions will not be retained without review.  Fundamental concepts and information that everyone should know and remember can be taken from these training sessions and placed into the data files of AIVault." & vbCrLf & vbCrLf
        strOut &= "     6. Corporate life uses many acronyms and specialized terms.  Often we come across abbreviations and terms that look or sound familiar, but we cannot actually remember them." & vbCrLf & vbCrLf
        strOut &= "     Finally, AIVault gives us a way to take the things ""everyone should know and remember"" and provide an effective way for people to review when time is available to them.  The program can be used any time of the day.  Missed days and varying lengths of review sessions are not problems.  There will be no excuse for failure to know basic information and policies."
        Return strOut
    End Function

    ''' <summary>
    ''' Shared list that RandomTip clears and refills on every call. It holds 12 tips after an
    ''' all-tips call and 13 after a single-tip call, which inserts one extra entry.
    ''' </summary>
    Public Shared arrTips As New ArrayList
    ''' <summary>
    ''' Despite the name, the choice is not random. With bAll it returns every tip, numbered;
    ''' otherwise it advances TipNumb and returns the next tip in rotation, split into two lines.
    ''' </summary>
    Public Shared Function RandomTip(Optional ByVal bAll As Boolean = False) As String
        Dim strOut As String
        Dim i As Integer
        arrTips.Clear()
        arrTips.Add("Don't learn too many new Memos in one day.  Five new Memos are suggested, but a few more may be okay.")
        arrTips.Add("The more you concentrate, the more you will remember, and the less often you will need to review each item.  This will be fun!")
        arrTips.Add("Try to be honest about ""pass"" and ""fail.""  Truthfully think if you know each Memo reviewed well enough.")
        arrTips.Add("To quit, simply close the program at any time (Ctrl+Q).  The data on the Memos you learn and review are saved at each step.")
        arrTips.Add("Run this program every day you can.  When adding 5 new Memos a day, your daily study may be only 10 to 15 minutes.")
        arrTips.Add("No problem if you miss a few days.  Still, spend no more than 15 minutes a day--you can learn new Memos when caught up.")
        arrTips.Add("If you want to completely restart your learning process, select ""Tools"" then reset learning logs for selected folders.")
        arrTips.Add("The MemoData.aiv files record your learning experience along with Memo data.  Be careful about deleting these files.")
        arrTips.Add("When you review difficult Memos, consider review them again the same day with ""Browse"" menu item ""Learned/Reviewed Today.""")
        arrTips.Add("Add your own custom information with menu item ""Add New Memos"" where you can select a folder to save a new Memo.")
        arrTips.Add("If you see a Memo you will never want to learn, completely delete it by selecting ""Current Memo"" and then ""Delete Displayed Memo."" (or Ctrl+D)")
        arrTips.Add("To add notes or additional information to a Memo you see, try ""Current Memo,"" and then ""Edit Memo."" (or F3)")

        ' The numbered list is built before the extra help tip is inserted, so it shows only the
        ' 12 fixed tips, numbered from 1.
        If bAll Then
            strOut = ""
            For i = 0 To arrTips.Count - 1
                strOut &= "     " & (i + 1).ToString & ". "
                strOut &= arrTips.Item(i).ToString & vbCrLf & vbCrLf
            Next
        Else
            ' Inserting at index 3 makes the rotation 13 tips long, with the pointer to the tips
            ' page in fourth place.
            arrTips.Insert(3, "Select ""Help"" then ""Tips for Learning"" on the menu above to see all of these tips at once.")
            TipNumb += 1
            ' TipNumb Mod 13 picks the index, so the tips repeat every 13 calls; the first call
            ' gives index 1.
            strOut = arrTips.Item(TipNumb Mod arrTips.Count).ToString
            ' Cuts near the middle: a 100-character tip gives Ceiling(50) - 2 = 48, so the first
            ' 48 characters form the first line. A tip under five characters would give a length
            ' of zero or less, and the Substring or Replace call would throw.
            Dim halflen As Integer = CInt(Math.Ceiling(strOut.Length / 2)) - 2
            Dim firsthalf As String = strOut.Substring(0, halflen)
            ' Replace removes every occurrence of the first half, not only the leading one.
            strOut = strOut.Replace(firsthalf, "")
            ' MideTix.Util.Word1All(strOut) is appended to the first half and that many characters
            ' are removed from the front of the remainder, so the first line ends where that text
            ' ends.
            If Not strOut.Chars(0) = " " Then 'New text is in middle of a word.
                firsthalf &= MideTix.Util.Word1All(strOut)
                strOut = strOut.Remove(0, MideTix.Util.Word1All(strOut).Length)
            End If
            ' Trim drops the leading space left on the second half before the two halves are
            ' joined by a line break.
            strOut = firsthalf & vbCrLf & Trim(strOut)
        End If
        Return strOut
    End Function

    ''' <summary>
    ''' Fixed shortcut page built by concatenation; no key handling happens here.
    ''' </summary>
    Public Shared Function ShortCuts() As String
        Dim strOut As String = "KEYBOARD SHORTCUTS:" & vbCrLf & vbCrLf
        strOut &= "Most AIVault program features can be accessed with the keyboard.  The ""Tab"" key may be used to select any button, then the ""Enter"" key will press the button.  The ""Alt"" key will show underlined letters on the menu items, and those letters can be pressed to select specific items or expand menu lists.  The menus can also be navigated using the arrow keys." & vbCrLf & vbCrLf
        strOut &= "Function keys:" & vbCrLf
        strOut &= "     ""F1"" reminder that ""Help"" is a menu selection (Alt+H)." & vbCrLf
        strOut &= "     ""F2"" Memo notes, learning status, related dates, etc." & vbCrLf
        strOut &= "     ""F3"" edit/move/copy the displayed Memo." & vbCrLf
        strOut &= "     ""F4"" copy displayed Memo for pasting into a new Memo." & vbCrLf
        strOut &= "     ""F5"" analysis of MemoData.txt and/or MemoData.aiv files." & vbCrLf
        strOut &= "     ""F6"" program and computer performance information." & vbCrLf
        strOut &= "     ""F7"" your overall learning progress." & vbCrLf
        strOut &= "     ""F8"" chart of scheduled review dates for all Memos learned." & vbCrLf
        strOut &= "     ""F9"" chart of days between scheduled reviews for all Memos learned." & vbCrLf
        strOut &= "     ""F10"" this page on keyboard shortcuts." & vbCrLf
        strOut &= "     ""F11"" show a list of Questions and linked files for Memos being browsed." & vbCrLf
        strOut &= "     ""F12"" contacts, system, and other information about AIVault." & vbCrLf
        strOut &= vbCrLf
        strOut &= "Escape key ""Esc"" closes charts and any windows with a CLOSE button." & vbCrLf
        strOut &= vbCrLf
        strOut &= "While browsing Memos (or editing one of them):" & vbCrLf
        strOut &= "     ""Alt+Right Arrow Key"" to go to the next Memo." & vbCrLf
        strOut &= "     ""Alt+Left Arrow Key"" to go to the previous Memo." & vbCrLf
        strOut &= vbCrLf
        strOut &= "To click the YES and NO buttons:" & vbCrLf
        strOut &= "     ""Shift+Spacebar"" to select YES." & vbCrLf
        strOut &= "     ""Ctrl+Spacebar"" to select NO." & vbCrLf
        strOut &= "     ""Enter"" to select YES." & vbCrLf
        strOut &= vbCrLf
        strOut &= "To click the ADD and SKIP buttons:" & vbCrLf
        strOut &= "     ""Shift+Spacebar"" to select ADD." & vbCrLf
        strOut &= "     ""Ctrl+Spacebar"" to select SKIP." & vbCrLf
        strOut &= "     ""Esc"" to select SKIP." & vbCrLf
        strOut &= vbCrLf
        strOut &= "To click the PASS and FAIL buttons:" & vbCrLf
        strOut &= "     ""Shift+Spacebar"" to select PASS." & vbCrLf
        strOut &= "     ""Ctrl+Spacebar"" to select FAIL." & vbCrLf
        strOut &= "     ""."" on number keypad to select FAIL." & vbCrLf
        strOut &= vbCrLf
        strOut &= "To click the SHOW ANSWER button:" & vbCrLf
        strOut &= "     ""Shift+Spacebar"" to select SHOW ANSWER." & vbCrLf
        strOut &= "     ""Ctrl+Spacebar"" to select SHOW ANSWER." & vbCrLf
        strOut &= "     ""Enter"" to select SHOW ANSWER." & vbCrLf
        strOut &= vbCrLf
        strOut &= "To click the CONTINUE button:" & vbCrLf
        strOut &= "     ""Shift+Spacebar"" to select CONTINUE." & vbCrLf
        strOut &= "     ""Ctrl+Spacebar"" to select CONTINUE." & vbCrLf
        strOut &= "     ""Enter"" to select CONTINUE." & vbCrLf
        strOut &= vbCrLf
        strOut &= "With the edit form displayed:" & vbCrLf
        strOut &= "     ""Tab"" and ""Shift+Tab"" to move from box to box." & vbCrLf
        strOut &= "     ""Esc"" to select CLOSE." & vbCrLf
        strOut &= "     ""F3"" paste text or other items from the Windows clipboard." & vbCrLf
        strOut &= "     ""Alt+O"" to open image or audio when box with file name is selected." & vbCrLf
        strOut &= "     ""Alt+X"" to remove formatting from Question and Answer text." & vbCrLf
        strOut &= vbCrLf
        strOut &= "Many typical text editing shortcuts can be used in the Memo edit form, including ""Ctrl+A"" to select all text in a text box., ""Ctrl+B"" for bold, ""Ctrl+C"" for copy, ""Ctrl+I"" for italics, ""Ctrl+U"" for underline, ""Ctrl+V"" to paste text, ""Ctrl+X"" for copy/delete, ""Ctrl+Z"" to undo text changes, and ""Ctrl+Y"" to redo text changes." & vbCrLf
        strOut &= vbCrLf
        strOut &= "Other keyboard shortcuts:" & vbCrLf
        strOut &= "     ""Alt+C"" starts a chat conversation with Ella." & vbCrLf
        strOut &= "     "";"" semicolon at start of chat text produces a definition." & vbCrLf
        strOut &= "     ""Ctrl+D"" deletes the displayed Memo from its folder." & vbCrLf
        strOut &= "     ""Ctrl+F"" to search Memo texts, notes, and file names of images & audio." & vbCrLf
        strOut &= "     ""Ctrl+N"" to add new Memo Data folder, with empty files and sub-folders." & vbCrLf
        strOut &= "     ""Ctrl+Q"" safely and completely close MideTix program." & vbCrLf
        strOut &= "     ""Ctrl+S"" saves a Memo in the edit form." & vbCrLf
        strOut &= "     ""Alt+F4"" safely close MideTix program, leaving ""AI"" restart icon in notification area (a/k/a system tray) of Taskbar." & vbCrLf

        Return strOut
    End Function
    ''' <summary>
    ''' Fixed help page. It joins strings with + rather than &amp;, which gives the same
    ''' concatenation for String operands.
    ''' </summary>
    Public Shared Function Help() As String
        Dim strOut As String = "MideTix HELP TOPICS:" + vbCrLf + vbCrLf
        strOut += "     This program is designed to be used with no instruction required.  Each step of the way, Ella will tell you how to proceed.  However, to get more information about how to best use this program:" + vbCrLf + vbCrLf
        strOut += "     Read the collection of user tips, available by clicking on the ""Help"" menu item, then ""Tips for Learning"" (or by pressing ""F9"")." + vbCrLf + vbCrLf
        strOut += "     Examine all the menu items to learn more about how the program works.  Many menu items also have shortcut keys, which can be seen by clicking on the ""Help"" menu item, then ""Keyboard Shortcuts"" (or by pressing ""F10"")." + vbCrLf + vbCrLf
        strOut += "     This program does not require installation when used on Windows XP with .NET Framework 1.1 or greater--simply copy the ""MideTix"" folder to any location on your computer.  To make a convenient shortcut, right-click the MideTix.exe file, select ""Create Shortcut,"" and move the new shortcut to your Desktop.  Also, copies of Microsoft.DirectX.dll and Microsoft.DirectX.AudioVideoPlayback.dll must be located in the same folder as MideTix.exe" + vbCrLf + vbCrLf
        strOut += "     The ""Tools"" menu items allow you to add new Memos, edit displayed Memos, and delete displayed Memos.  These features conveniently allow you to add any information you wish in as many new Memos as you want.  These can be the most useful and powerful options in this program." + vbCrLf + vbCrLf
        strOut += "     Convenient forms automatically copy Q&A information to the MemoData.txt or MemoData.aiv files.  They also copy image files you select to show with Questions and/or Answers into the ""Memo Images"" folders found in each Memo Data folder.  Images that are larger than 520 by 380 (WxH) pixels are temporarily resized when shown.  Audio files can also be selected to play with Questions and/or Answers, and are saved in ""Memo Clips"" folders." + vbCrLf + vbCrLf
        strOut += "     99 Memo Data folders can be used.  The ""Tools"" menu items allow you to easily add new folders, automatically adding required data files and subfolders.  Then the ""Add New Memo"" feature can be used to add as many Memos as you wish." + vbCrLf + vbCrLf
        strOut += "NOTE: Ella first chooses Memos from folders with names containing the words ""basic,"" ""beginning,"" ""fundamental,"" ""junior,"" and ""starting.""  Memos in folders containing the words ""advanced,"" ""expert,"" ""professional,"" ""master,"" and ""black belt"" are saved for last.  Folders with "".old."" or "".hide."" are passed over, so renaming folders can give you more control over your learning activities."
        Return strOut
    End Function


End Class
