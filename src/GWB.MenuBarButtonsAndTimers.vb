' Handles the main form's menu clicks, answer and navigation buttons, the memo number box, the
' fade timers and the button hover images. Help-style items share one panel: MenuBoxReady clears
' the check marks in the help, info and progress menus and shows the panel, then the handler fills
' MenuBox and checks its own item, and a second click on a checked item closes the panel through
' AllMenuClosedReady. Most button clicks first start the one-second TimerCursor, which mutes
' ToolTip1 until it ticks, and then pass a keyword to GWB_refresh. The fade timers step Opacity by
' 0.03 every 30 ms, fading in before the tooltips and pictures are set up, and fading out before
' the layout is saved and the application exits. Because of Option Compare Text, every = and Like
' string comparison in this file ignores case.
Option Compare Text

Partial Public Class GWB : Inherits System.Windows.Forms.Form

#Region " FORM CONTROLS EVENTS "

  '########################## MENUS ############################
#Region " Menu bar choice group "

  '###############  HELP MENU  ##################

  Private Sub ShortCutsMenu_Click(ByVal sender As System.Object, _
                                  ByVal e As System.EventArgs) _
                              Handles ShortCutsMenu.Click
    ' The item works as a toggle. If it is already checked, the panel is showing its text, so this
    ' click closes the panel; otherwise the panel opens with the shortcut list.
    If ShortCutsMenu.Checked Then
      AllMenuClosedReady()
    Else
      ' MenuBoxReady runs first because it clears all check marks and hides the logo. The item is
      ' checked only afterwards, so this item ends up as the only checked one.
      MenuBoxReady()
      ShortCutsMenu.Checked = True
      ' The shortcut list is plain text from Progress.ShortCuts, so it goes into Text rather than
      ' Rtf.
      MenuBox.Text = Progress.ShortCuts()
      ' The comma-separated string is read as red, green and blue values. The box and the panel
      ' get the same color so the box blends into the panel.
      MenuBox.BackColor = ColorTranslator.FromHtml("223,220,255")
      MenuPanel.BackColor = ColorTranslator.FromHtml("223,220,255")
    End If
  End Sub

  ''' <summary>
  ''' Uses the same toggle as the shortcut item, but shows the logo and loads rich text from an
  ''' embedded resource through GetEmbeddedRtbTxt.
  ''' </summary>
  Private Sub AboutMenu_Click(ByVal sender As System.Object, _
                              ByVal e As System.EventArgs) _
                          Handles AboutMenu.Click
    If AboutMenu.Checked Then
      AllMenuClosedReady()
    Else
      MenuBoxReady()
      AboutMenu.Checked = True
      ' The logo is switched on after MenuBoxReady, because MenuBoxReady hides it.
      LogoPic.Visible = True
      MenuBox.Rtf = GetEmbeddedRtbTxt("About.06.12.27.rtf")
      MenuBox.BackColor = ColorTranslator.FromHtml("239,246,255")
      MenuPanel.BackColor = ColorTranslator.FromHtml("239,246,255")
    End If
  End Sub

  ''' <summary>
  ''' Closes any open help panel, then shows the about box as a modal dialog. No menu item stays
  ''' checked, so nothing needs toggling.
  ''' </summary>
  Private Sub AboutProgramMenu_Click(ByVal sender As System.Object, _
                                     ByVal e As System.EventArgs) _
                                 Handles AboutProgramMenu.Click
    AllMenuClosedReady()
    Dim about As New AboutBox
    ' The extra lines are appended to AppMoreInfo before ShowDialog, so the dialog shows them
    ' below its existing text.
    about.AppMoreInfo += Environment.NewLine
    about.AppMoreInfo += Environment.NewLine
    about.AppMoreInfo += "       http://www.studyapp.example" + Environment.NewLine
    about.AppMoreInfo += Environment.NewLine
    about.AppMoreInfo += "       mailto:support@studyapp.example?subject=I-have-a-question"
    ' ShowDialog blocks until the box is closed, with this form as its owner. A form shown with
    ' ShowDialog is not disposed when it closes, so Dispose is called explicitly afterwards.
    about.ShowDialog(Me)
    about.Dispose()
    about = Nothing
  End Sub

  ''' <summary>
  ''' Toggles the license text in the shared panel, in the same way as the shortcut and about items.
  ''' </summary>
  Private Sub LicenseMenu_Click(ByVal sender As System.Object, _
                                ByVal e As System.EventArgs) _
                            Handles LicenseMenu.Click
    If LicenseMenu.Checked Then
      AllMenuClosedReady()
    Else
      showLicense()
      ' The check mark is set after showLicense, because showLicense calls MenuBoxReady, which
      ' clears every check mark.
      LicenseMenu.Checked = True
    End If
  End Sub

  ''' <summary>
  ''' Public, so it can show the license outside the menu. It sets no check mark itself, so after
  ''' such a call the next click on the License item opens the panel again instead of closing it.
  ''' </summary>
  Public Sub showLicense()
    MenuBoxReady()
    ' Must follow MenuBoxReady, which hides the logo.
    LogoPic.Visible = True
    MenuBox.Rtf = GetEmbeddedRtbTxt("EULA.06.12.27.rtf")
    MenuBox.BackColor = ColorTranslator.FromHtml("239,246,255")
    MenuPanel.BackColor = ColorTranslator.FromHtml("239,246,255")
  End Sub

  ''' <summary>
  ''' Shows the purchase information in the same panel and colors as the license. No item is
  ''' checked, so the panel stays until btnMenuItemClose is clicked or another help item takes it
  ''' over.
  ''' </summary>
  Public Sub showBuyInfo()
    MenuBoxReady()
    LogoPic.Visible = True
    MenuBox.Rtf = GetEmbeddedRtbTxt("BuyProductCode.rtf")
    MenuBox.BackColor = ColorTranslator.FromHtml("239,246,255")
    MenuPanel.BackColor = ColorTranslator.FromHtml("239,246,255")
  End Sub

  ''' <summary>
  ''' Starts a chat from the menu. Status.Chat runs before initiateSearch, so the search starts in
  ''' the chat state, and it uses the greeting already placed in the search box as its first text.
  ''' </summary>
  Private Sub ChatMenu_Click(ByVal sender As System.Object, _
                             ByVal e As System.EventArgs) _
                         Handles ChatMenu.Click
    ' TimerFadeIn clears this flag again when it finishes.
    PBvisible = True
    TextBoxSearch.Text = "I am back."
    InitializeTimerCursor()
    Status.Chat()
    ' The chat starts on an empty memo box, not below the last memo shown.
    MemoBox.Clear()
    ' The search panel is set to its chat layout before the search starts.
    setSearchPanel4Chat()
    initiateSearch()
  End Sub

  ''' <summary>
  ''' Turns the search panel into a plain chat input. Only the text box remains visible; the search
  ''' button, the option radios, the case check and the no-matches label are hidden, and the window
  ''' title changes.
  ''' </summary>
  Public Sub setSearchPanel4Chat()
    Me.Text = "  MideTix 2.2  •  Chatting with Ella"
    SearchPanel.Visible = True
    TextBoxSearch.Focus()
    LblNoMatches.Visible = False
    btnSearch.Visible = False
    RadioBest.Visible = False
    RadioAllTerms.Visible = False
    RadioComplete.Visible = False
    CheckCase.Visible = False
  End Sub

  '###############  OPTIONS MENU  ##################

  Private Sub MenuBuyCode_Click(ByVal sender As System.Object, _
                                ByVal e As System.EventArgs) _
                            Handles MenuBuyCode.Click
    showBuyInfo()
  End Sub

  ''' <summary>
  ''' Asks for a product code and compares the trimmed entry with a fixed code. On a match the code
  ''' is saved and the Register menu is removed.
  ''' </summary>
  Private Sub MenuEnterCode_Click(ByVal sender As System.Object, _
                                  ByVal e As System.EventArgs) _
                              Handles MenuEnterCode.Click
    ' Display input dialog (can contain OK and Cancel)
    Dim prodCode As String = InputBox("Enter the Product Code you purchased here:", _
                                      " Register MideTix")
    ' Remove leading and trailing blanks from string
    prodCode = Trim(prodCode)
    ' Option Compare Text makes this match ignore case. Pressing Cancel in the InputBox returns an
    ' empty string, which takes the failure branch.
    If prodCode = "RX55CZ83" Then
      Settings.ProductCode = prodCode
      RegisterMenu.Enabled = False
      RegisterMenu.Visible = False
      MessageBox.Show("Thank you for successfully registering " _
                      & "this copy of MideTix!", "Registration Successful", _
                      MessageBoxButtons.OK)
    Else
      MessageBox.Show("Your registration failed.  Please try again, " _
                      & "or contact www.studyapp.example/AIV about this problem.", _
                      "Registration Failed", MessageBoxButtons.OK)
    End If
    ' Both outcomes return the status to Intro and reactivate this form, since the input box and
    ' message box took focus away from it.
    Status.Now = Status.s.Intro
    Me.Activate()
  End Sub

  ''' <summary>
  ''' Closes the shared help panel: all check marks are cleared, and the logo and panel are hidden.
  ''' MenuBox keeps its last contents while hidden.
  ''' </summary>
  Private Sub AllMenuClosedReady()
    uncheckHelpInfo()
    LogoPic.Visible = False
    MenuPanel.Visible = False
  End Sub

  ''' <summary>
  ''' Prepares the shared panel before a handler fills it. Check marks are cleared, the panel is
  ''' shown above the other controls, btnStop gets the focus and the logo is hidden. Callers that
  ''' need the logo set it visible again afterwards.
  ''' </summary>
  Private Sub MenuBoxReady()
    uncheckHelpInfo()
    MenuPanel.Visible = True
    MenuPanel.BringToFront()
    btnStop.Select()
    LogoPic.Visible = False
  End Sub

  ''' <summary>
  ''' Clears the check marks of the top-level items in the help, info and progress menus. The toggle
  ''' handlers rely on this, so that only the item whose text is showing stays checked. Items in
  ''' nested submenus are not visited.
  ''' </summary>
  Private Sub uncheckHelpInfo()
    Dim helpItem, infoItem, progressItem As MenuItem
    For Each helpItem In HelpMenu.MenuItems
      helpItem.Checked = False
    Next
    For Each infoItem In InfoMenu.MenuItems
      infoItem.Checked = False
    Next
    For Each progressItem In ProgressHdrMenu.MenuItems
      progressItem.Checked = False
    Next
  End Sub

  '###############  EXIT MENU  ##################

  Private Sub ExitMenu_Click(ByVal sender As System.Object, _
                             ByVal e As System.EventArgs) _
                         Handles ExitMenu.Click
    ' The Exit item does not close the application here; it calls keepActiveInNotificationArea on
    ' Mod1.aSysTray instead.
    Mod1.aSysTray.keepActiveInNotificationArea()
  End Sub

#End Region

  '########################## MEMO PICTURE SHOWING ############################
#Region " Picture of working Memo on the Picture Panel "

  ''' <summary>
  ''' The close button on the help panel. It closes the panel without touching the memo state.
  ''' </summary>
  Private Sub BtnMenuItemClose_Click(ByVal sender As System.Object, _
                                     ByVal e As System.EventArgs) _
                                 Handles btnMenuItemClose.Click
    InitializeTimerCursor()
    AllMenuClosedReady()
  End Sub

  Private Sub ShowImageAgain_Click(ByVal sender As System.Object, _
                                   ByVal e As System.EventArgs) _
                               Handles btnShowImageAgain.Click
    InitializeTimerCursor()
    ' Shows the picture only when the stored path is longer than four characters. For example,
    ' "a.jpg" (5 characters) passes, while an empty path leaves the picture hidden.
    If MemoPicOrigImagePath.Length > 4 Then
      MemoPic.Visible = True
      ' The Hide and Show Again buttons swap, so only one of the pair is visible at a time.
      btnShowImageAgain.Visible = False
      btnHideImage.Visible = True
      btnStopFocusSelect()
    End If
  End Sub

  ''' <summary>
  ''' Clicking the picture itself hides it, just like clicking the Hide button.
  ''' </summary>
  Private Sub HideImage_Click(ByVal sender As System.Object, _
                              ByVal e As System.EventArgs) _
                          Handles btnHideImage.Click, MemoPic.Click
    InitializeTimerCursor()
    MemoPic.Visible = False
    btnHideImage.Visible = False
    btnShowImageAgain.Visible = True
    btnStopFocusSelect()
  End Sub

  Private Sub btnPlaySoundAgain_Click(ByVal sender As System.Object, _
                                      ByVal e As System.EventArgs) _
                                  Handles btnPlaySoundAgain.Click
    InitializeTimerCursor()
    ' The single stored clip path is wrapped in a one-element array, because PlayClips takes a
    ' list of clips.
    CtlPlayer1.PlayClips(New String() {MemoClipOrigPath})
    ' The button hides after one replay, so each memo's clip can be replayed once from here until
    ' other code shows the button again.
    btnPlaySoundAgain.Visible = False
    btnStopFocusSelect()
  End Sub

#End Region

  '########################## BUTTONS ############################
#Region " BUTTONS "

  ''' <summary>
  ''' Each answer button follows the same pattern: restart the tooltip pause, then pass one keyword
  ''' to GWB_refresh. Show Answer passes an empty string.
  ''' </summary>
  Private Sub btnShowAnswer_Click(ByVal sender As System.Object, _
                                  ByVal e As System.EventArgs) _
                              Handles btnShowAnswer.Click
    InitializeTimerCursor()
    GWB_refresh("")
  End Sub

  Private Sub btnYes_Click(ByVal sender As System.Object, _
                           ByVal e As System.EventArgs) _
                       Handles btnYes.Click
    InitializeTimerCursor()
    GWB_refresh("yes")
  End Sub

  Private Sub btnNo_Click(ByVal sender As System.Object, _
                          ByVal e As System.EventArgs) _
                      Handles btnNo.Click
    InitializeTimerCursor()
    GWB_refresh("no")
  End Sub

  Private Sub btnAdd_Click(ByVal sender As System.Object, _
                           ByVal e As System.EventArgs) _
                       Handles btnAdd.Click
    InitializeTimerCursor()
    GWB_refresh("add")
  End Sub

  Private Sub btnSkip_Click(ByVal sender As System.Object, _
                            ByVal e As System.EventArgs) _
                        Handles btnSkip.Click
    InitializeTimerCursor()
    GWB_refresh("Skip")
  End Sub

  Private Sub btnPass_Click(ByVal sender As System.Object, _
                            ByVal e As System.EventArgs) _
                        Handles btnPass.Click
    InitializeTimerCursor()
    GWB_refresh("pass")
  End Sub

  Private Sub btnFail_Click(ByVal sender As System.Object, _
                            ByVal e As System.EventArgs) _
                        Handles btnFail.Click
    InitializeTimerCursor()
    GWB_refresh("fail")
  End Sub

  Private Sub btnContinue_Click(ByVal sender As System.Object, _
                                ByVal e As System.EventArgs) _
                            Handles btnContinue.Click
    InitializeTimerCursor()
    ' Leaves the chat state for Intro before the refresh, so Continue from a chat returns to the
    ' intro flow.
    If Status.Now = Status.s.Chat Then
      Status.Intro()
    End If
    GWB_refresh("continue")
  End Sub

  Private Sub btnNext_Click(ByVal sender As System.Object, _
                            ByVal e As System.EventArgs) _
                        Handles btnNext.Click
    InitializeTimerCursor()
    ' Moves the scan index forward by one and updates the status before the refresh shows the memo
    ' at the new index.
    Mem.MemoIndexScan += 1
    SetStatusAfterModAddDelMemo()
    GWB_refresh("Yes")
  End Sub

  Private Sub btnPrevious_Click(ByVal sender As System.Object, _
                                ByVal e As System.EventArgs) _
                            Handles btnPrevious.Click
    InitializeTimerCursor()
    ' Steps back only when the box does not show "0". At 0 the index is set to -1 instead, and
    ' SetStatusAfterModAddDelMemo is not called.
    If Not boxScan.Text = "0" Then
      Mem.MemoIndexScan -= 1
      SetStatusAfterModAddDelMemo()
    Else
      Mem.MemoIndexScan = -1
    End If
    GWB_refresh("Yes")
  End Sub

  Private Sub boxScan_KeyPress(ByVal sender As Object, _
                               ByVal e As System.Windows.Forms.KeyPressEventArgs) _
                           Handles boxScan.KeyPress
    ' If ENTER key pressed then grab entry and move to new Memo.
    If e.KeyChar = CChar(ChrW(Keys.Return)) Then
      Try
        ' The text is converted implicitly when it is assigned. Any exception from the conversion,
        ' the status update or the refresh is caught below, so the jump is dropped without a
        ' message.
        Mem.MemoIndexScan = boxScan.Text
        SetStatusAfterBoxScanEntry()
        GWB_refresh("Yes")
      Catch ex As Exception
        ' Do nothing.  Thus, ignore the injected letters.
      End Try
    End If
  End Sub

  Private Sub boxScan_TextChanged(ByVal sender As System.Object, _
                                  ByVal e As System.EventArgs) _
                              Handles boxScan.TextChanged
    ' An empty box is allowed, so the user can erase the number before typing a new one.
    If boxScan.Text = "" Then Exit Sub
    ' OrElse stops at the first failing test, so CDbl only runs on numeric text. The Like pattern
    ' rejects a point followed by a nonzero digit. For example, "3.5" is rejected, while "3.0"
    ' passes and CDbl gives 3. Negative numbers fail the last test.
    If Not IsNumeric(boxScan.Text) OrElse boxScan.Text _
        Like "*.[123456789]*" OrElse CDbl(boxScan.Text) < 0 Then
      ' Resetting the text raises TextChanged again, but "0" passes every test, so the check does
      ' not loop.
      boxScan.Text = "0"
      ' DefaultDesktopOnly shows the message on the default desktop rather than as a child of this
      ' form.
      MessageBox.Show("Only whole numbers 0 to 9999 are" & vbCr & vbLf _
                      & "allowed for Memo location points.", _
                      " Invalid Number Entry ", _
                      MessageBoxButtons.OK, _
                      MessageBoxIcon.Error, _
                      MessageBoxDefaultButton.Button1, _
                      MessageBoxOptions.DefaultDesktopOnly)
      Exit Sub
    End If
  End Sub

  ''' <summary>
  ''' Selecting all the text on focus means the next typed digits replace the old number instead of
  ''' being added to it.
  ''' </summary>
  Private Sub boxScan_GotFocus(ByVal sender As Object, _
                               ByVal e As System.EventArgs) _
                           Handles boxScan.GotFocus
    boxScan.BackColor = Color.White
    boxScan.SelectAll()
    ' The tooltip text is set only when tooltips are switched on in Settings; the background color
    ' changes either way.
    If Settings.ViewToolTips = False Then Exit Sub
    ToolTip1.SetToolTip(boxScan, "Type a Memo number &" + vbCr + vbLf _
                        + "press Enter to see.")
  End Sub

  ''' <summary>
  ''' Restores the grey background both when the mouse leaves and when focus leaves, so the box
  ''' looks idle in either case.
  ''' </summary>
  Private Sub boxScan_MouseLeave(ByVal sender As Object, _
                                 ByVal e As System.EventArgs) _
                             Handles boxScan.MouseLeave, _
                                     boxScan.LostFocus
    boxScan.BackColor = ColorTranslator.FromHtml("237,237,237")
  End Sub

  Private Sub boxScan_MouseEnter(ByVal sender As Object, _
                                 ByVal e As System.EventArgs) _
                             Handles boxScan.MouseEnter
    boxScan.BackColor = Color.White
    If Settings.ViewToolTips = False Then Exit Sub
    ToolTip1.SetToolTip(boxScan, "Type a Memo number &" + vbCr + vbLf _
                        + "press Enter to see.")
  End Sub

  ''' <summary>
  ''' Same white-on-focus behavior and tooltip rule as the memo number box.
  ''' </summary>
  Private Sub boxAnswer_GotFocus(ByVal sender As Object, _
                                 ByVal e As System.EventArgs) _
                             Handles boxAnswer.GotFocus
    boxAnswer.BackColor = Color.White
    If Settings.ViewToolTips = False Then Exit Sub
    ToolTip1.SetToolTip(boxAnswer, "Type the answer" + vbCr + vbLf _
                        + "here (optional).")
  End Sub

  ''' <summary>
  ''' Only mouse leave restores the grey background here; losing focus leaves the box white.
  ''' </summary>
  Private Sub boxAnswer_MouseLeave(ByVal sender As Object, _
                                   ByVal e As System.EventArgs) _
                               Handles boxAnswer.MouseLeave
    boxAnswer.BackColor = ColorTranslator.FromHtml("237,237,237")
  End Sub

  Private Sub boxAnswer_MouseEnter(ByVal sender As Object, _
                                   ByVal e As System.EventArgs) _
                               Handles boxAnswer.MouseEnter
    boxAnswer.BackColor = Color.White
    If Settings.ViewToolTips = False Then Exit Sub
    ToolTip1.SetToolTip(boxAnswer, "Type the answer" + vbCr + vbLf _
                        + "here (optional).")
  End Sub

#End Region

#Region " SimpleTimer "

#Region " TimerFADE IN / OUT "

  ''' <summary>
  ''' Starts the fade out. DoneDOWN is cleared so the tick handler dims the window before it exits.
  ''' </summary>
  Public Sub InitializeTimerFadeOut()
    TimerFadeOut.Interval = 30
    TimerFadeOut.Enabled = True
    DoneDOWN = False
  End Sub

  ''' <summary>
  ''' Each 30 ms tick lowers Opacity by 0.03. From 1.0 the opacity reaches 0.06 or less after about
  ''' 32 ticks (1 - 0.96 = 0.04), roughly one second. The tick after that saves the layout and
  ''' exits.
  ''' </summary>
  Private Sub TimerFadeOut_Tick(ByVal sender As Object, _
                                ByVal e As System.EventArgs) _
                            Handles TimerFadeOut.Tick
    If DoneDOWN = False Then
      Me.Opacity -= 0.03
      DoneDOWN = (Me.Opacity <= 0.06)
    Else
      ' The layout is saved before Application.Exit, while the form still exists.
      saveFormLayout()
      Application.Exit()
    End If
  End Sub

  ''' <summary>
  ''' Shows the form almost transparent and starts raising the opacity. Refresh paints the form once
  ''' before the first tick.
  ''' </summary>
  Public Sub InitializeTimerFadeIn()
    Me.Opacity = 0.03
    Me.Show()
    Me.Refresh()
    TimerFadeIn.Interval = 30
    TimerFadeIn.Enabled = True
    DoneUP = False
  End Sub

  ''' <summary>
  ''' Each 30 ms tick raises Opacity by 0.03 from the starting 0.03. It reaches 1.0 after about 33
  ''' ticks, and the next tick runs the finishing setup once.
  ''' </summary>
  Private Sub TimerFadeIn_Tick(ByVal sender As Object, _
                               ByVal e As System.EventArgs) _
                           Handles TimerFadeIn.Tick
    If DoneUP = False Then
      Me.Opacity += 0.03
      DoneUP = (Me.Opacity >= 1.0)
    Else
      ' Prevents ChatAway FadeIn when opening Chat Form
      PBvisible = False
      ' The timer stops first so the setup below runs only once, and Opacity is set to exactly 1
      ' in case the steps left it just short.
      TimerFadeIn.Enabled = False
      Me.Opacity = 1
      ' Tooltips are switched on only after the fade completes.
      ToolTip1.Active = True
      ToolTipAlways.Active = True
      setToolTips()
      setToolTipAlways()
      Me.Cursor = Cursors.Default
      placeMyEllaPic()
      setEllaPic()
      ' The Ella picture is placed and updated either way, but it is shown only if the ViewElla
      ' setting is on.
      If Settings.ViewElla Then myEllaPic.Show()
      Me.Activate()
    End If
  End Sub

#End Region

#Region " TimerCursor "

  ''' <summary>
  ''' Turns ToolTip1 off for one second after a click. If the timer is already running, the call
  ''' returns at once, so a quick series of clicks does not push the second back.
  ''' </summary>
  Private Sub InitializeTimerCursor()
    If TimerCursor.Enabled Then Exit Sub
    ToolTip1.Active = False
    TimerCursor.Interval = 1000
    TimerCursor.Enabled = True
  End Sub

  ''' <summary>
  ''' One-shot tick: tooltips come back on and the timer stops itself. During any search or scan
  ''' status, the search text is also passed through Util.NoCrLfDblSpace.
  ''' </summary>
  Private Sub TimerCursor_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles TimerCursor.Tick
    ToolTip1.Active = True
    TimerCursor.Enabled = False
    If Status.AnySearchScanStatus() Then
      TextBoxSearch.Text = Util.NoCrLfDblSpace(TextBoxSearch.Text)
    End If
    Me.Activate()
  End Sub

#End Region

#Region " TimerPB "

  ''' <summary>
  ''' Reapplies the always-on tooltip each time the pointer enters the memo picture.
  ''' </summary>
  Private Sub MemoPic_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles MemoPic.MouseEnter
    setToolTipAlways()
  End Sub

#End Region

#Region " BUTTONS & PICTUREBOXES ""hover"" mouse controls "

  '################  CUSTOM PICTUREBOX MOUSE EFFECTS  ##################

  Private Sub BtnMenuItemClose_MouseEnter(ByVal sender As Object, _
                                          ByVal e As System.EventArgs) _
                                      Handles btnMenuItemClose.MouseEnter, _
                                              btnMenuItemClose.GotFocus
    ' Every hover handler below swaps an image-list picture. Enter and GotFocus show the
    ' highlighted image and background, Leave and LostFocus restore the plain ones, so keyboard
    ' focus highlights a button the same way the mouse does.
    btnMenuItemClose.Image = ImageList56x16.Images(7)
    btnMenuItemClose.BackgroundImage = ImageList158x16.Images(5)
    ' Tooltip text is set only when tooltips are enabled; the highlight images change regardless.
    If Settings.ViewToolTips = False Then Exit Sub
    ToolTip1.SetToolTip(btnMenuItemClose, "Close this menu item.")
  End Sub

  Private Sub BtnMenuItemClose_MouseLeave(ByVal sender As Object, _
                                          ByVal e As System.EventArgs) _
                                      Handles btnMenuItemClose.MouseLeave, _
                                              btnMenuItemClose.LostFocus
    btnMenuItemClose.Image = ImageList56x16.Images(6)
    btnMenuItemClose.BackgroundImage = ImageList158x16.Images(4)
  End Sub

  Private Sub BtnNewMemoClose_MouseEnter(ByVal sender As Object, _
                                         ByVal e As System.EventArgs) _
                                     Handles btnNewMemoClose.MouseEnter, _
                                             btnNewMemoClose.GotFocus
    ' Uses the same images and tooltip text as the help panel's close button.
    btnNewMemoClose.Image = ImageList56x16.Images(7)
    btnNewMemoClose.BackgroundImage = ImageList158x16.Images(5)
    If Settings.ViewToolTips = False Then Exit Sub
    ToolTip1.SetToolTip(btnNewMemoClose, "Close this menu item.")
  End Sub

  Private Sub BtnNewMemoClose_MouseLeave(ByVal sender As Object, _
                                         ByVal e As System.EventArgs) _
                                     Handles btnNewMemoClose.MouseLeave, _
                                             btnNewMemoClose.LostFocus
    btnNewMemoClose.Image = ImageList56x16.Images(6)
    btnNewMemoClose.BackgroundImage = ImageList158x16.Images(4)
  End Sub

  '################  CUSTOM 48x16 BUTTON MOUSE EFFECTS  ##################

  Private Sub btnYes_MouseEnter(ByVal sender As Object, _
                                ByVal e As System.EventArgs) _
                            Handles btnYes.MouseEnter, _
                                    btnYes.GotFocus
    ' The 48x16 buttons take background 3 when highlighted and 2 when plain. Each button has its
    ' own pair of adjacent foreground images, with the higher index for the highlight.
    btnYes.Image = ImageList48x16.Images(11)
    btnYes.BackgroundImage = ImageList158x16.Images(3)
  End Sub

  Private Sub btnYes_MouseLeave(ByVal sender As Object, _
                                ByVal e As System.EventArgs) _
                            Handles btnYes.MouseLeave, _
                                    btnYes.LostFocus
    btnYes.Image = ImageList48x16.Images(10)
    btnYes.BackgroundImage = ImageList158x16.Images(2)
  End Sub

  Private Sub btnNo_MouseEnter(ByVal sender As Object, _
                               ByVal e As System.EventArgs) _
                           Handles btnNo.MouseEnter, _
                                   btnNo.GotFocus
    btnNo.Image = ImageList48x16.Images(7)
    btnNo.BackgroundImage = ImageList158x16.Images(3)
  End Sub

  Private Sub btnNo_MouseLeave(ByVal sender As Object, _
                               ByVal e As System.EventArgs) _
                           Handles btnNo.MouseLeave, _
                                   btnNo.LostFocus
    btnNo.Image = ImageList48x16.Images(6)
    btnNo.BackgroundImage = ImageList158x16.Images(2)
  End Sub

  Private Sub btnPass_MouseEnter(ByVal sender As Object, _
                                 ByVal e As System.EventArgs) _
                             Handles btnPass.MouseEnter, _
                                     btnPass.GotFocus
    btnPass.Image = ImageList48x16.Images(9)
    btnPass.BackgroundImage = ImageList158x16.Images(3)
  End Sub

  Private Sub btnPass_MouseLeave(ByVal sender As Object, _
                                 ByVal e As System.EventArgs) _
                             Handles btnPass.MouseLeave, _
                                     btnPass.LostFocus
    btnPass.Image = ImageList48x16.Images(8)
    btnPass.BackgroundImage = ImageList158x16.Images(2)
  End Sub

  Private Sub btnFail_MouseEnter(ByVal sender As Object, _
                                 ByVal e As System.EventArgs) _
                             Handles btnFail.MouseEnter, _
                                     btnFail.GotFocus
    btnFail.Image = ImageList48x16.Images(5)
    btnFail.BackgroundImage = ImageList158x16.Images(3)
  End Sub

  Private Sub btnFail_MouseLeave(ByVal sender As Object, _
                                 ByVal e As System.EventArgs) _
                             Handles btnFail.MouseLeave, _
                                     btnFail.LostFocus
    btnFail.Image = ImageList48x16.Images(4)
    btnFail.BackgroundImage = ImageList158x16.Images(2)
  End Sub

  Private Sub btnAdd_MouseEnter(ByVal sender As Object, _
                                ByVal e As System.EventArgs) _
                            Handles btnAdd.MouseEnter, _
                                    btnAdd.GotFocus
    btnAdd.Image = ImageList48x16.Images(1)
    btnAdd.BackgroundImage = ImageList158x16.Images(3)
  End Sub

  Private Sub btnAdd_MouseLeave(ByVal sender As Object, _
                                ByVal e As System.EventArgs) _
                            Handles btnAdd.MouseLeave, _
                                    btnAdd.LostFocus
    btnAdd.Image = ImageList48x16.Images(0)
    btnAdd.BackgroundImage = ImageList158x16.Images(2)
  End Sub

  Private Sub btnSkip_MouseEnter(ByVal sender As Object, _
                                 ByVal e As System.EventArgs) _
                             Handles btnSkip.MouseEnter, _
                                     btnSkip.GotFocus
    btnSkip.Image = ImageList48x16.Images(13)
    btnSkip.BackgroundImage = ImageList158x16.Images(3)
  End Sub

  Private Sub btnSkip_MouseLeave(ByVal sender As Object, _
                                 ByVal e As System.EventArgs) _
                             Handles btnSkip.MouseLeave, _
                                     btnSkip.LostFocus
    btnSkip.Image = ImageList48x16.Images(12)
    btnSkip.BackgroundImage = ImageList158x16.Images(2)
  End Sub

'################  CUSTOM 124x16 BUTTON MOUSE EFFECTS  ##################

  Private Sub btnShowAnswer_MouseEnter(ByVal sender As Object, _
                                       ByVal e As System.EventArgs) _
                                   Handles btnShowAnswer.MouseEnter, _
                                           btnShowAnswer.GotFocus
    ' Shares the 3/2 background pair with the 48x16 buttons, but takes its foreground images from
    ' the 124x16 list.
    btnShowAnswer.Image = ImageList124x16.Images(1)
    btnShowAnswer.BackgroundImage = ImageList158x16.Images(3)
  End Sub

  Private Sub btnShowAnswer_MouseLeave(ByVal sender As Object, _
                                       ByVal e As System.EventArgs) _
                                   Handles btnShowAnswer.MouseLeave, _
                                           btnShowAnswer.LostFocus
    btnShowAnswer.Image = ImageList124x16.Images(0)
    btnShowAnswer.BackgroundImage = ImageList158x16.Images(2)
  End Sub

  '################  CUSTOM 84x16 BUTTON MOUSE EFFECTS  ###################

  Private Sub btnContinue_MouseEnter(ByVal sender As Object, _
                                     ByVal e As System.EventArgs) _
                                 Handles btnContinue.MouseEnter, _
                                         btnContinue.GotFocus
    btnContinue.Image = ImageList84x16.Images(1)
    btnContinue.BackgroundImage = ImageList158x16.Images(3)
  End Sub

  Private Sub btnContinue_MouseLeave(ByVal sender As Object, _
                                     ByVal e As System.EventArgs) _
                                 Handles btnContinue.MouseLeave, _
                                         btnContinue.LostFocus
    btnContinue.Image = ImageList84x16.Images(0)
    btnContinue.BackgroundImage = ImageList158x16.Images(2)
  End Sub

  '################  CUSTOM 90x16 BUTTON MOUSE EFFECTS  ###################

  Private Sub btnHideImage_MouseEnter(ByVal sender As Object, _
                                      ByVal e As System.EventArgs) _
                                  Handles btnHideImage.MouseEnter, _
                                          btnHideImage.GotFocus
    ' The image buttons use background 5 when highlighted and 4 when plain, like the panel close
    ' buttons.
    btnHideImage.Image = ImageList90x16.Images(1)
    btnHideImage.BackgroundImage = ImageList158x16.Images(5)
  End Sub

  Private Sub btnHideImage_MouseLeave(ByVal sender As Object, _
                                      ByVal e As System.EventArgs) _
                                  Handles btnHideImage.MouseLeave, _
                                          btnHideImage.LostFocus
    btnHideImage.Image = ImageList90x16.Images(0)
    btnHideImage.BackgroundImage = ImageList158x16.Images(4)
  End Sub

  '################  CUSTOM 144x16 BUTTON MOUSE EFFECTS  ##################

  Private Sub btnShowImageAgain_MouseEnter(ByVal sender As Object, _
                                           ByVal e As System.EventArgs) _
                                       Handles btnShowImageAgain.MouseEnter, _
                                               btnShowImageAgain.GotFocus
    btnShowImageAgain.Image = ImageList144x16.Images(1)
    btnShowImageAgain.BackgroundImage = ImageList158x16.Images(5)
  End Sub

  Private Sub btnShowImageAgain_MouseLeave(ByVal sender As Object, _
                                           ByVal e As System.EventArgs) _
                                       Handles btnShowImageAgain.MouseLeave, _
                                               btnShowImageAgain.LostFocus
    btnShowImageAgain.Image = ImageList144x16.Images(0)
    btnShowImageAgain.BackgroundImage = ImageList158x16.Images(4)
  End Sub

  Private Sub btnPlaySoundAgain_MouseEnter(ByVal sender As Object, _
                                           ByVal e As System.EventArgs) _
                                       Handles btnPlaySoundAgain.MouseEnter, _
                                               btnPlaySoundAgain.GotFocus
    ' Uses images 3 and 2 of the 144x16 list, while Show Again uses 1 and 0 of the same list.
    btnPlaySoundAgain.Image = ImageList144x16.Images(3)
    btnPlaySoundAgain.BackgroundImage = ImageList158x16.Images(5)
  End Sub

  Private Sub btnPlaySoundAgain_MouseLeave(ByVal sender As Object, _
                                           ByVal e As System.EventArgs) _
                                       Handles btnPlaySoundAgain.MouseLeave, _
                                               btnPlaySoundAgain.LostFocus
    btnPlaySoundAgain.Image = ImageList144x16.Images(2)
    btnPlaySoundAgain.BackgroundImage = ImageList158x16.Images(4)
  End Sub

  '################  CUSTOM 158x16 BUTTON MOUSE EFFECTS  #################

  Private Sub btnLearnThisMemo_MouseEnter(ByVal sender As Object, _
                                          ByVal e As System.EventArgs) _
                                      Handles btnLearnThisMemo.MouseEnter, _
                                              btnLearnThisMemo.GotFocus
    ' Takes both its foreground and background from the 158x16 list: image 1 on highlight and
    ' image 0 when plain.
    btnLearnThisMemo.Image = ImageList158x16.Images(1)
    btnLearnThisMemo.BackgroundImage = ImageList158x16.Images(5)
    If Settings.ViewToolTips = False Then Exit Sub
    ToolTip1.SetToolTip(btnLearnThisMemo, "Add displayed Memo" + vbCr + vbLf _
                                           + "to learning logs.")
  End Sub

  Private Sub btnLearnThisMemo_MouseLeave(ByVal sender As Object, _
                                          ByVal e As System.EventArgs) _
                                      Handles btnLearnThisMemo.MouseLeave, _
                                              btnLearnThisMemo.LostFocus
    btnLearnThisMemo.Image = ImageList158x16.Images(0)
    btnLearnThisMemo.BackgroundImage = ImageList158x16.Images(4)
  End Sub


  Private Sub BtnSaveMemo_MouseEnter(ByVal sender As Object, _
                                     ByVal e As System.EventArgs) _
    Handles btnSaveMemo.MouseEnter, btnSaveMemo.GotFocus
    ' The save button uses the 48x16 images and the 3/2 background pair, even though it appears
    ' among the 158x16 handlers.
    btnSaveMemo.Image = ImageList48x16.Images(3)
    btnSaveMemo.BackgroundImage = ImageList158x16.Images(3)
  End Sub

  Private Sub BtnSaveMemo_MouseLeave(ByVal sender As Object, _
                                     ByVal e As System.EventArgs) _
    Handles btnSaveMemo.MouseLeave, btnSaveMemo.LostFocus
    btnSaveMemo.Image = ImageList48x16.Images(2)
    btnSaveMemo.BackgroundImage = ImageList158x16.Images(2)
  End Sub

  '################  CUSTOM 68x16 BUTTON MOUSE EFFECTS  ###################

  Private Sub btnBrowse2IQ_MouseEnter(ByVal sender As Object, _
                                      ByVal e As System.EventArgs) _
                                  Handles btnBrowse2IQ.MouseEnter, _
                                          btnBrowse2IQ.GotFocus
    ' All four browse buttons share images 1 and 0 of the 68x16 list; they differ only in their
    ' tooltip text.
    btnBrowse2IQ.Image = ImageList68x16.Images(1)
    btnBrowse2IQ.BackgroundImage = ImageList158x16.Images(5)
    If Settings.ViewToolTips = False Then Exit Sub
    ToolTip1.SetToolTip(btnBrowse2IQ, "Locate image to show with Question" _
                        + vbCr + vbLf + "and put copy in Memo Images folder.")
  End Sub

  Private Sub btnBrowse2IQ_MouseLeave(ByVal sender As Object, _
                                      ByVal e As System.EventArgs) _
                                  Handles btnBrowse2IQ.MouseLeave, _
                                          btnBrowse2IQ.LostFocus
    btnBrowse2IQ.Image = ImageList68x16.Images(0)
    btnBrowse2IQ.BackgroundImage = ImageList158x16.Images(4)
  End Sub

  Private Sub btnBrowse2IA_MouseEnter(ByVal sender As Object, _
                                      ByVal e As System.EventArgs) _
                                  Handles btnBrowse2IA.MouseEnter, _
                                          btnBrowse2IA.GotFocus
    btnBrowse2IA.Image = ImageList68x16.Images(1)
    btnBrowse2IA.BackgroundImage = ImageList158x16.Images(5)
    If Settings.ViewToolTips = False Then Exit Sub
    ToolTip1.SetToolTip(btnBrowse2IA, "Locate image to show with Answer" _
                        + vbCr + vbLf + "and put copy in Memo Images folder.")
  End Sub

  Private Sub btnBrowse2IA_MouseLeave(ByVal sender As Object, _
                                      ByVal e As System.EventArgs) _
                                  Handles btnBrowse2IA.MouseLeave, _
                                          btnBrowse2IA.LostFocus
    btnBrowse2IA.Image = ImageList68x16.Images(0)
    btnBrowse2IA.BackgroundImage = ImageList158x16.Images(4)
  End Sub

  Private Sub btnBrowse2AudioQ_MouseEnter(ByVal sender As Object, _
                                          ByVal e As System.EventArgs) _
                                      Handles btnBrowse2AudioQ.MouseEnter, _
                                              btnBrowse2AudioQ.GotFocus
    btnBrowse2AudioQ.Image = ImageList68x16.Images(1)
    btnBrowse2AudioQ.BackgroundImage = ImageList158x16.Images(5)
    If Settings.ViewToolTips = False Then Exit Sub
    ToolTip1.SetToolTip(btnBrowse2AudioQ, "Locate audio to play with Question" _
                        + vbCr + vbLf + "and put copy in Memo Clips folder.")
  End Sub

  Private Sub btnBrowse2AudioQ_MouseLeave(ByVal sender As Object, _
                                          ByVal e As System.EventArgs) _
                                      Handles btnBrowse2AudioQ.MouseLeave, _
                                              btnBrowse2AudioQ.LostFocus
    btnBrowse2AudioQ.Image = ImageList68x16.Images(0)
    btnBrowse2AudioQ.BackgroundImage = ImageList158x16.Images(4)
  End Sub

  Private Sub btnBrowse2AudioA_MouseEnter(ByVal sender As Object, _
                                          ByVal e As System.EventArgs) _
                                      Handles btnBrowse2AudioA.MouseEnter, _
                                              btnBrowse2AudioA.GotFocus
    btnBrowse2AudioA.Image = ImageList68x16.Images(1)
    btnBrowse2AudioA.BackgroundImage = ImageList158x16.Images(5)
    If Settings.ViewToolTips = False Then Exit Sub
    ToolTip1.SetToolTip(btnBrowse2AudioA, "Locate audio to play with Answer" _
                        + vbCr + vbLf + "and put copy in Memo Clips folder.")
  End Sub

  Private Sub btnBrowse2AudioA_MouseLeave(ByVal sender As Object, _
                                          ByVal e As System.EventArgs) _
                                      Handles btnBrowse2AudioA.MouseLeave, _
                                              btnBrowse2AudioA.LostFocus
    btnBrowse2AudioA.Image = ImageList68x16.Images(0)
    btnBrowse2AudioA.BackgroundImage = ImageList158x16.Images(4)
  End Sub

  '################  CUSTOM 56x16 BUTTON MOUSE EFFECTS  ##################
  Private Sub btnClearIQ_MouseEnter(ByVal sender As Object, _
                                    ByVal e As System.EventArgs) _
                                Handles btnClearIQ.MouseEnter, _
                                        btnClearIQ.GotFocus
    ' All clear buttons share images 5 and 4 of the 56x16 list with backgrounds 5 and 4; only the
    ' tooltip wording differs.
    btnClearIQ.Image = ImageList56x16.Images(5)
    btnClearIQ.BackgroundImage = ImageList158x16.Images(5)
    If Settings.ViewToolTips = False Then Exit Sub
    ToolTip1.SetToolTip(btnClearIQ, "Remove the image name and file" _
                        + vbCr + vbLf + "path (not shown) in this text box.")
  End Sub

  Private Sub btnClearIQ_MouseLeave(ByVal sender As Object, _
                                    ByVal e As System.EventArgs) _
                                Handles btnClearIQ.MouseLeave, _
                                        btnClearIQ.LostFocus
    btnClearIQ.Image = ImageList56x16.Images(4)
    btnClearIQ.BackgroundImage = ImageList158x16.Images(4)
  End Sub

  Private Sub btnClearIA_MouseEnter(ByVal sender As Object, _
                                    ByVal e As System.EventArgs) _
                                Handles btnClearIA.MouseEnter, _
                                        btnClearIA.GotFocus
    btnClearIA.Image = ImageList56x16.Images(5)
    btnClearIA.BackgroundImage = ImageList158x16.Images(5)
    If Settings.ViewToolTips = False Then Exit Sub
    ToolTip1.SetToolTip(btnClearIA, "Remove the image name and file" _
                        + vbCr + vbLf + "path (not shown) in this text box.")
  End Sub

  Private Sub btnClearIA_MouseLeave(ByVal sender As Object, _
                                    ByVal e As System.EventArgs) _
                                Handles btnClearIA.MouseLeave, _
                                        btnClearIA.LostFocus
    btnClearIA.Image = ImageList56x16.Images(4)
    btnClearIA.BackgroundImage = ImageList158x16.Images(4)
  End Sub

  Private Sub btnClearCQ_MouseEnter(ByVal sender As Object, _
                                    ByVal e As System.EventArgs) _
                                Handles btnClearCQ.MouseEnter, _
                                        btnClearCQ.GotFocus
    btnClearCQ.Image = ImageList56x16.Images(5)
    btnClearCQ.BackgroundImage = ImageList158x16.Images(5)
    If Settings.ViewToolTips = False Then Exit Sub
    ToolTip1.SetToolTip(btnClearCQ, "Remove the audio name and file" _
                        + vbCr + vbLf + "path (not shown) in this text box.")
  End Sub

#End Region

#End Region

#End Region

End Class
