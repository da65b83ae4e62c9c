' Drives the memo display form: hover and focus visuals for its buttons, tooltips, the memo and
' editor panels, a gradient background, and rich-text rendering of a memo's question and answer.
' Each enter handler swaps a button to its highlight image, and the matching leave handler
' restores the idle image that loadBtnBkgImages first sets. The main path is showQuestion: it
' records the memo as current, optionally swaps question and answer, writes the question into
' MemoBox, then loads the question image and clip from the memo's folder. Load failures do not
' stop display; their messages are appended to the shared ErrorBox_Text. Option Compare Text makes
' this file's string comparisons case-insensitive and treats an empty string as equal to Nothing.
Option Compare Text

Imports System.Drawing.Drawing2D

Partial Public Class GWB
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Full path of the image last loaded into MemoPic; showQuestion sets it only after a
    ''' successful load, so a failed load leaves the earlier path in place.
    ''' </summary>
    Public Shared MemoPicOrigImagePath As String
    ''' <summary>
    ''' Shared accumulator of user-facing error messages; each entry ends with two line breaks, and
    ''' nothing in this code clears it.
    ''' </summary>
    Public Shared ErrorBox_Text As String
    ''' <summary>
    ''' When True, showQuestion displays the memo returned by SwappedQnA instead of the one it was
    ''' given.
    ''' </summary>
    Public Shared QAreversed As Boolean

#Region " MOUSE EVENTS FOR BUTTONS "

    ''' <summary>
    ''' Restores the idle images (index 4 in both lists); it also handles LostFocus, so tabbing away
    ''' resets the look as leaving with the mouse does.
    ''' </summary>
    Private Sub btnClearCQ_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnClearCQ.LostFocus, btnClearCQ.MouseLeave
        ' mouse leave
        btnClearCQ.Image = ImageList56x16.Images(4)
        btnClearCQ.BackgroundImage = ImageList158x16.Images(4)
    End Sub

    ''' <summary>
    ''' The highlight images are set before the ViewToolTips check, so the hover look changes even
    ''' when tooltips are off; only the tooltip text depends on the setting.
    ''' </summary>
    Private Sub btnClearCA_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnClearCA.GotFocus, btnClearCA.MouseEnter
        btnClearCA.Image = ImageList56x16.Images(5)
        btnClearCA.BackgroundImage = ImageList158x16.Images(5)
        If Not Settings.ViewToolTips Then Exit Sub
        ToolTip1.SetToolTip(btnClearCA, "Remove the audio name and file" & ControlChars.CrLf & "path (not shown) in this text box.")
    End Sub

    Private Sub btnClearCA_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnClearCA.LostFocus, btnClearCA.MouseLeave
        btnClearCA.Image = ImageList56x16.Images(4)
        btnClearCA.BackgroundImage = ImageList158x16.Images(4)
    End Sub

    ''' <summary>
    ''' This button uses the 25x16 list, index 3 when highlighted and 2 when idle; btnNext uses 1
    ''' and 0 in the same list.
    ''' </summary>
    Private Sub btnPrevious_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnPrevious.GotFocus, btnPrevious.MouseEnter
        btnPrevious.Image = ImageList25x16.Images(3)
        btnPrevious.BackgroundImage = ImageList158x16.Images(5)
        If Not Settings.ViewToolTips Then Exit Sub
        ToolTip1.SetToolTip(btnPrevious, "Go to the previous" & ControlChars.CrLf & "Memo in this list.")
    End Sub

    Private Sub btnPrevious_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnPrevious.LostFocus, btnPrevious.MouseLeave
        btnPrevious.Image = ImageList25x16.Images(2)
        btnPrevious.BackgroundImage = ImageList158x16.Images(4)
    End Sub

    Private Sub btnNext_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnNext.GotFocus, btnNext.MouseEnter
        btnNext.Image = ImageList25x16.Images(1)
        btnNext.BackgroundImage = ImageList158x16.Images(5)
        If Not Settings.ViewToolTips Then Exit Sub
        ToolTip1.SetToolTip(btnNext, "Go to next Memo" & ControlChars.CrLf & "in this list.")
    End Sub

    Private Sub btnNext_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnNext.LostFocus, btnNext.MouseLeave
        btnNext.Image = ImageList25x16.Images(0)
        btnNext.BackgroundImage = ImageList158x16.Images(4)
    End Sub

    ''' <summary>
    ''' Copy uses 56x16 indexes 3 (highlight) and 2 (idle); Paste below uses 1 and 0, and the clear
    ''' buttons use 5 and 4.
    ''' </summary>
    Private Sub btnCopy_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCopy.GotFocus, btnCopy.MouseEnter
        btnCopy.Image = ImageList56x16.Images(3)
        btnCopy.BackgroundImage = ImageList158x16.Images(5)
        If Not Settings.ViewToolTips Then Exit Sub
        ToolTip1.SetToolTip(btnCopy, "To copy this Memo into another folder," & ControlChars.CrLf & _
            "click here, open another folder with" & ControlChars.CrLf & _
            """Add New Memo"" and then click ""PASTE.""")
    End Sub

    Private Sub btnCopy_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCopy.LostFocus, btnCopy.MouseLeave
        btnCopy.Image = ImageList56x16.Images(2)
        btnCopy.BackgroundImage = ImageList158x16.Images(4)
    End Sub

    Private Sub btnPaste_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnPaste.GotFocus, btnPaste.MouseEnter
        btnPaste.Image = ImageList56x16.Images(1)
        btnPaste.BackgroundImage = ImageList158x16.Images(5)
        If Not Settings.ViewToolTips Then Exit Sub
        ToolTip1.SetToolTip(btnPaste, "Click to paste a Memo previously copied" & ControlChars.CrLf & _
            "with this form, then click SAVE to finish.")
    End Sub

    Private Sub btnPaste_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnPaste.LostFocus, btnPaste.MouseLeave
        btnPaste.Image = ImageList56x16.Images(0)
        btnPaste.BackgroundImage = ImageList158x16.Images(4)
    End Sub

    ''' <summary>
    ''' The search button shows no tooltip; only its images swap, 68x16 index 3 on enter and 2 on
    ''' leave.
    ''' </summary>
    Private Sub btnSearch_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSearch.GotFocus, btnSearch.MouseEnter
        btnSearch.Image = ImageList68x16.Images(3)
        btnSearch.BackgroundImage = ImageList158x16.Images(5)
    End Sub

    Private Sub btnSearch_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSearch.LostFocus, btnSearch.MouseLeave
        btnSearch.Image = ImageList68x16.Images(2)
        btnSearch.BackgroundImage = ImageList158x16.Images(4)
    End Sub

    Private Sub TextBoxSearch_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBoxSearch.KeyPress
        ' Nothing in the key handler sets this background back to index 4; loadBtnBkgImages is the
        ' only code here that does.
        TextBoxSearch.BackgroundImage = ImageList158x16.Images(5)
        ' Enter arrives as a carriage-return KeyChar. Only that key starts a search, while every
        ' key sets the highlight background. Handled keeps the Enter out of the box.
        If e.KeyChar <> Microsoft.VisualBasic.ChrW(Keys.Return) Then Exit Sub
        e.Handled = True
        initiateSearch()
    End Sub

    ''' <summary>
    ''' Selecting all text means the next keystroke replaces the previous entry. The tooltip wording
    ''' depends on whether the status is chat.
    ''' </summary>
    Private Sub TextBoxSearch_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBoxSearch.GotFocus
        TextBoxSearch.SelectAll()
        If Not Settings.ViewToolTips Then Exit Sub
        If Status.Now = Status.s.Chat Then
            ToolTip1.SetToolTip(TextBoxSearch, "Type chat input here, " & ControlChars.CrLf & "then press Enter key.")
        Else
            ToolTip1.SetToolTip(TextBoxSearch, "I will show Memos in order" & ControlChars.CrLf & "of best fit to all terms.")
        End If
    End Sub

    Private Sub TextBoxSearch_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBoxSearch.MouseEnter
        ' The condition itself calls Focus, so moving the mouse over the box requests focus. A
        ' second call happens only when the first returns False. Gaining focus then runs the
        ' GotFocus handler.
        If Not TextBoxSearch.Focus Then TextBoxSearch.Focus()
    End Sub

#End Region

#Region " CLOSING MENU ITEMS "


    ''' <summary>
    ''' Sets the fixed tooltips for every editor and navigation control in one pass and does nothing
    ''' when tooltips are turned off. The chat-mode wording for the search box differs from the
    ''' wording set in TextBoxSearch_GotFocus.
    ''' </summary>
    Private Sub setToolTips()
        If Not Settings.ViewToolTips Then Exit Sub
        ToolTip1.SetToolTip(btnMenuItemClose, "Close this menu item.")
        ToolTip1.SetToolTip(btnNewMemoClose, "Close this menu item.")
        ToolTip1.SetToolTip(boxAnswer, "Type the answer" & ControlChars.CrLf & "here (optional).")
        ToolTip1.SetToolTip(btnLearnThisMemo, "Add displayed Memo" & ControlChars.CrLf & "to learning logs.")
        ToolTip1.SetToolTip(RTBE.Notes, "Add or change notes about this Memo.")
        ToolTip1.SetToolTip(RTBE.Template, "Add or change form for" & ControlChars.CrLf & "answers typed by user.")
        ToolTip1.SetToolTip(btnBrowse2IQ, "Locate image to show with Question" & ControlChars.CrLf & "and put copy in Memo Images folder.")
        ToolTip1.SetToolTip(btnBrowse2IA, "Locate image to show with Answer" & ControlChars.CrLf & "and put copy in Memo Images folder.")
        ToolTip1.SetToolTip(btnBrowse2AudioQ, "Locate audio to show with Question" & ControlChars.CrLf & "and put copy in Memo Clips folder.")
        ToolTip1.SetToolTip(btnBrowse2AudioA, "Locate audio to show with Answer" & ControlChars.CrLf & "and put copy in Memo Clips folder.")
        ToolTip1.SetToolTip(boxPosition, "Enter the location" & ControlChars.CrLf & "to place this Memo.")
        ToolTip1.SetToolTip(btnClearIQ, "Remove the contents" & ControlChars.CrLf & "of this image box.")
        ToolTip1.SetToolTip(btnClearIA, "Remove the contents" & ControlChars.CrLf & "of this image box.")
        ToolTip1.SetToolTip(btnClearCQ, "Remove the contents" & ControlChars.CrLf & "of this audio box.")
        ToolTip1.SetToolTip(btnClearCA, "Remove the contents" & ControlChars.CrLf & "of this audio box.")
        ToolTip1.SetToolTip(btnNext, "Go to the next" & ControlChars.CrLf & "Memo in this list.")
        ToolTip1.SetToolTip(btnPrevious, "Go to the previous" & ControlChars.CrLf & "Memo in this list.")
        ToolTip1.SetToolTip(boxScan, "Type a Memo number &" & ControlChars.CrLf & "press Enter to see.")
        ToolTip1.SetToolTip(btnCopy, "To copy this Memo into another folder," & ControlChars.CrLf & _
            "click here, open another folder with" & ControlChars.CrLf & _
            """Add New Memo"" and then click ""PASTE.""")
        ToolTip1.SetToolTip(btnPaste, "Click to paste a Memo previously copied" & ControlChars.CrLf & _
            "with this form, then click SAVE to finish.")
        If Status.Now = Status.s.Chat Then
            ToolTip1.SetToolTip(TextBoxSearch, "Type your response, " & ControlChars.CrLf & _
            "then press Enter key.")
        Else
            ToolTip1.SetToolTip(TextBoxSearch, "I will show Memos in order" & ControlChars.CrLf & "of best fit to all terms.")
        End If
    End Sub

    ''' <summary>
    ''' Uses ToolTipAlways, so these tips are set whatever ViewToolTips says. The image tip comes
    ''' from MemoPic.Text, which showQuestion fills with the image file name. If building either
    ''' text throws, the image gets a fixed hint and the audio bar keeps its previous tip.
    ''' </summary>
    Public Sub setToolTipAlways()
        ToolTipAlways.SetToolTip(btnCorrectAns, "Congratulations!")
        Try
            ToolTipAlways.SetToolTip(MemoPic, Util.RemoveImageExt(MemoPic.Text))
        Catch ex As Exception
            ToolTipAlways.SetToolTip(MemoPic, "Click to hide image.")
        End Try
        Try
            ' The tip text comes from the path of the player's current clip, processed by
            ' FragAftRev with a backslash separator.
            ToolTipAlways.SetToolTip(CtlPlayer1.AudioBar, _
                Util.FragAftRev(CtlPlayer.ClipPaths(CtlPlayer.currClip).ToString, "\"))
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Sets every button and box to its idle look. Action buttons (Add, Save, Fail, No, Pass, Yes,
    ''' Skip, Continue, Show Answer) get background index 2; the others get index 4. The leave
    ''' handlers restore the same indexes, so hovering then leaving returns a button to exactly this
    ''' state.
    ''' </summary>
    Private Sub loadBtnBkgImages()
        TextBoxSearch.BackgroundImage = ImageList158x16.Images(4)
        boxScan.BackgroundImage = ImageList158x16.Images(4)
        boxPosition.BackgroundImage = ImageList158x16.Images(4)
        btnNext.Image = ImageList25x16.Images(0)
        btnNext.BackgroundImage = ImageList158x16.Images(4)
        btnPrevious.Image = ImageList25x16.Images(2)
        btnPrevious.BackgroundImage = ImageList158x16.Images(4)
        btnAdd.Image = ImageList48x16.Images(0)
        btnAdd.BackgroundImage = ImageList158x16.Images(2)
        btnSaveMemo.Image = ImageList48x16.Images(2)
        btnSaveMemo.BackgroundImage = ImageList158x16.Images(2)
        btnFail.Image = ImageList48x16.Images(4)
        btnFail.BackgroundImage = ImageList158x16.Images(2)
        btnNo.Image = ImageList48x16.Images(6)
        btnNo.BackgroundImage = ImageList158x16.Images(2)
        btnPass.Image = ImageList48x16.Images(8)
        btnPass.BackgroundImage = ImageList158x16.Images(2)
        btnYes.Image = ImageList48x16.Images(10)
        btnYes.BackgroundImage = ImageList158x16.Images(2)
        btnSkip.Image = ImageList48x16.Images(12)
        btnSkip.BackgroundImage = ImageList158x16.Images(2)
        btnPaste.Image = ImageList56x16.Images(0)
        btnPaste.BackgroundImage = ImageList158x16.Images(4)
        btnCopy.Image = ImageList56x16.Images(2)
        btnCopy.BackgroundImage = ImageList158x16.Images(4)
        btnSearch.Image = ImageList68x16.Images(2)
        btnSearch.BackgroundImage = ImageList158x16.Images(4)
        btnClearIQ.Image = ImageList56x16.Images(4)
        btnClearIQ.BackgroundImage = ImageList158x16.Images(4)
        btnClearIA.Image = ImageList56x16.Images(4)
        btnClearIA.BackgroundImage = ImageList158x16.Images(4)
        btnClearCQ.Image = ImageList56x16.Images(4)
        btnClearCQ.BackgroundImage = ImageList158x16.Images(4)
        btnClearCA.Image = ImageList56x16.Images(4)
        btnClearCA.BackgroundImage = ImageList158x16.Images(4)
        btnMenuItemClose.Image = ImageList56x16.Images(6)
        btnMenuItemClose.BackgroundImage = ImageList158x16.Images(4)
        btnNewMemoClose.Image = ImageList56x16.Images(6)
        btnNewMemoClose.BackgroundImage = ImageList158x16.Images(4)
        btnBrowse2IQ.Image = ImageList68x16.Images(0)
        btnBrowse2IQ.BackgroundImage = ImageList158x16.Images(4)
        btnBrowse2IA.Image = ImageList68x16.Images(0)
        btnBrowse2IA.BackgroundImage = ImageList158x16.Images(4)
        btnBrowse2AudioQ.Image = ImageList68x16.Images(0)
        btnBrowse2AudioQ.BackgroundImage = ImageList158x16.Images(4)
        btnBrowse2AudioA.Image = ImageList68x16.Images(0)
        btnBrowse2AudioA.BackgroundImage = ImageList158x16.Images(4)
        btnContinue.Image = ImageList84x16.Images(0)
        btnContinue.BackgroundImage = ImageList158x16.Images(2)
        btnHideImage.Image = ImageList90x16.Images(0)
        btnHideImage.BackgroundImage = ImageList158x16.Images(4)
        btnShowAnswer.Image = ImageList124x16.Images(0)
        btnShowAnswer.BackgroundImage = ImageList158x16.Images(2)
        btnShowImageAgain.Image = ImageList144x16.Images(0)
        btnShowImageAgain.BackgroundImage = ImageList158x16.Images(4)
        btnPlaySoundAgain.Image = ImageList144x16.Images(2)
        btnPlaySoundAgain.BackgroundImage = ImageList158x16.Images(4)
        btnLearnThisMemo.Image = ImageList158x16.Images(0)
        btnLearnThisMemo.BackgroundImage = ImageList158x16.Images(4)
    End Sub

#End Region


#Region " SHOWING AND HIDING "

    ''' <summary>
    ''' Shows and enables the editor panel and puts it in front. QuestFocusSetUp runs before the
    ''' question box receives focus.
    ''' </summary>
    Private Sub showRTBE()
        NewMemoPanel.Visible = True
        RTBE.Visible = True
        RTBE.Enabled = True
        RTBE.TabIndex = 0
        RTBE.BringToFront()
        RTBE.QuestFocusSetUp()
        RTBE.Quest.Focus()
    End Sub

    ''' <summary>
    ''' Hides the editor and its panel but does not disable the editor.
    ''' </summary>
    Private Sub hideRTBE()
        NewMemoPanel.Visible = False
        RTBE.Visible = False
    End Sub


    ''' <summary>
    ''' Shows the memo panel and its text box and puts the panel in front of overlapping controls.
    ''' </summary>
    Private Sub showMemoPanel()
        MemoPanel.Visible = True
        MemoBox.Visible = True
        MemoPanel.BringToFront()
    End Sub

    ''' <summary>
    ''' Counterpart of showMemoPanel.
    ''' </summary>
    Private Sub hideMemoPanel()
        MemoPanel.Visible = False
        MemoBox.Visible = False
        ' The picture and the clip bar are hidden here, but showMemoPanel does not show them
        ' again. Only a successful load in showQuestion or showQandA makes them visible.
        MemoPic.Visible = False
        CtlPlayer1.Visible = False
    End Sub

#End Region


#Region " PAINT BACKGROUND "

    ''' <summary>
    ''' Opens a clicked link through the shell; any exception, such as an unopenable target, is
    ''' swallowed and the click does nothing.
    ''' </summary>
    Private Sub MemoBox_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkClickedEventArgs) Handles MemoBox.LinkClicked
        Try
            Process.Start(e.LinkText)
        Catch ex As Exception
        End Try
    End Sub

    ' Override On Paint Background
    Protected Overrides Sub OnPaintBackground(ByVal e As System.Windows.Forms.PaintEventArgs)

        ' Paints the whole client area with a diagonal gradient from ColorUpperLeft to
        ' ColorLowerRight in place of the default background. The empty Catch swallows failures
        ' such as the ArgumentException LinearGradientBrush raises for a zero-sized rectangle
        ' while minimized. Finally disposes the brush whether or not drawing succeeded.
        Dim bgBrush As Brush = Nothing
        Try
            bgBrush = New LinearGradientBrush(ClientRectangle, ColorUpperLeft.Color, ColorLowerRight.Color, LinearGradientMode.ForwardDiagonal)
            e.Graphics.FillRectangle(bgBrush, ClientRectangle)
        Catch
        Finally
            If Not bgBrush Is Nothing Then
                bgBrush.Dispose()
            End If
        End Try
    End Sub
#End Region


#Region " DISPLAY MEMOS "

    ''' <summary>
    ''' Shared, so it can be called without a form instance; it only appends a critical message
    ''' naming the folder to ErrorBox_Text and shows nothing itself.
    ''' </summary>
    Public Shared Sub showErrorMsg4BadMemoData(ByVal fFolderName As String)
        ErrorBox_Text &= "CRITICAL ERROR: the MemoData.txt or MemoData.aiv file in the " & fFolderName & " folder is missing, corrupted, or open by another program.  Close MideTix, then try closing any programs that may have it open.  You may need to restore original MemoData.txt (or .aiv) to " & fFolderName & ", which should be in the directory set for Memo Data folders." & ControlChars.CrLf & ControlChars.CrLf
    End Sub

    ''' <summary>
    ''' Replaces MemoBox content with the question. RTF of 8 characters or fewer is treated as
    ''' absent, and the plain Question text is used in Verdana 11 black. Plain text is also used
    ''' when assigning the RTF throws.
    ''' </summary>
    Private Sub loadRTBEquest(ByVal pDisplayMemo As Memo)
        Dim cMB As RichTextBox = MemoBox ' note: cMB = current MemoBox
        If pDisplayMemo.QuestionRTF.Length > 8 Then
            Try
                cMB.Rtf = pDisplayMemo.QuestionRTF
            Catch ex As Exception
                cMB.Text = pDisplayMemo.Question
                cMB.SelectAll()
                cMB.SelectionFont = New System.Drawing.Font(New FontFamily("Verdana"), 11, FontStyle.Regular, GraphicsUnit.Point)
                cMB.SelectionColor = Color.Black
            End Try
        Else
            cMB.Text = pDisplayMemo.Question
            cMB.SelectAll()
            cMB.SelectionFont = New System.Drawing.Font(New FontFamily("Verdana"), 11, FontStyle.Regular, GraphicsUnit.Point)
            cMB.SelectionColor = Color.Black
        End If
        ' The caret goes to position 0 so the heading is inserted before the question. After
        ' SelectAll, setting SelectionLength to 9 narrows the selection to exactly "QUESTION:" (9
        ' characters), so only the heading, not its line break, is restyled.
        cMB.Select(0, 0)
        cMB.SelectedText = "QUESTION:" & ControlChars.CrLf
        cMB.SelectAll()
        cMB.SelectionLength = 9
        cMB.SelectionFont = New System.Drawing.Font(New FontFamily("Comic Sans MS"), 8, FontStyle.Bold, GraphicsUnit.Point)
        cMB.SelectionAlignment = HorizontalAlignment.Left
        cMB.SelectionColor = Color.Firebrick
    End Sub

    ''' <summary>
    ''' Builds the answer, with an "ANSWER:" heading, in the scratch box RichTextEdit.rtbTemp, which
    ''' is cleared first. loadRTBEwithQA copies it from there as RTF. The RTF length and fallback
    ''' rules match loadRTBEquest.
    ''' </summary>
    Private Sub loadTempAns(ByVal pDisplayMemo As Memo)
        RichTextEdit.rtbTemp.Clear()
        Dim cMB As RichTextBox = RichTextEdit.rtbTemp ' note: cMB = current MemoBox
        If pDisplayMemo.AnswerRTF.Length > 8 Then
            Try
                cMB.Rtf = pDisplayMemo.AnswerRTF
            Catch ex As Exception
                cMB.SelectAll()
                cMB.SelectedText = pDisplayMemo.Answer
                cMB.SelectAll()
                cMB.SelectionFont = New System.Drawing.Font(New FontFamily("Verdana"), 11, FontStyle.Regular, GraphicsUnit.Point)
                cMB.SelectionColor = Color.Black
            End Try
        Else
            cMB.SelectAll()
            cMB.SelectedText = pDisplayMemo.Answer
            cMB.SelectAll()
            cMB.SelectionFont = New System.Drawing.Font(New FontFamily("Verdana"), 11, FontStyle.Regular, GraphicsUnit.Point)
            cMB.SelectionColor = Color.Black
        End If

        ' SelectAll followed by zero length leaves the caret at position 0, so the heading is
        ' inserted at the start; the later length of 7 covers exactly "ANSWER:".
        cMB.SelectAll()
        cMB.SelectionLength = 0
        cMB.SelectedText = "ANSWER:" & ControlChars.CrLf
        cMB.SelectAll()
        cMB.SelectionLength = 7
        cMB.SelectionFont = New System.Drawing.Font(New FontFamily("Comic Sans MS"), 8, FontStyle.Bold, GraphicsUnit.Point)
        cMB.SelectionAlignment = HorizontalAlignment.Left
        cMB.SelectionColor = Color.Firebrick
    End Sub

    ''' <summary>
    ''' Order matters: the answer is built in the scratch box first. MemoBox is then cleared and
    ''' given the question, then two line breaks, then the answer's RTF at the end. Inserting
    ''' through SelectedRtf keeps the answer's own formatting and heading style.
    ''' </summary>
    Private Sub loadRTBEwithQA(ByVal pDisplayMemo As Memo)
        loadTempAns(pDisplayMemo)
        Dim cMB As RichTextBox = MemoBox ' note: cMB = current MemoBox
        cMB.Clear()
        loadRTBEquest(pDisplayMemo)
        cMB.SelectAll()
        ' After SelectAll, SelectedText.Length is the full text length, so Select(length, 0) puts
        ' the caret at the very end; for example, 40 characters gives Select(40, 0).
        cMB.Select(cMB.SelectedText.Length, 0)
        cMB.SelectedText = ControlChars.CrLf & ControlChars.CrLf
        cMB.SelectAll()
        cMB.Select(cMB.SelectedText.Length, 0)
        cMB.SelectedRtf = RichTextEdit.rtbTemp.Rtf
    End Sub


    ''' <summary>
    ''' Shows Yes and No, and also the navigation controls when asked. It never hides anything, so
    ''' controls shown earlier stay visible. Yes receives the focus.
    ''' </summary>
    Private Sub showYNbuttons(Optional ByVal showNextPrev As Boolean = False)
        If showNextPrev Then
            btnNext.Visible = True
            btnPrevious.Visible = True
            boxScan.Visible = True
        End If
        btnYes.Visible = True
        btnNo.Visible = True
        btnYes.Select()
    End Sub

#End Region


    Private Sub showQuestion(ByVal fDisplayMemo As Memo) '###############
        ' (places one of the Memos chosen for a chat or test)
        ' sets the total score to zero and updates RecentDisplayMemoID
        ADM.cDM = fDisplayMemo ' cDM = CurrentDisplayMemo
        ADM.cDM.Score = 0          ' score only applies while showing memos
        fDisplayMemo.Score = 0
        ' Receives the memo as stored, before the optional swap below.
        setHdrAndHist(fDisplayMemo)

        '##### REVERSING Q & A ####
        If QAreversed Then
            ' Everything below reads from the returned memo, while ADM.cDM still refers to the
            ' memo passed in.
            fDisplayMemo = SwappedQnA(fDisplayMemo)
        End If

        ' The typed-answer box is cleared only when it is shown.
        If Settings.ViewBoxAnswer Then boxAnswer.Clear()
        loadRTBEquest(fDisplayMemo)

        '########################################### SHOWING IMAGES - OR NOT
        Dim bPassed As Boolean
        Dim imgSource1 As String = ""
        Dim strToBeLoaded As String = ""
        ' Names of 4 characters or fewer count as no image; for example, "a.jpg" (5) is loaded and
        ' an empty name is skipped. Either way, MemoPic keeps its previous state.
        If Not fDisplayMemo.ImageQ.Length > 4 Then GoTo FinishUpImageStuff
        Try
            imgSource1 = Settings.MemoDirsFldrPath
            ' The path is joined by plain concatenation, so any separator between the settings
            ' folder and Dir must come from those values.
            strToBeLoaded = imgSource1 & fDisplayMemo.Dir & "\Memo Images\" & fDisplayMemo.ImageQ
            ' If loading throws, none of the following lines run, so MemoPic's image, text and
            ' visibility change only together on success.
            MemoPic.Image = Util.GetImage(strToBeLoaded)
            MemoPic.Text = fDisplayMemo.ImageQ
            MemoPic.Visible = True
            MemoPicOrigImagePath = strToBeLoaded
        Catch ex As Exception
            ErrorBox_Text &= "ERROR: " & fDisplayMemo.ImageQ
            ErrorBox_Text &= " is an image specified by a MemoData.txt or MemoData.aiv file, but is missing from the Memo Images folder in the " & fDisplayMemo.Dir & " folder, which should be in the directory set for Memo Data folders." & ControlChars.CrLf & ControlChars.CrLf
        End Try
FinishUpImageStuff:

        ' Runs whether or not an image loaded, so the question text is shown even when the image
        ' is missing.
        showMemoPanel() ''#######################################

        '########################################## NOW TESTING AUDIO
        bPassed = True
        ' Under Option Compare Text, an empty ClipQ also equals Nothing, and AndAlso keeps Length
        ' from being read on Nothing; names of 4 characters or fewer are skipped.
        If fDisplayMemo.ClipQ <> Nothing AndAlso fDisplayMemo.ClipQ.Length > 4 Then
            imgSource1 = Settings.MemoDirsFldrPath
            strToBeLoaded = imgSource1 & fDisplayMemo.Dir & "\Memo Clips\" & fDisplayMemo.ClipQ
            ' The player is made visible before playback is attempted and stays visible even when
            ' PlayClips reports failure.
            CtlPlayer1.Visible = True
            bPassed = CtlPlayer1.PlayClips(New String() {strToBeLoaded})
            If Not bPassed Then
                ErrorBox_Text &= "ERROR: " & fDisplayMemo.ClipQ
                ErrorBox_Text &= " is an audio clip specified by a MemoData.txt or MemoData.aiv file, but is missing from the Memo Clips folder which should be in the " & fDisplayMemo.Dir & " folder, in same folder as MideTix.exe.  Alternatively, the clip is not playable." & ControlChars.CrLf & ControlChars.CrLf

            End If
        End If
        resetBoxAnswerQuestion() '########### show keypress letter positions on answer textbox



    End Sub


End Class
