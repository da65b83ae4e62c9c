' Adds the image context menu, the copy-to-folder menu and the add/edit Memo editor to the main
' form. The folder menus are rebuilt from Mem.MemoDirNamesSorted on each popup, and their click
' handlers recover the folder name from the item label. The editor is shared by add and edit
' modes: setUp4Edit records the mode in isEditMode, and the browse, clear, copy and paste handlers
' fill ADM.EditMemo. Mem.cEditD holds the target folder read by the browse dialogs and by the
' save. With Option Compare Text, the Like tests here on window titles and paths ignore case.
Option Compare Text
Option Explicit On
Imports System.IO
Imports System.Xml.XPath
Imports System.Xml.Serialization
Imports MideTix.Memo
Partial Public Class GWB
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Rebuilt on every popup so each label shows the current Memo count, e.g. "Spanish (12)". The
    ''' click handler depends on this "name (count)" form to recover the folder name.
    ''' </summary>
    Private Sub Copy2FldrMenu_Popup(ByVal sender As Object, ByVal e As System.EventArgs) Handles Copy2FldrMenu.Popup
        Copy2FldrMenu.MenuItems.Clear()
        Dim dirName As String
        For Each dirName In Mem.MemoDirNamesSorted
            dirName += " (" + ADM.GetMemoDir(dirName).DirMemos.Count.ToString + ")"
            Copy2FldrMenu.MenuItems.Add(dirName, New System.EventHandler(AddressOf Copy2FldrMenu_Click))
        Next dirName
        ' When there are no folders, a placeholder item is added with no click handler, so
        ' choosing it does nothing.
        If Copy2FldrMenu.MenuItems.Count = 0 Then
            Copy2FldrMenu.MenuItems.Add("No Memo Data folders Now")
        End If
    End Sub
    ''' <summary>
    ''' Copies the Memo on display into another folder. The source folder is read before
    ''' copyDisplayedMemo runs, and when it is blank no Memo is on display, so nothing is added.
    ''' </summary>
    Private Sub Copy2FldrMenu_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim targDirName As String
        targDirName = CType(sender, MenuItem).Text
        ' Removes the " (count)" suffix that the popup appended, leaving the folder name.
        targDirName = FragPriorRev(targDirName, "(")
        Dim memMsg As String
        Dim sourceDirName As String = ADM.cDM.Dir
        copyDisplayedMemo(ADM.CopyMoveMemo)
        If sourceDirName <> "" Then
            ' The target folder must be set before the uniqueness check, because that check is
            ' made against the Memo's own Dir.
            ADM.CopyMoveMemo.Dir = targDirName
            If Not ADM.IsUniqueInFolder(ADM.CopyMoveMemo) Then
                MessageBox.Show("A Memo with the same question-images-audio combination " + vbCrLf + _
                " already exists in the """ & targDirName & """ Memo Data folder. ", " Cannot Place Memo ", MessageBoxButtons.OK, _
                MessageBoxIcon.Warning, MessageBoxDefaultButton.Button1, MessageBoxOptions.DefaultDesktopOnly)
                Return
            End If
            ' -1 is the location and False is the edit flag, so this is an add. CheckAdd's
            ' returned text is shown to the user as the result.
            memMsg = ADM.CheckAdd(ADM.CopyMoveMemo, -1, targDirName, False)
            MessageBox.Show(memMsg, " Adding Memo to " & targDirName, MessageBoxButtons.OK, _
            MessageBoxIcon.Information, MessageBoxDefaultButton.Button1, MessageBoxOptions.DefaultDesktopOnly)
        End If
        ' Returns focus to the main form after the desktop-level message boxes.
        Activate()
    End Sub
    ''' <summary>
    ''' Counts the Memo as newly learned. The review date is set before updateDataFiles, so the new
    ''' date is what gets written for the current folder.
    ''' </summary>
    Private Sub NewlyLearnedMenu_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles NewlyLearnedMenu.Click
        Mem.NewMemosCount += 1
        Mem.setReviewDate(ADM.cDM, False, False)
        Mem.updateDataFiles(ADM.cDM.Dir)
        SetStatusAfterModAddDelMemo()
        showHideBtnLearnThisMemo()
    End Sub

    Private Sub SkippedMenu_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles SkippedMenu.Click
        ' Calls the same review-date update as NewlyLearnedMenu_Click but with the first flag
        ' True, and does not change NewMemosCount.
        Mem.setReviewDate(ADM.cDM, True, False)
        Mem.updateDataFiles(ADM.cDM.Dir)
        SetStatusAfterModAddDelMemo()
        showHideBtnLearnThisMemo()
    End Sub

    Private Sub cmImageSave_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ImageMenuSave.Click, cmImageSave.Click
        Dim osfd As New SaveFileDialog
        With osfd
            ' Proposes the current image's file name, with no path, as the save name.
            .FileName = FragAftRev(CurrDisplayImagePath(), "\")
            .InitialDirectory = Settings.MemoDirsFldrPath + ADM.cDM.Dir + "\Memo Images"
            .Title = " Save Image File"
            ' sE is the extension with its dot, e.g. ".png". The filter then offers only that
            ' format: "Current Image Format (.png)|*.png".
            Dim sE As String = "." & FragAftRev(.FileName, ".")
            .Filter = "Current Image Format (" & sE & ")|*" & sE
            .RestoreDirectory = True
            .CheckFileExists = False
            .CheckPathExists = True
            .OverwritePrompt = True
            .ValidateNames = True
            If .ShowDialog() = DialogResult.OK Then
                ' The image is first copied to a buffer file. If the user saves over the displayed
                ' file itself, that file can then be deleted and replaced from the buffer without
                ' losing its content.
                Dim bufferFileName As String = Settings.MemoDirsFldrPath + ADM.cDM.Dir + "\Memo Images\temp.image." & sE
                File.Copy(CurrDisplayImagePath(), bufferFileName)
                If File.Exists(.FileName) Then
                    File.Delete(.FileName)
                End If
                File.Copy(bufferFileName, .FileName)
                File.Delete(bufferFileName)
            End If
        End With
        ' Like the other image menu actions, this leaves the Memo picture showing and hides the
        ' show-again button.
        Me.btnShowImageAgain.Visible = False
        Me.MemoPic.Visible = True
    End Sub

    Private Sub cmImageHide_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ImageMenuHide.Click, cmImageHide.Click
        hideMemoImage()
    End Sub

    Private Sub cmImageCopy_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ImageMenuCopy.Click, cmImageCopy.Click
        Dim dataO As New DataObject
        ' GetImage loads the displayed image. With True, the clipboard keeps the data after the
        ' program exits.
        Clipboard.SetDataObject(GetImage(CurrDisplayImagePath), True)
        Me.btnShowImageAgain.Visible = False
        Me.MemoPic.Visible = True
    End Sub

    ''' <summary>
    ''' Sets the size item's label each time the menu opens, e.g. "(640 x 480 pixels)". GetImage is
    ''' called once for the width and once for the height.
    ''' </summary>
    Private Sub cmImage_Popup(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmImage.Popup
        Dim pathname As String = CurrDisplayImagePath()
        Me.cmImageSize.Text = "("
        Me.cmImageSize.Text() += GetImage(pathname).Width.ToString
        Me.cmImageSize.Text() += " x "
        Me.cmImageSize.Text() += GetImage(pathname).Height.ToString
        Me.cmImageSize.Text() += " pixels)"
    End Sub

    Private Sub cmImageShow_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ImageMenuShow.Click, cmImageShow.Click
        ' The frame height is the form's height minus its client height, scaled to 60%. For
        ' example, 500 - 460 = 40 becomes 24. The frame width is used in full.
        Dim bDiff As Integer = Me.Height - Me.ClientSize.Height
        bDiff = CInt(bDiff * 0.6)
        Dim canvasWidth As Integer = Me.Width - Me.ClientSize.Width
        Me.btnShowImageAgain.Visible = False
        Me.MemoPic.Visible = True
        Dim showIt As New ShowImage
        With showIt
            .Text = " " & CurrDisplayImagePath()
            .ImageBox.Image = GetImage(CurrDisplayImagePath())
            ' The picture box is sized to the image's own pixels, and the window is that size plus
            ' the frame allowance.
            .ImageBox.Width = .ImageBox.Image.Width
            .ImageBox.Height = .ImageBox.Image.Height
            .Width = .ImageBox.Width + canvasWidth
            .Height = .ImageBox.Height + bDiff
            Dim workingRectangle As Rectangle = System.Windows.Forms.Screen.PrimaryScreen.WorkingArea
            ' If either dimension is larger than the primary screen's working area, the window
            ' opens maximized instead.
            If workingRectangle.Height < .Height OrElse workingRectangle.Width < .Width Then
                .WindowState = FormWindowState.Maximized
            Else
                .WindowState = FormWindowState.Normal
            End If
            .Show()
        End With
    End Sub

    Private Sub cmImageSize_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmImageSize.Click
        Me.btnShowImageAgain.Visible = False
        Me.MemoPic.Visible = True
    End Sub

    Private Sub cmImageOpen_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ImageMenuOpenWith.Click, cmImageOpen.Click
        Me.ShowOpenWithDialog(CurrDisplayImagePath)
        Me.btnShowImageAgain.Visible = False
        Me.MemoPic.Visible = True
    End Sub

    ''' <summary>
    ''' Switches the form from showing Memos to the editor for both add and edit. The pEditMode
    ''' value set here later decides the box colors in makeEditMemoBoxesSmoke.
    ''' </summary>
    Private Sub setUp4Edit(ByVal pIsEditMode As Boolean)
        isEditMode = pIsEditMode
        hideBtns()
        ' Removes the prompt phrases added to the Memo text while showing Memos, so only the Memo
        ' content stays above the editor.
        MIText.Text = Replace(MIText.Text, " Ready for the answer?", "")
        MIText.Text = Replace(MIText.Text, " Ready to see the Answer?", "")
        MIText.Text = Replace(MIText.Text, " Ready for the next?", "")
        MIText.Text = Replace(MIText.Text, " Next?", "")
        MIText.Visible = True
        Me.SearchPanel.Visible = False
        Me.boxAnswer.Visible = False
        MenuBoxReady()
        MenuPanel.Visible = False
        hideMemoPanel()
        showRTBE()
    End Sub

    Private Sub AddMemoMenu_Popup(ByVal sender As Object, ByVal e As System.EventArgs) Handles AddMemoMenu.Popup
        addText2AddMemosMenus()
    End Sub
    ''' <summary>
    ''' Builds the menu the same way as Copy2FldrMenu_Popup, with "name (count)" labels and a
    ''' placeholder when there are no folders.
    ''' </summary>
    Private Sub addText2AddMemosMenus()
        AddMemoMenu.MenuItems.Clear()
        Dim dirName As String
        For Each dirName In Mem.MemoDirNamesSorted
            dirName += " (" + ADM.GetMemoDir(dirName).DirMemos.Count.ToString + ")"
            AddMemoMenu.MenuItems.Add(dirName, New System.EventHandler(AddressOf AddMemoMenu_Click))
        Next dirName
        If AddMemoMenu.MenuItems.Count = 0 Then
            AddMemoMenu.MenuItems.Add("No Memo Data folders Now")
        End If
    End Sub
    Private Sub AddMemoMenu_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim targDirName As String
        targDirName = CType(sender, MenuItem).Text
        ' The placeholder has this handler too, so it is checked for here and ignored.
        If targDirName = "No Memo Data folders Now" Then
            Return
        End If
        targDirName = FragPriorRev(targDirName, "(")
        ' Starts from an empty EditMemo in the chosen folder. Mem.cEditD is the folder the browse
        ' dialogs open in and the one passed to CheckAdd on save.
        ADM.EditMemo.Clear()
        ADM.EditMemo.Dir = targDirName
        'Activating the Add Memo window is similar to opening it for Edit.
        Mem.cEditD = targDirName
        '- call routine that prepares and displays memo edit window
        setUp4Edit(False)
        Me.RTBE.Quest.Text = QuestionDefaultText
        Me.RTBE.Notes.Text = NotesDefaultText
        Me.ComboBoxQuestions.Text = "  Cut & Paste Symbols, etc."
        Me.RTBE.Ans.Text = AnswerDefaultText
        Me.RTBE.Template.Text = TemplateDefaultText
        Me.TextBoxIQ.Text = ImageQuestDefaultTxt
        Me.TextBoxIA.Text = ImageAnsDefaultTxt
        Me.TextBoxCQ.Text = AudioQuestDefaultTxt
        Me.TextBoxCA.Text = AudioAnsDefaultTxt
        Me.LblNewMemo.Text = _
            "Click ""SAVE"" after you have completed all elements of a new Memo you want to save."
        Me.boxPosition.Text = ""
        Me.btnCopy.Visible = False
        ' Paste is offered only when an earlier Copy left a Memo with a question.
        If ADM.CopyPasteMemo.Question = "" Then
            Me.btnPaste.Visible = False
        Else
            Me.btnPaste.Visible = True
        End If
        Me.Text = GetAddMemoHdr(targDirName)
        If ADM.cDM.IsBlank = False Then
            ' If the Memo last on display is in this folder, its position is entered as a 1-based
            ' number, e.g. index 4 becomes "5". Setting boxPosition fires BoxPosition_TextChanged,
            ' which checks RadioPosition.
            Dim pos As Integer = ADM.GetMemoDirPosition(ADM.cDM)
            'last selected Memo is in the same folder we are entering
            If pos > -1 AndAlso targDirName = ADM.cDM.Dir Then
                Me.boxPosition.Text = (pos + 1).ToString
            End If
        End If
        ' Set after the position is filled in, so a new Memo goes at the end by default even when
        ' a position is shown.
        Me.RadioEnd.Checked = True
        makeEditMemoBoxesSmoke()
    End Sub

    ''' <summary>
    ''' The memo count comes from ADM.GetDirMemoCount. Names longer than 46 characters are cut to 41
    ''' and followed by " . . .". Example: a 50-character name gives  Adding new Memo to "&lt;first
    ''' 41 chars&gt; . . ." (12 Memos).
    ''' </summary>
    Private Function GetAddMemoHdr(ByVal fDirName As String) As String
        Dim memoCt As String
        memoCt = ADM.GetDirMemoCount(fDirName).ToString & " Memos)"
        If fDirName.Length > 46 Then
            fDirName = fDirName.Substring(0, 41)
            Return " Adding new Memo to """ + fDirName + " . . .""" + " (" + memoCt
        End If
        Return " Adding new Memo to """ + fDirName + """" + " (" + memoCt
    End Function

    ''' <summary>
    ''' retval starts with the closing quote and gives a 1-based position, e.g. index 2 of 10
    ''' becomes "(3 of 10)". Names longer than 36 characters are cut to 31 and followed by " . . .",
    ''' with the quote placed after the dots.
    ''' </summary>
    Private Function GetEditMemoHdr(ByVal fDirName As String) As String
        Dim retval As String
        retval = """ (" + (ADM.GetMemoDirPosition(ADM.cDM) + 1).ToString + " of " + _
        ADM.GetDirMemoCount(fDirName).ToString + ")"
        If fDirName.Length > 36 Then
            fDirName = fDirName.Substring(0, 31)
            Return " Edit/Move Memo in """ + fDirName + " . . ." + retval
        End If
        Return " Edit/Move Memo in """ + fDirName + retval
    End Function

    Private Sub BtnSaveMemo_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSaveMemo.Click
        ' Location rules: 0 means the beginning, 9999 the end, and a typed position is turned from
        ' 1-based to 0-based. BoxPosition_TextChanged checks RadioEnd when the box is emptied, so
        ' RadioPosition goes with a non-empty, validated value.
        Dim loc As Integer = 0
        If Me.RadioBegin.Checked Then loc = 0
        If Me.RadioEnd.Checked Then loc = 9999
        If Me.RadioPosition.Checked Then loc = CInt(boxPosition.Text) - 1
        Dim isEdit As Boolean = False
        ' Edit or add mode is told from the window title that GetEditMemoHdr or GetAddMemoHdr set.
        ' Changing those titles changes how the save behaves.
        If Me.Text Like "*Edit/Move*" Then isEdit = True
        ADM.EditMemo.Notes = Me.RTBE.Notes.Text
        ADM.EditMemo.Question = Me.RTBE.Quest.Text
        ADM.EditMemo.QuestionRTF = Me.RTBE.Quest.Rtf
        ADM.EditMemo.Answer = Me.RTBE.Ans.Text
        ADM.EditMemo.AnswerRTF = Me.RTBE.Ans.Rtf
        ADM.EditMemo.AnsTemplate = Me.RTBE.Template.Text
        ADM.EditMemo.ImageQ = Me.TextBoxIQ.Text
        ADM.EditMemo.ImageA = Me.TextBoxIA.Text
        ADM.EditMemo.ClipQ = Me.TextBoxCQ.Text
        ADM.EditMemo.ClipA = Me.TextBoxCA.Text
        ' CheckAdd's returned message is shown in the editor's label.
        Me.LblNewMemo.Text = ADM.CheckAdd(ADM.EditMemo, loc, Mem.cEditD, isEdit)
        'which window is it?
        If Not Me.Text Like "*Edit/Move*" Then Me.Text = GetAddMemoHdr(Mem.cEditD)
    End Sub

    ''' <summary>
    ''' Keeps the editor's current contents in ADM.CopyPasteMemo for a later paste into another
    ''' folder, then closes the editor.
    ''' </summary>
    Private Sub btnCopy_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCopy.Click
        Me.btnPaste.Visible = True
        Me.Refresh()
        ' Assigning EditMemo first carries its folder and media path fields over. The lines that
        ' follow overwrite the text fields with what is in the editor.
        ADM.CopyPasteMemo = ADM.EditMemo 'first copy dir info, etc.
        ADM.CopyPasteMemo.Notes = Me.RTBE.Notes.Text
        ADM.CopyPasteMemo.Question = Me.RTBE.Quest.Text
        ADM.CopyPasteMemo.QuestionRTF = Me.RTBE.Quest.Rtf
        ADM.CopyPasteMemo.AnswerRTF = Me.RTBE.Ans.Rtf
        ADM.CopyPasteMemo.AnsTemplate = Me.RTBE.Template.Text
        ADM.CopyPasteMemo.ImageQ = Me.TextBoxIQ.Text
        ADM.CopyPasteMemo.ImageA = Me.TextBoxIA.Text
        ADM.CopyPasteMemo.ClipQ = Me.TextBoxCQ.Text
        ADM.CopyPasteMemo.ClipA = Me.TextBoxCA.Text
        MessageBox.Show("To put this Memo into another folder, select " & vbNewLine & _
        "Tools ""Add New Memo"" above, choose a folder, " & vbNewLine & _
        """PASTE,"" make any changes, and ""SAVE.""", " Memo Copied ", _
        MessageBoxButtons.OK, MessageBoxIcon.Information, _
        MessageBoxDefaultButton.Button1, MessageBoxOptions.DefaultDesktopOnly)
        NewMemoClose()
        Activate()
    End Sub

    ''' <summary>
    ''' TargetMemo is ByRef, so the assignment from ADM.cDM reaches the caller's variable. Full
    ''' paths are built only for names longer than four characters, which skips empty names. For
    ''' example, "a.jpg" becomes MemoDirsFldrPath + Dir + "\Memo Images\a.jpg", so MemoDirsFldrPath
    ''' is expected to end with a separator.
    ''' </summary>
    Private Sub copyDisplayedMemo(ByRef TargetMemo As Memo)
        TargetMemo.Clear()
        TargetMemo = ADM.cDM
        If TargetMemo.ImageQ.Length > 4 Then _
            TargetMemo.ImageQpath = Settings.MemoDirsFldrPath + TargetMemo.Dir + "\Memo Images\" + TargetMemo.ImageQ
        If TargetMemo.ImageA.Length > 4 Then _
            TargetMemo.ImageApath = Settings.MemoDirsFldrPath + TargetMemo.Dir + "\Memo Images\" + TargetMemo.ImageA
        If TargetMemo.ClipQ.Length > 4 Then _
            TargetMemo.ClipQpath = Settings.MemoDirsFldrPath + TargetMemo.Dir + "\Memo Clips\" + TargetMemo.ClipQ
        If TargetMemo.ClipA.Length > 4 Then _
            TargetMemo.ClipApath = Settings.MemoDirsFldrPath + TargetMemo.Dir + "\Memo Clips\" + TargetMemo.ClipA
    End Sub

    Private Sub btnPaste_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnPaste.Click
        ' Does nothing unless a Memo with a question was copied.
        If ADM.CopyPasteMemo.Question = Nothing OrElse ADM.CopyPasteMemo.Question = "" Then Return
        Me.RTBE.Notes.Text = ADM.CopyPasteMemo.Notes
        ' The question and answer are pasted as RTF, so their formatting is restored.
        Me.RTBE.Quest.Rtf = ADM.CopyPasteMemo.QuestionRTF
        Me.RTBE.Ans.Rtf = ADM.CopyPasteMemo.AnswerRTF
        Me.RTBE.Template.Text = ADM.CopyPasteMemo.AnsTemplate
        Me.TextBoxIQ.Text = ADM.CopyPasteMemo.ImageQ
        Me.TextBoxIA.Text = ADM.CopyPasteMemo.ImageA
        Me.TextBoxCQ.Text = ADM.CopyPasteMemo.ClipQ
        Me.TextBoxCA.Text = ADM.CopyPasteMemo.ClipA
        ' EditMemo now takes the copied media paths as well. The folder used on save still comes
        ' from Mem.cEditD.
        ADM.EditMemo = ADM.CopyPasteMemo
    End Sub

    Private Sub BtnNewMemoClose_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnNewMemoClose.Click
        NewMemoClose()
    End Sub

    ''' <summary>
    ''' Shared by the Close button and by btnCopy_Click. It hides the editor and refreshes the
    ''' status and the main form.
    ''' </summary>
    Private Sub NewMemoClose()
        InitializeTimerCursor()
        hideRTBE()
        Me.SetStatusAfterModAddDelMemo()
        GWB_refresh("yes")
    End Sub

    Private Sub btnBrowse2IQ_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnBrowse2IQ.Click
        ' A previous choice inside the Memo folders is cleared so the dialog opens in this
        ' folder's "Memo Images" and not at the last file picked.
        If Me.OpenFileDialog1.FileName Like Settings.MemoDirsFldrPath & "*" Then Me.OpenFileDialog1.FileName = ""
        Dim startDir As String = Settings.MemoDirsFldrPath & Mem.cEditD & "\Memo Images"
        Me.OpenFileDialog1.InitialDirectory = startDir
        Me.OpenFileDialog1.Filter = _
           "All Image Formats|*.bmp;*.gif;*.ico;*.jpg;*.png;*.tif;*.wmf|" & _
           "Bitmap (.bmp)|*.bmp|" & _
           "CompuServe (.gif)|*.gif|" & _
           "Icon (.ico)|*.ico|" & _
           "JPEG (.jpg, .jpeg)|*.jpg;*.jpeg|" & _
           "PNG (.png)|*.png|" & _
           "TIFF (.tif)|*.tif|" & _
           "Windows Media File (.wmf)|*.wmf"
        Me.OpenFileDialog1.Title = "Get Image to Show with Question"
        If Me.OpenFileDialog1.ShowDialog(Me) = DialogResult.OK Then
            ' The chosen file is opened and closed at once. The full path goes to EditMemo, and
            ' the box shows only the file name after any "/" is turned into "\".
            myStream = Me.OpenFileDialog1.OpenFile()
            ADM.EditMemo.ImageQpath = Me.OpenFileDialog1.FileName
            Me.TextBoxIQ.Text = FragAftRev(Replace(Me.OpenFileDialog1.FileName, "/", "\"), "\")
            myStream.Close()
        End If
        Me.Activate()
    End Sub

    Private Sub btnBrowse2IA_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnBrowse2IA.Click
        ' Works the same as btnBrowse2IQ_Click but fills the answer image.
        If Me.OpenFileDialog1.FileName Like Settings.MemoDirsFldrPath & "*" Then Me.OpenFileDialog1.FileName = ""
        Dim startDir As String = Settings.MemoDirsFldrPath & Mem.cEditD & "\Memo Images"
        Me.OpenFileDialog1.InitialDirectory = startDir
        Me.OpenFileDialog1.Filter = "All Image Formats|*.bmp;*.gif;*.ico;*.jpg;*.png;*.tif;*.wmf|" & _
           "Bitmap (.bmp)|*.bmp|" & _
           "CompuServe (.gif)|*.gif|" & _
           "Icon (.ico)|*.ico|" & _
           "JPEG (.jpg, .jpeg)|*.jpg;*.jpeg|" & _
           "PNG (.png)|*.png|" & _
           "TIFF (.tif)|*.tif|" & _
           "Windows Media File (.wmf)|*.wmf"
        Me.OpenFileDialog1.Title = "Get Image to Show with Answer"
        If Me.OpenFileDialog1.ShowDialog(Me) = DialogResult.OK Then
            myStream = Me.OpenFileDialog1.OpenFile()
            ADM.EditMemo.ImageApath = Me.OpenFileDialog1.FileName
            Me.TextBoxIA.Text = FragAftRev(Replace(Me.OpenFileDialog1.FileName, "/", "\"), "\")
            myStream.Close()
        End If
        Me.Activate()
    End Sub

    Private Sub btnBrowse2AudioQ_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnBrowse2AudioQ.Click
        ' Works the same as the image browse handlers but starts in "Memo Clips" and filters for
        ' audio formats, filling the question clip.
        If Me.OpenFileDialog1.FileName Like Settings.MemoDirsFldrPath & "*" Then Me.OpenFileDialog1.FileName = ""
        Dim startDir As String = Settings.MemoDirsFldrPath & Mem.cEditD & "\Memo Clips"
        Me.OpenFileDialog1.InitialDirectory = startDir
        Me.OpenFileDialog1.Filter = "All Audio Formats|*.mp3;*.wav;*.wma|" & _
           "MPEG3 (.mp3)|*.mp3|" & _
           "WAV (.wav)|*.wav|" & _
           "Windows Media Audio (.wma)|*.wma"
        Me.OpenFileDialog1.Title = "Get Audio Clip to play with Question"
        If Me.OpenFileDialog1.ShowDialog(Me) = DialogResult.OK Then
            myStream = Me.OpenFileDialog1.OpenFile()
            ADM.EditMemo.ClipQpath = Me.OpenFileDialog1.FileName
            Me.TextBoxCQ.Text = FragAftRev(Replace(Me.OpenFileDialog1.FileName, "/", "\"), "\")
            myStream.Close()
        End If
        Me.Activate()
    End Sub

    Private Sub btnBrowse2AudioA_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnBrowse2AudioA.Click
        ' Fills the answer clip, in the same way as btnBrowse2AudioQ_Click.
        If Me.OpenFileDialog1.FileName Like Settings.MemoDirsFldrPath & "*" Then Me.OpenFileDialog1.FileName = ""
        Dim startDir As String = Settings.MemoDirsFldrPath & Mem.cEditD & "\Memo Clips"
        Me.OpenFileDialog1.InitialDirectory = startDir
        Me.OpenFileDialog1.Filter = "All Audio Formats|*.mp3;*.wav;*.wma|" & _
           "MPEG3 (.mp3)|*.mp3|" & _
           "WAV (.wav)|*.wav|" & _
           "Windows Media Audio (.wma)|*.wma"
        Me.OpenFileDialog1.Title = "Get Audio Clip to play with Answer"
        If Me.OpenFileDialog1.ShowDialog(Me) = DialogResult.OK Then
            myStream = Me.OpenFileDialog1.OpenFile()
            ADM.EditMemo.ClipApath = Me.OpenFileDialog1.FileName
            Me.TextBoxCA.Text = FragAftRev(Replace(Me.OpenFileDialog1.FileName, "/", "\"), "\")
            myStream.Close()
        End If
        Me.Activate()
    End Sub

    ''' <summary>
    ''' Clears both the displayed file name and the stored full path, so neither brings the removed
    ''' media back on save.
    ''' </summary>
    Private Sub btnClearIQ_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnClearIQ.Click
        Me.TextBoxIQ.Text = ""
        ADM.EditMemo.ImageQpath = ""
    End Sub

    Private Sub btnClearIA_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnClearIA.Click
        Me.TextBoxIA.Text = ""
        ADM.EditMemo.ImageApath = ""
    End Sub

    Private Sub btnClearCQ_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnClearCQ.Click
        Me.TextBoxCQ.Text = ""
        ADM.EditMemo.ClipQpath = ""
    End Sub

    Private Sub btnClearCA_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnClearCA.Click
        Me.TextBoxCA.Text = ""
        ADM.EditMemo.ClipApath = ""
    End Sub

    ''' <summary>
    ''' Edit mode uses the RGB color 237,237,237 and add mode uses Khaki. The color is also stored
    ''' in RichTextEdit.BoxBackColor, which the LostFocus handlers restore.
    ''' </summary>
    Private Sub makeEditMemoBoxesSmoke()
        Dim useColor As Color = ColorTranslator.FromHtml("237,237,237")
        If Not isEditMode Then
            useColor = Color.Khaki
        End If
        Me.RTBE.Quest.BackColor = useColor
        Me.RTBE.Notes.BackColor = useColor
        Me.ComboBoxQuestions.BackColor = useColor
        Me.boxPosition.BackColor = useColor
        Me.RTBE.Ans.BackColor = useColor
        Me.RTBE.Template.BackColor = useColor
        RichTextEdit.BoxBackColor = useColor
        Me.TextBoxIQ.BackColor = useColor
        Me.TextBoxIA.BackColor = useColor
        Me.TextBoxCQ.BackColor = useColor
        Me.TextBoxCA.BackColor = useColor
    End Sub

    Private Sub BoxPosition_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles boxPosition.TextChanged
        If boxPosition.Text = "" Then
            RadioEnd.Checked = True
        Else
            RadioPosition.Checked = True
            ' Rejects non-numbers, negatives, values above Integer.MaxValue, and decimals with a
            ' nonzero digit after a dot. For example, "3.5" is rejected and reset to "1", while
            ' "3.0" is accepted.
            If Not IsNumeric(boxPosition.Text) OrElse _
            boxPosition.Text Like "*.[123456789]*" OrElse _
            CDbl(boxPosition.Text) < 0 OrElse CDbl(boxPosition.Text) > Integer.MaxValue Then
                boxPosition.Text = "1"
                MessageBox.Show("Only integers 0 to 9999 are allowed" & vbNewLine & _
                "as locations for Memo positions.", " Invalid Number Entry ", _
                MessageBoxButtons.OK, MessageBoxIcon.Error, _
                MessageBoxDefaultButton.Button1, MessageBoxOptions.DefaultDesktopOnly)
            End If
        End If
    End Sub

    Private Sub BoxPosition_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles boxPosition.GotFocus
        boxPosition.BackColor = Color.White
        ' The field still turns white on focus. The tooltip is added only when
        ' Settings.ViewToolTips is on.
        If Settings.ViewToolTips = False Then Return
        ToolTip1.SetToolTip(boxPosition, "Enter the location" + _
        vbNewLine + "to place this Memo.")
    End Sub

    Private Sub boxPosition_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles boxPosition.LostFocus
        boxPosition.BackColor = RichTextEdit.BoxBackColor
    End Sub

    Private Sub ComboBoxQuestions_DropDown(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboBoxQuestions.DropDown
        ComboBoxQuestions.BackColor = Color.White
    End Sub

    ''' <summary>
    ''' The focus handlers below turn a box white while it is in use and return it to
    ''' RichTextEdit.BoxBackColor when it loses focus.
    ''' </summary>
    Private Sub TextBoxIQ_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBoxIQ.GotFocus
        TextBoxIQ.BackColor = Color.White
    End Sub

    Private Sub TextBoxIA_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBoxIA.GotFocus
        TextBoxIA.BackColor = Color.White
    End Sub

    Private Sub TextBoxCQ_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBoxCQ.GotFocus
        TextBoxCQ.BackColor = Color.White
    End Sub

    ''' <summary>
    ''' Despite its name, this handler is wired to GotFocus.
    ''' </summary>
    Private Sub TextBoxCA_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBoxCA.GotFocus
        TextBoxCA.BackColor = Color.White
    End Sub

    Private Sub TextBoxIQ_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBoxIQ.LostFocus
        TextBoxIQ.BackColor = RichTextEdit.BoxBackColor
    End Sub

    Private Sub TextBoxIA_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBoxIA.LostFocus
        TextBoxIA.BackColor = RichTextEdit.BoxBackColor
    End Sub

    Private Sub TextBoxCQ_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBoxCQ.LostFocus
        TextBoxCQ.BackColor = RichTextEdit.BoxBackColor
    End Sub

End Class
