Partial Public Class GWB
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(GWB))
        Me.MainMenu1 = New System.Windows.Forms.MainMenu
        Me.ViewMenu = New System.Windows.Forms.MenuItem
        Me.ViewEllaMenu = New System.Windows.Forms.MenuItem
        Me.ViewToolTips = New System.Windows.Forms.MenuItem
        Me.MenuBarView2 = New System.Windows.Forms.MenuItem
        Me.ViewHDRMenu = New System.Windows.Forms.MenuItem
        Me.BkgGreen = New System.Windows.Forms.MenuItem
        Me.BkgBlack = New System.Windows.Forms.MenuItem
        Me.BkgPink = New System.Windows.Forms.MenuItem
        Me.BkgRed = New System.Windows.Forms.MenuItem
        Me.BkgLavender = New System.Windows.Forms.MenuItem
        Me.BkgWhite = New System.Windows.Forms.MenuItem
        Me.MenuBarView1 = New System.Windows.Forms.MenuItem
        Me.ViewDirPathMenu = New System.Windows.Forms.MenuItem
        Me.LearningVariablesMenu = New System.Windows.Forms.MenuItem
        Me.MenuBarView3 = New System.Windows.Forms.MenuItem
        Me.ViewBoxAnswerMenu = New System.Windows.Forms.MenuItem
        Me.ViewRevQAMenu = New System.Windows.Forms.MenuItem
        Me.ViewRegFontMenu = New System.Windows.Forms.MenuItem
        Me.ViewAutoScaleMenu = New System.Windows.Forms.MenuItem
        Me.LearnMenu = New System.Windows.Forms.MenuItem
        Me.LearnShownMenu = New System.Windows.Forms.MenuItem
        Me.AddShownToMenu = New System.Windows.Forms.MenuItem
        Me.MenuItem2 = New System.Windows.Forms.MenuItem
        Me.LearnEllaMenu = New System.Windows.Forms.MenuItem
        Me.MenuBarLearn = New System.Windows.Forms.MenuItem
        Me.ReviewMenu = New System.Windows.Forms.MenuItem
        Me.MyLearnedMemosMenu = New System.Windows.Forms.MenuItem
        Me.MenuToday = New System.Windows.Forms.MenuItem
        Me.MenuBar3 = New System.Windows.Forms.MenuItem
        Me.MemosSkippedMenu = New System.Windows.Forms.MenuItem
        Me.MemosNoActionMenu = New System.Windows.Forms.MenuItem
        Me.MenuSearchResults = New System.Windows.Forms.MenuItem
        Me.MenuBarBrowse = New System.Windows.Forms.MenuItem
        Me.CurrentMemoMenu = New System.Windows.Forms.MenuItem
        Me.DateCreateMenu = New System.Windows.Forms.MenuItem
        Me.MenuBar = New System.Windows.Forms.MenuItem
        Me.EditMemoMenu = New System.Windows.Forms.MenuItem
        Me.CopyMemoMenu = New System.Windows.Forms.MenuItem
        Me.RemoveMemoMenu = New System.Windows.Forms.MenuItem
        Me.MenuBar2 = New System.Windows.Forms.MenuItem
        Me.MoveMemoMenu = New System.Windows.Forms.MenuItem
        Me.EmptyMenu5 = New System.Windows.Forms.MenuItem
        Me.Copy2FldrMenu = New System.Windows.Forms.MenuItem
        Me.EmptyMenu6 = New System.Windows.Forms.MenuItem
        Me.MenuItem1 = New System.Windows.Forms.MenuItem
        Me.LearnMenuHdr = New System.Windows.Forms.MenuItem
        Me.NewlyLearnedMenu = New System.Windows.Forms.MenuItem
        Me.SkippedMenu = New System.Windows.Forms.MenuItem
        Me.ImageMenuHdr = New System.Windows.Forms.MenuItem
        Me.ImageMenuShow = New System.Windows.Forms.MenuItem
        Me.ImageMenuSave = New System.Windows.Forms.MenuItem
        Me.ImageMenuCopy = New System.Windows.Forms.MenuItem
        Me.ImageMenuOpenWith = New System.Windows.Forms.MenuItem
        Me.ImageMenuHide = New System.Windows.Forms.MenuItem
        Me.ActionsMenu = New System.Windows.Forms.MenuItem
        Me.SearchMenu = New System.Windows.Forms.MenuItem
        Me.SearchFolderMenu = New System.Windows.Forms.MenuItem
        Me.MenuEmpty7 = New System.Windows.Forms.MenuItem
        Me.BarTools4 = New System.Windows.Forms.MenuItem
        Me.AddMemoMenu = New System.Windows.Forms.MenuItem
        Me.MenuEmpty = New System.Windows.Forms.MenuItem
        Me.NewFolderMenu = New System.Windows.Forms.MenuItem
        Me.BarTools1 = New System.Windows.Forms.MenuItem
        Me.RandomMenu = New System.Windows.Forms.MenuItem
        Me.MenuEmpty5 = New System.Windows.Forms.MenuItem
        Me.DeleteFolderMenu = New System.Windows.Forms.MenuItem
        Me.MenuEmpty3 = New System.Windows.Forms.MenuItem
        Me.BarTools2 = New System.Windows.Forms.MenuItem
        Me.RestartMenu = New System.Windows.Forms.MenuItem
        Me.RestartFolderMenu = New System.Windows.Forms.MenuItem
        Me.MenuEmpty4 = New System.Windows.Forms.MenuItem
        Me.BarTools = New System.Windows.Forms.MenuItem
        Me.ExitMenu = New System.Windows.Forms.MenuItem
        Me.InfoMenu = New System.Windows.Forms.MenuItem
        Me.FileTestMenu = New System.Windows.Forms.MenuItem
        Me.ProgramPerfMenu = New System.Windows.Forms.MenuItem
        Me.ReportsMenuBar1 = New System.Windows.Forms.MenuItem
        Me.ProgressHdrMenu = New System.Windows.Forms.MenuItem
        Me.ProgressMenu = New System.Windows.Forms.MenuItem
        Me.ReportsMenuBar2 = New System.Windows.Forms.MenuItem
        Me.SchedRevHdrMenu = New System.Windows.Forms.MenuItem
        Me.SchedRevMenu = New System.Windows.Forms.MenuItem
        Me.ReportsMenuBar3 = New System.Windows.Forms.MenuItem
        Me.RevSpanHdrMenu = New System.Windows.Forms.MenuItem
        Me.RevSpanMenu = New System.Windows.Forms.MenuItem
        Me.ReportsMenuBar4 = New System.Windows.Forms.MenuItem
        Me.HelpMenu = New System.Windows.Forms.MenuItem
        Me.HelpTopicsMenu = New System.Windows.Forms.MenuItem
        Me.TipsMenu = New System.Windows.Forms.MenuItem
        Me.ShortCutsMenu = New System.Windows.Forms.MenuItem
        Me.MenuBarHelp = New System.Windows.Forms.MenuItem
        Me.LicenseMenu = New System.Windows.Forms.MenuItem
        Me.AboutMenu = New System.Windows.Forms.MenuItem
        Me.AboutProgramMenu = New System.Windows.Forms.MenuItem
        Me.ChatMenu = New System.Windows.Forms.MenuItem
        Me.RegisterMenu = New System.Windows.Forms.MenuItem
        Me.MenuBuyCode = New System.Windows.Forms.MenuItem
        Me.MenuEnterCode = New System.Windows.Forms.MenuItem
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.PanelAll = New System.Windows.Forms.Panel
        Me.boxScan = New System.Windows.Forms.TextBox
        Me.btnRight = New System.Windows.Forms.Button
        Me.btnStop = New System.Windows.Forms.Button
        Me.btnLearnThisMemo = New System.Windows.Forms.Button
        Me.SearchPanel = New System.Windows.Forms.Panel
        Me.CheckCase = New System.Windows.Forms.CheckBox
        Me.RadioComplete = New System.Windows.Forms.RadioButton
        Me.RadioAllTerms = New System.Windows.Forms.RadioButton
        Me.RadioBest = New System.Windows.Forms.RadioButton
        Me.TextBoxSearch = New System.Windows.Forms.TextBox
        Me.LblNoMatches = New System.Windows.Forms.Label
        Me.btnSearch = New System.Windows.Forms.Button
        Me.NewMemoPanel = New System.Windows.Forms.Panel
        Me.ComboBoxQuestions = New System.Windows.Forms.ComboBox
        Me.TextBoxIQ = New System.Windows.Forms.TextBox
        Me.btnClearIQ = New System.Windows.Forms.Button
        Me.boxPosition = New System.Windows.Forms.TextBox
        Me.RadioEnd = New System.Windows.Forms.RadioButton
        Me.RadioBegin = New System.Windows.Forms.RadioButton
        Me.RadioPosition = New System.Windows.Forms.RadioButton
        Me.LblNewMemoLocation = New System.Windows.Forms.Label
        Me.btnNewMemoClose = New System.Windows.Forms.Button
        Me.LblNewMemo = New System.Windows.Forms.Label
        Me.TextBoxCA = New System.Windows.Forms.TextBox
        Me.TextBoxCQ = New System.Windows.Forms.TextBox
        Me.TextBoxIA = New System.Windows.Forms.TextBox
        Me.btnSaveMemo = New System.Windows.Forms.Button
        Me.btnClearCQ = New System.Windows.Forms.Button
        Me.btnClearIA = New System.Windows.Forms.Button
        Me.btnClearCA = New System.Windows.Forms.Button
        Me.btnBrowse2AudioA = New System.Windows.Forms.Button
        Me.btnBrowse2AudioQ = New System.Windows.Forms.Button
        Me.btnBrowse2IA = New System.Windows.Forms.Button
        Me.btnBrowse2IQ = New System.Windows.Forms.Button
        Me.btnCopy = New System.Windows.Forms.Button
        Me.btnPaste = New System.Windows.Forms.Button
        Me.btnNext = New System.Windows.Forms.Button
        Me.CtlPlayer1 = New MideTix.CtlPlayer
        Me.btnPrevious = New System.Windows.Forms.Button
        Me.btnHideImage = New System.Windows.Forms.Button
        Me.btnShowImageAgain = New System.Windows.Forms.Button
        Me.btnPlaySoundAgain = New System.Windows.Forms.Button
        Me.LogoPic = New System.Windows.Forms.PictureBox
        Me.btnPass = New System.Windows.Forms.Button
        Me.btnSkip = New System.Windows.Forms.Button
        Me.btnContinue = New System.Windows.Forms.Button
        Me.btnNo = New System.Windows.Forms.Button
        Me.btnYes = New System.Windows.Forms.Button
        Me.btnShowAnswer = New System.Windows.Forms.Button
        Me.btnAdd = New System.Windows.Forms.Button
        Me.btnFail = New System.Windows.Forms.Button
        Me.MenuPanel = New System.Windows.Forms.Panel
        Me.btnMenuItemClose = New System.Windows.Forms.Button
        Me.MenuBox = New System.Windows.Forms.RichTextBox
        Me.MemoPanel = New System.Windows.Forms.Panel
        Me.MemoPic = New System.Windows.Forms.PictureBox
        Me.cmImage = New System.Windows.Forms.ContextMenu
        Me.cmImageCopy = New System.Windows.Forms.MenuItem
        Me.cmImageSave = New System.Windows.Forms.MenuItem
        Me.cmImageBar1 = New System.Windows.Forms.MenuItem
        Me.cmImageSize = New System.Windows.Forms.MenuItem
        Me.cmImageShow = New System.Windows.Forms.MenuItem
        Me.cmImageBar2 = New System.Windows.Forms.MenuItem
        Me.cmImageRename = New System.Windows.Forms.MenuItem
        Me.cmImageOpen = New System.Windows.Forms.MenuItem
        Me.cmImageHide = New System.Windows.Forms.MenuItem
        Me.MemoBox = New System.Windows.Forms.RichTextBox
        Me.ErrorBox = New System.Windows.Forms.RichTextBox
        Me.MIText = New System.Windows.Forms.Label
        Me.LabelPicBkgPanelAll = New System.Windows.Forms.Label
        Me.boxAnswer = New System.Windows.Forms.TextBox
        Me.btnCorrectAns = New System.Windows.Forms.Button
        Me.ColorUpperLeft = New MideTix.ColorPicker
        Me.ColorLowerRight = New MideTix.ColorPicker
        Me.LabelRight = New System.Windows.Forms.Label
        Me.LabelLeft = New System.Windows.Forms.Label
        Me.LabelPicBkg = New System.Windows.Forms.Label
        Me.LblHistory = New System.Windows.Forms.Label
        Me.TimerFadeOut = New System.Windows.Forms.Timer(Me.components)
        Me.TimerFadeIn = New System.Windows.Forms.Timer(Me.components)
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog
        Me.TimerCursor = New System.Windows.Forms.Timer(Me.components)
        Me.ImageList48x16 = New System.Windows.Forms.ImageList(Me.components)
        Me.ImageList84x16 = New System.Windows.Forms.ImageList(Me.components)
        Me.ImageList25x16 = New System.Windows.Forms.ImageList(Me.components)
        Me.ImageList56x16 = New System.Windows.Forms.ImageList(Me.components)
        Me.ImageList68x16 = New System.Windows.Forms.ImageList(Me.components)
        Me.ImageList90x16 = New System.Windows.Forms.ImageList(Me.components)
        Me.ImageList124x16 = New System.Windows.Forms.ImageList(Me.components)
        Me.ImageList144x16 = New System.Windows.Forms.ImageList(Me.components)
        Me.ToolTipAlways = New System.Windows.Forms.ToolTip(Me.components)
        Me.ImageList158x16 = New System.Windows.Forms.ImageList(Me.components)
        Me.cmAddMemo = New System.Windows.Forms.ContextMenu
        Me.AddMemo2 = New System.Windows.Forms.MenuItem
        Me.AddMemoBar = New System.Windows.Forms.MenuItem
        Me.FolderBrowserDialog1 = New System.Windows.Forms.FolderBrowserDialog
        Me.PanelAll.SuspendLayout()
        Me.SearchPanel.SuspendLayout()
        Me.NewMemoPanel.SuspendLayout()
        Me.MenuPanel.SuspendLayout()
        Me.MemoPanel.SuspendLayout()
        Me.SuspendLayout()
        '
        'MainMenu1
        '
        Me.MainMenu1.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.ViewMenu, Me.LearnMenu, Me.ReviewMenu, Me.CurrentMemoMenu, Me.ActionsMenu, Me.InfoMenu, Me.HelpMenu, Me.ChatMenu, Me.RegisterMenu})
        Me.MainMenu1.RightToLeft = CType(resources.GetObject("MainMenu1.RightToLeft"), System.Windows.Forms.RightToLeft)
        '
        'ViewMenu
        '
        Me.ViewMenu.Enabled = CType(resources.GetObject("ViewMenu.Enabled"), Boolean)
        Me.ViewMenu.Index = 0
        Me.ViewMenu.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.ViewEllaMenu, Me.ViewToolTips, Me.MenuBarView2, Me.ViewHDRMenu, Me.MenuBarView1, Me.ViewDirPathMenu, Me.LearningVariablesMenu, Me.MenuBarView3, Me.ViewBoxAnswerMenu, Me.ViewRevQAMenu, Me.ViewRegFontMenu, Me.ViewAutoScaleMenu})
        Me.ViewMenu.Shortcut = CType(resources.GetObject("ViewMenu.Shortcut"), System.Windows.Forms.Shortcut)
        Me.ViewMenu.ShowShortcut = CType(resources.GetObject("ViewMenu.ShowShortcut"), Boolean)
        Me.ViewMenu.Text = resources.GetString("ViewMenu.Text")
        Me.ViewMenu.Visible = CType(resources.GetObject("ViewMenu.Visible"), Boolean)
        '
        'ViewEllaMenu
        '
        Me.ViewEllaMenu.Checked = True
        Me.ViewEllaMenu.Enabled = CType(resources.GetObject("ViewEllaMenu.Enabled"), Boolean)
        Me.ViewEllaMenu.Index = 0
        Me.ViewEllaMenu.Shortcut = CType(resources.GetObject("ViewEllaMenu.Shortcut"), System.Windows.Forms.Shortcut)
        Me.ViewEllaMenu.ShowShortcut = CType(resources.GetObject("ViewEllaMenu.ShowShortcut"), Boolean)
        Me.ViewEllaMenu.Text = resources.GetString("ViewEllaMenu.Text")
        Me.ViewEllaMenu.Visible = CType(resources.GetObject("ViewEllaMenu.Visible"), Boolean)
        '
        'ViewToolTips
        '
        Me.ViewToolTips.Checked = True
        Me.ViewToolTips.Enabled = CType(resources.GetObject("ViewToolTips.Enabled"), Boolean)
        Me.ViewToolTips.Index = 1
        Me.ViewToolTips.Shortcut = CType(resources.GetObject("ViewToolTips.Shortcut"), System.Windows.Forms.Shortcut)
        Me.ViewToolTips.ShowShortcut = CType(resources.GetObject("ViewToolTips.ShowShortcut"), Boolean)
        Me.ViewToolTips.Text = resources.GetString("ViewToolTips.Text")
        Me.ViewToolTips.Visible = CType(resources.GetObject("ViewToolTips.Visible"), Boolean)
        '
        'MenuBarView2
        '
        Me.MenuBarView2.Checked = True
        Me.MenuBarView2.Enabled = CType(resources.GetObject("MenuBarView2.Enabled"), Boolean)
        Me.MenuBarView2.Index = 2
        Me.MenuBarView2.Shortcut = CType(resources.GetObject("MenuBarView2.Shortcut"), System.Windows.Forms.Shortcut)
        Me.MenuBarView2.ShowShortcut = CType(resources.GetObject("MenuBarView2.ShowShortcut"), Boolean)
        Me.MenuBarView2.Text = resources.GetString("MenuBarView2.Text")
        Me.MenuBarView2.Visible = CType(resources.GetObject("MenuBarView2.Visible"), Boolean)
        '
        'ViewHDRMenu
        '
        Me.ViewHDRMenu.Enabled = CType(resources.GetObject("ViewHDRMenu.Enabled"), Boolean)
        Me.ViewHDRMenu.Index = 3
        Me.ViewHDRMenu.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.BkgGreen, Me.BkgBlack, Me.BkgPink, Me.BkgRed, Me.BkgLavender, Me.BkgWhite})
        Me.ViewHDRMenu.Shortcut = CType(resources.GetObject("ViewHDRMenu.Shortcut"), System.Windows.Forms.Shortcut)
        Me.ViewHDRMenu.ShowShortcut = CType(resources.GetObject("ViewHDRMenu.ShowShortcut"), Boolean)
        Me.ViewHDRMenu.Text = resources.GetString("ViewHDRMenu.Text")
        Me.ViewHDRMenu.Visible = CType(resources.GetObject("ViewHDRMenu.Visible"), Boolean)
        '
        'BkgGreen
        '
        Me.BkgGreen.Enabled = CType(resources.GetObject("BkgGreen.Enabled"), Boolean)
        Me.BkgGreen.Index = 0
        Me.BkgGreen.Shortcut = CType(resources.GetObject("BkgGreen.Shortcut"), System.Windows.Forms.Shortcut)
        Me.BkgGreen.ShowShortcut = CType(resources.GetObject("BkgGreen.ShowShortcut"), Boolean)
        Me.BkgGreen.Text = resources.GetString("BkgGreen.Text")
        Me.BkgGreen.Visible = CType(resources.GetObject("BkgGreen.Visible"), Boolean)
        '
        'BkgBlack
        '
        Me.BkgBlack.Enabled = CType(resources.GetObject("BkgBlack.Enabled"), Boolean)
        Me.BkgBlack.Index = 1
        Me.BkgBlack.Shortcut = CType(resources.GetObject("BkgBlack.Shortcut"), System.Windows.Forms.Shortcut)
        Me.BkgBlack.ShowShortcut = CType(resources.GetObject("BkgBlack.ShowShortcut"), Boolean)
        Me.BkgBlack.Text = resources.GetString("BkgBlack.Text")
        Me.BkgBlack.Visible = CType(resources.GetObject("BkgBlack.Visible"), Boolean)
        '
        'BkgPink
        '
        Me.BkgPink.Enabled = CType(resources.GetObject("BkgPink.Enabled"), Boolean)
        Me.BkgPink.Index = 2
        Me.BkgPink.Shortcut = CType(resources.GetObject("BkgPink.Shortcut"), System.Windows.Forms.Shortcut)
        Me.BkgPink.ShowShortcut = CType(resources.GetObject("BkgPink.ShowShortcut"), Boolean)
        Me.BkgPink.Text = resources.GetString("BkgPink.Text")
        Me.BkgPink.Visible = CType(resources.GetObject("BkgPink.Visible"), Boolean)
        '
        'BkgRed
        '
        Me.BkgRed.Enabled = CType(resources.GetObject("BkgRed.Enabled"), Boolean)
        Me.BkgRed.Index = 3
        Me.BkgRed.Shortcut = CType(resources.GetObject("BkgRed.Shortcut"), System.Windows.Forms.Shortcut)
        Me.BkgRed.ShowShortcut = CType(resources.GetObject("BkgRed.ShowShortcut"), Boolean)
        Me.BkgRed.Text = resources.GetString("BkgRed.Text")
        Me.BkgRed.Visible = CType(resources.GetObject("BkgRed.Visible"), Boolean)
        '
        'BkgLavender
        '
        Me.BkgLavender.Enabled = CType(resources.GetObject("BkgLavender.Enabled"), Boolean)
        Me.BkgLavender.Index = 4
        Me.BkgLavender.Shortcut = CType(resources.GetObject("BkgLavender.Shortcut"), System.Windows.Forms.Shortcut)
        Me.BkgLavender.ShowShortcut = CType(resources.GetObject("BkgLavender.ShowShortcut"), Boolean)
        Me.BkgLavender.Text = resources.GetString("BkgLavender.Text")
        Me.BkgLavender.Visible = CType(resources.GetObject("BkgLavender.Visible"), Boolean)
        '
        'BkgWhite
        '
        Me.BkgWhite.Enabled = CType(resources.GetObject("BkgWhite.Enabled"), Boolean)
        Me.BkgWhite.Index = 5
        Me.BkgWhite.Shortcut = CType(resources.GetObject("BkgWhite.Shortcut"), System.Windows.Forms.Shortcut)
        Me.BkgWhite.ShowShortcut = CType(resources.GetObject("BkgWhite.ShowShortcut"), Boolean)
        Me.BkgWhite.Text = resources.GetString("BkgWhite.Text")
        Me.BkgWhite.Visible = CType(resources.GetObject("BkgWhite.Visible"), Boolean)
        '
        'MenuBarView1
        '
        Me.MenuBarView1.Enabled = CType(resources.GetObject("MenuBarView1.Enabled"), Boolean)
        Me.MenuBarView1.Index = 4
        Me.MenuBarView1.Shortcut = CType(resources.GetObject("MenuBarView1.Shortcut"), System.Windows.Forms.Shortcut)
        Me.MenuBarView1.ShowShortcut = CType(resources.GetObject("MenuBarView1.ShowShortcut"), Boolean)
        Me.MenuBarView1.Text = resources.GetString("MenuBarView1.Text")
        Me.MenuBarView1.Visible = CType(resources.GetObject("MenuBarView1.Visible"), Boolean)
        '
        'ViewDirPathMenu
        '
        Me.ViewDirPathMenu.Enabled = CType(resources.GetObject("ViewDirPathMenu.Enabled"), Boolean)
        Me.ViewDirPathMenu.Index = 5
        Me.ViewDirPathMenu.Shortcut = CType(resources.GetObject("ViewDirPathMenu.Shortcut"), System.Windows.Forms.Shortcut)
        Me.ViewDirPathMenu.ShowShortcut = CType(resources.GetObject("ViewDirPathMenu.ShowShortcut"), Boolean)
        Me.ViewDirPathMenu.Text = resources.GetString("ViewDirPathMenu.Text")
        Me.ViewDirPathMenu.Visible = CType(resources.GetObject("ViewDirPathMenu.Visible"), Boolean)
        '
        'LearningVariablesMenu
        '
        Me.LearningVariablesMenu.Enabled = CType(resources.GetObject("LearningVariablesMenu.Enabled"), Boolean)
        Me.LearningVariablesMenu.Index = 6
        Me.LearningVariablesMenu.Shortcut = CType(resources.GetObject("LearningVariablesMenu.Shortcut"), System.Windows.Forms.Shortcut)
        Me.LearningVariablesMenu.ShowShortcut = CType(resources.GetObject("LearningVariablesMenu.ShowShortcut"), Boolean)
        Me.LearningVariablesMenu.Text = resources.GetString("LearningVariablesMenu.Text")
        Me.LearningVariablesMenu.Visible = CType(resources.GetObject("LearningVariablesMenu.Visible"), Boolean)
        '
        'MenuBarView3
        '
        Me.MenuBarView3.Enabled = CType(resources.GetObject("MenuBarView3.Enabled"), Boolean)
        Me.MenuBarView3.Index = 7
        Me.MenuBarView3.Shortcut = CType(resources.GetObject("MenuBarView3.Shortcut"), System.Windows.Forms.Shortcut)
        Me.MenuBarView3.ShowShortcut = CType(resources.GetObject("MenuBarView3.ShowShortcut"), Boolean)
        Me.MenuBarView3.Text = resources.GetString("MenuBarView3.Text")
        Me.MenuBarView3.Visible = CType(resources.GetObject("MenuBarView3.Visible"), Boolean)
        '
        'ViewBoxAnswerMenu
        '
        Me.ViewBoxAnswerMenu.Enabled = CType(resources.GetObject("ViewBoxAnswerMenu.Enabled"), Boolean)
        Me.ViewBoxAnswerMenu.Index = 8
        Me.ViewBoxAnswerMenu.Shortcut = CType(resources.GetObject("ViewBoxAnswerMenu.Shortcut"), System.Windows.Forms.Shortcut)
        Me.ViewBoxAnswerMenu.ShowShortcut = CType(resources.GetObject("ViewBoxAnswerMenu.ShowShortcut"), Boolean)
        Me.ViewBoxAnswerMenu.Text = resources.GetString("ViewBoxAnswerMenu.Text")
        Me.ViewBoxAnswerMenu.Visible = CType(resources.GetObject("ViewBoxAnswerMenu.Visible"), Boolean)
        '
        'ViewRevQAMenu
        '
        Me.ViewRevQAMenu.Enabled = CType(resources.GetObject("ViewRevQAMenu.Enabled"), Boolean)
        Me.ViewRevQAMenu.Index = 9
        Me.ViewRevQAMenu.Shortcut = CType(resources.GetObject("ViewRevQAMenu.Shortcut"), System.Windows.Forms.Shortcut)
        Me.ViewRevQAMenu.ShowShortcut = CType(resources.GetObject("ViewRevQAMenu.ShowShortcut"), Boolean)
        Me.ViewRevQAMenu.Text = resources.GetString("ViewRevQAMenu.Text")
        Me.ViewRevQAMenu.Visible = CType(resources.GetObject("ViewRevQAMenu.Visible"), Boolean)
        '
        'ViewRegFontMenu
        '
        Me.ViewRegFontMenu.Enabled = CType(resources.GetObject("ViewRegFontMenu.Enabled"), Boolean)
        Me.ViewRegFontMenu.Index = 10
        Me.ViewRegFontMenu.Shortcut = CType(resources.GetObject("ViewRegFontMenu.Shortcut"), System.Windows.Forms.Shortcut)
        Me.ViewRegFontMenu.ShowShortcut = CType(resources.GetObject("ViewRegFontMenu.ShowShortcut"), Boolean)
        Me.ViewRegFontMenu.Text = resources.GetString("ViewRegFontMenu.Text")
        Me.ViewRegFontMenu.Visible = CType(resources.GetObject("ViewRegFontMenu.Visible"), Boolean)
        '
        'ViewAutoScaleMenu
        '
        Me.ViewAutoScaleMenu.Enabled = CType(resources.GetObject("ViewAutoScaleMenu.Enabled"), Boolean)
        Me.ViewAutoScaleMenu.Index = 11
        Me.ViewAutoScaleMenu.Shortcut = CType(resources.GetObject("ViewAutoScaleMenu.Shortcut"), System.Windows.Forms.Shortcut)
        Me.ViewAutoScaleMenu.ShowShortcut = CType(resources.GetObject("ViewAutoScaleMenu.ShowShortcut"), Boolean)
        Me.ViewAutoScaleMenu.Text = resources.GetString("ViewAutoScaleMenu.Text")
        Me.ViewAutoScaleMenu.Visible = CType(resources.GetObject("ViewAutoScaleMenu.Visible"), Boolean)
        '
        'LearnMenu
        '
        Me.LearnMenu.Enabled = CType(resources.GetObject("LearnMenu.Enabled"), Boolean)
        Me.LearnMenu.Index = 1
        Me.LearnMenu.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.LearnShownMenu, Me.AddShownToMenu, Me.LearnEllaMenu, Me.MenuBarLearn})
        Me.LearnMenu.Shortcut = CType(resources.GetObject("LearnMenu.Shortcut"), System.Windows.Forms.Shortcut)
        Me.LearnMenu.ShowShortcut = CType(resources.GetObject("LearnMenu.ShowShortcut"), Boolean)
        Me.LearnMenu.Text = resources.GetString("LearnMenu.Text")
        Me.LearnMenu.Visible = CType(resources.GetObject("LearnMenu.Visible"), Boolean)
        '
        'LearnShownMenu
        '
        Me.LearnShownMenu.Enabled = CType(resources.GetObject("LearnShownMenu.Enabled"), Boolean)
        Me.LearnShownMenu.Index = 0
        Me.LearnShownMenu.Shortcut = CType(resources.GetObject("LearnShownMenu.Shortcut"), System.Windows.Forms.Shortcut)
        Me.LearnShownMenu.ShowShortcut = CType(resources.GetObject("LearnShownMenu.ShowShortcut"), Boolean)
        Me.LearnShownMenu.Text = resources.GetString("LearnShownMenu.Text")
        Me.LearnShownMenu.Visible = CType(resources.GetObject("LearnShownMenu.Visible"), Boolean)
        '
        'AddShownToMenu
        '
        Me.AddShownToMenu.Enabled = CType(resources.GetObject("AddShownToMenu.Enabled"), Boolean)
        Me.AddShownToMenu.Index = 1
        Me.AddShownToMenu.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItem2})
        Me.AddShownToMenu.Shortcut = CType(resources.GetObject("AddShownToMenu.Shortcut"), System.Windows.Forms.Shortcut)
        Me.AddShownToMenu.ShowShortcut = CType(resources.GetObject("AddShownToMenu.ShowShortcut"), Boolean)
        Me.AddShownToMenu.Text = resources.GetString("AddShownToMenu.Text")
        Me.AddShownToMenu.Visible = CType(resources.GetObject("AddShownToMenu.Visible"), Boolean)
        '
        'MenuItem2
        '
        Me.MenuItem2.Enabled = CType(resources.GetObject("MenuItem2.Enabled"), Boolean)
        Me.MenuItem2.Index = 0
        Me.MenuItem2.Shortcut = CType(resources.GetObject("MenuItem2.Shortcut"), System.Windows.Forms.Shortcut)
        Me.MenuItem2.ShowShortcut = CType(resources.GetObject("MenuItem2.ShowShortcut"), Boolean)
        Me.MenuItem2.Text = resources.GetString("MenuItem2.Text")
        Me.MenuItem2.Visible = CType(resources.GetObject("MenuItem2.Visible"), Boolean)
        '
        'LearnEllaMenu
        '
        Me.LearnEllaMenu.Enabled = CType(resources.GetObject("LearnEllaMenu.Enabled"), Boolean)
        Me.LearnEllaMenu.Index = 2
        Me.LearnEllaMenu.Shortcut = CType(resources.GetObject("LearnEllaMenu.Shortcut"), System.Windows.Forms.Shortcut)
        Me.LearnEllaMenu.ShowShortcut = CType(resources.GetObject("LearnEllaMenu.ShowShortcut"), Boolean)
        Me.LearnEllaMenu.Text = resources.GetString("LearnEllaMenu.Text")
        Me.LearnEllaMenu.Visible = CType(resources.GetObject("LearnEllaMenu.Visible"), Boolean)
        '
        'MenuBarLearn
        '
        Me.MenuBarLearn.Enabled = CType(resources.GetObject("MenuBarLearn.Enabled"), Boolean)
        Me.MenuBarLearn.Index = 3
        Me.MenuBarLearn.Shortcut = CType(resources.GetObject("MenuBarLearn.Shortcut"), System.Windows.Forms.Shortcut)
        Me.MenuBarLearn.ShowShortcut = CType(resources.GetObject("MenuBarLearn.ShowShortcut"), Boolean)
        Me.MenuBarLearn.Text = resources.GetString("MenuBarLearn.Text")
        Me.MenuBarLearn.Visible = CType(resources.GetObject("MenuBarLearn.Visible"), Boolean)
        '
        'ReviewMenu
        '
        Me.ReviewMenu.Enabled = CType(resources.GetObject("ReviewMenu.Enabled"), Boolean)
        Me.ReviewMenu.Index = 2
        Me.ReviewMenu.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MyLearnedMemosMenu, Me.MenuToday, Me.MenuBar3, Me.MemosSkippedMenu, Me.MemosNoActionMenu, Me.MenuSearchResults, Me.MenuBarBrowse})
        Me.ReviewMenu.Shortcut = CType(resources.GetObject("ReviewMenu.Shortcut"), System.Windows.Forms.Shortcut)
        Me.ReviewMenu.ShowShortcut = CType(resources.GetObject("ReviewMenu.ShowShortcut"), Boolean)
        Me.ReviewMenu.Text = resources.GetString("ReviewMenu.Text")
        Me.ReviewMenu.Visible = CType(resources.GetObject("ReviewMenu.Visible"), Boolean)
        '
        'MyLearnedMemosMenu
        '
        Me.MyLearnedMemosMenu.Enabled = CType(resources.GetObject("MyLearnedMemosMenu.Enabled"), Boolean)
        Me.MyLearnedMemosMenu.Index = 0
        Me.MyLearnedMemosMenu.Shortcut = CType(resources.GetObject("MyLearnedMemosMenu.Shortcut"), System.Windows.Forms.Shortcut)
        Me.MyLearnedMemosMenu.ShowShortcut = CType(resources.GetObject("MyLearnedMemosMenu.ShowShortcut"), Boolean)
        Me.MyLearnedMemosMenu.Text = resources.GetString("MyLearnedMemosMenu.Text")
        Me.MyLearnedMemosMenu.Visible = CType(resources.GetObject("MyLearnedMemosMenu.Visible"), Boolean)
        '
        'MenuToday
        '
        Me.MenuToday.Enabled = CType(resources.GetObject("MenuToday.Enabled"), Boolean)
        Me.MenuToday.Index = 1
        Me.MenuToday.Shortcut = CType(resources.GetObject("MenuToday.Shortcut"), System.Windows.Forms.Shortcut)
        Me.MenuToday.ShowShortcut = CType(resources.GetObject("MenuToday.ShowShortcut"), Boolean)
        Me.MenuToday.Text = resources.GetString("MenuToday.Text")
        Me.MenuToday.Visible = CType(resources.GetObject("MenuToday.Visible"), Boolean)
        '
        'MenuBar3
        '
        Me.MenuBar3.Enabled = CType(resources.GetObject("MenuBar3.Enabled"), Boolean)
        Me.MenuBar3.Index = 2
        Me.MenuBar3.Shortcut = CType(resources.GetObject("MenuBar3.Shortcut"), System.Windows.Forms.Shortcut)
        Me.MenuBar3.ShowShortcut = CType(resources.GetObject("MenuBar3.ShowShortcut"), Boolean)
        Me.MenuBar3.Text = resources.GetString("MenuBar3.Text")
        Me.MenuBar3.Visible = CType(resources.GetObject("MenuBar3.Visible"), Boolean)
        '
        'MemosSkippedMenu
        '
        Me.MemosSkippedMenu.Enabled = CType(resources.GetObject("MemosSkippedMenu.Enabled"), Boolean)
        Me.MemosSkippedMenu.Index = 3
        Me.MemosSkippedMenu.Shortcut = CType(resources.GetObject("MemosSkippedMenu.Shortcut"), System.Windows.Forms.Shortcut)
        Me.MemosSkippedMenu.ShowShortcut = CType(resources.GetObject("MemosSkippedMenu.ShowShortcut"), Boolean)
        Me.MemosSkippedMenu.Text = resources.GetString("MemosSkippedMenu.Text")
        Me.MemosSkippedMenu.Visible = CType(resources.GetObject("MemosSkippedMenu.Visible"), Boolean)
        '
        'MemosNoActionMenu
        '
        Me.MemosNoActionMenu.Enabled = CType(resources.GetObject("MemosNoActionMenu.Enabled"), Boolean)
        Me.MemosNoActionMenu.Index = 4
        Me.MemosNoActionMenu.Shortcut = CType(resources.GetObject("MemosNoActionMenu.Shortcut"), System.Windows.Forms.Shortcut)
        Me.MemosNoActionMenu.ShowShortcut = CType(resources.GetObject("MemosNoActionMenu.ShowShortcut"), Boolean)
        Me.MemosNoActionMenu.Text = resources.GetString("MemosNoActionMenu.Text")
        Me.MemosNoActionMenu.Visible = CType(resources.GetObject("MemosNoActionMenu.Visible"), Boolean)
        '
        'MenuSearchResults
        '
        Me.MenuSearchResults.Enabled = CType(resources.GetObject("MenuSearchResults.Enabled"), Boolean)
        Me.MenuSearchResults.Index = 5
        Me.MenuSearchResults.Shortcut = CType(resources.GetObject("MenuSearchResults.Shortcut"), System.Windows.Forms.Shortcut)
        Me.MenuSearchResults.ShowShortcut = CType(resources.GetObject("MenuSearchResults.ShowShortcut"), Boolean)
        Me.MenuSearchResults.Text = resources.GetString("MenuSearchResults.Text")
        Me.MenuSearchResults.Visible = CType(resources.GetObject("MenuSearchResults.Visible"), Boolean)
        '
        'MenuBarBrowse
        '
        Me.MenuBarBrowse.Enabled = CType(resources.GetObject("MenuBarBrowse.Enabled"), Boolean)
        Me.MenuBarBrowse.Index = 6
        Me.MenuBarBrowse.Shortcut = CType(resources.GetObject("MenuBarBrowse.Shortcut"), System.Windows.Forms.Shortcut)
        Me.MenuBarBrowse.ShowShortcut = CType(resources.GetObject("MenuBarBrowse.ShowShortcut"), Boolean)
        Me.MenuBarBrowse.Text = resources.GetString("MenuBarBrowse.Text")
        Me.MenuBarBrowse.Visible = CType(resources.GetObject("MenuBarBrowse.Visible"), Boolean)
        '
        'CurrentMemoMenu
        '
        Me.CurrentMemoMenu.Enabled = CType(resources.GetObject("CurrentMemoMenu.Enabled"), Boolean)
        Me.CurrentMemoMenu.Index = 3
        Me.CurrentMemoMenu.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.DateCreateMenu, Me.MenuBar, Me.EditMemoMenu, Me.CopyMemoMenu, Me.RemoveMemoMenu, Me.MenuBar2, Me.MoveMemoMenu, Me.Copy2FldrMenu, Me.MenuItem1, Me.LearnMenuHdr, Me.ImageMenuHdr})
        Me.CurrentMemoMenu.Shortcut = CType(resources.GetObject("CurrentMemoMenu.Shortcut"), System.Windows.Forms.Shortcut)
        Me.CurrentMemoMenu.ShowShortcut = CType(resources.GetObject("CurrentMemoMenu.ShowShortcut"), Boolean)
        Me.CurrentMemoMenu.Text = resources.GetString("CurrentMemoMenu.Text")
        Me.CurrentMemoMenu.Visible = CType(resources.GetObject("CurrentMemoMenu.Visible"), Boolean)
        '
        'DateCreateMenu
        '
        Me.DateCreateMenu.Enabled = CType(resources.GetObject("DateCreateMenu.Enabled"), Boolean)
        Me.DateCreateMenu.Index = 0
        Me.DateCreateMenu.Shortcut = CType(resources.GetObject("DateCreateMenu.Shortcut"), System.Windows.Forms.Shortcut)
        Me.DateCreateMenu.ShowShortcut = CType(resources.GetObject("DateCreateMenu.ShowShortcut"), Boolean)
        Me.DateCreateMenu.Text = resources.GetString("DateCreateMenu.Text")
        Me.DateCreateMenu.Visible = CType(resources.GetObject("DateCreateMenu.Visible"), Boolean)
        '
        'MenuBar
        '
        Me.MenuBar.Enabled = CType(resources.GetObject("MenuBar.Enabled"), Boolean)
        Me.MenuBar.Index = 1
        Me.MenuBar.Shortcut = CType(resources.GetObject("MenuBar.Shortcut"), System.Windows.Forms.Shortcut)
        Me.MenuBar.ShowShortcut = CType(resources.GetObject("MenuBar.ShowShortcut"), Boolean)
        Me.MenuBar.Text = resources.GetString("MenuBar.Text")
        Me.MenuBar.Visible = CType(resources.GetObject("MenuBar.Visible"), Boolean)
        '
        'EditMemoMenu
        '
        Me.EditMemoMenu.Enabled = CType(resources.GetObject("EditMemoMenu.Enabled"), Boolean)
        Me.EditMemoMenu.Index = 2
        Me.EditMemoMenu.Shortcut = CType(resources.GetObject("EditMemoMenu.Shortcut"), System.Windows.Forms.Shortcut)
        Me.EditMemoMenu.ShowShortcut = CType(resources.GetObject("EditMemoMenu.ShowShortcut"), Boolean)
        Me.EditMemoMenu.Text = resources.GetString("EditMemoMenu.Text")
        Me.EditMemoMenu.Visible = CType(resources.GetObject("EditMemoMenu.Visible"), Boolean)
        '
        'CopyMemoMenu
        '
        Me.CopyMemoMenu.Enabled = CType(resources.GetObject("CopyMemoMenu.Enabled"), Boolean)
        Me.CopyMemoMenu.Index = 3
        Me.CopyMemoMenu.Shortcut = CType(resources.GetObject("CopyMemoMenu.Shortcut"), System.Windows.Forms.Shortcut)
        Me.CopyMemoMenu.ShowShortcut = CType(resources.GetObject("CopyMemoMenu.ShowShortcut"), Boolean)
        Me.CopyMemoMenu.Text = resources.GetString("CopyMemoMenu.Text")
        Me.CopyMemoMenu.Visible = CType(resources.GetObject("CopyMemoMenu.Visible"), Boolean)
        '
        'RemoveMemoMenu
        '
        Me.RemoveMemoMenu.Enabled = CType(resources.GetObject("RemoveMemoMenu.Enabled"), Boolean)
        Me.RemoveMemoMenu.Index = 4
        Me.RemoveMemoMenu.Shortcut = CType(resources.GetObject("RemoveMemoMenu.Shortcut"), System.Windows.Forms.Shortcut)
        Me.RemoveMemoMenu.ShowShortcut = CType(resources.GetObject("RemoveMemoMenu.ShowShortcut"), Boolean)
        Me.RemoveMemoMenu.Text = resources.GetString("RemoveMemoMenu.Text")
        Me.RemoveMemoMenu.Visible = CType(resources.GetObject("RemoveMemoMenu.Visible"), Boolean)
        '
        'MenuBar2
        '
        Me.MenuBar2.Enabled = CType(resources.GetObject("MenuBar2.Enabled"), Boolean)
        Me.MenuBar2.Index = 5
        Me.MenuBar2.Shortcut = CType(resources.GetObject("MenuBar2.Shortcut"), System.Windows.Forms.Shortcut)
        Me.MenuBar2.ShowShortcut = CType(resources.GetObject("MenuBar2.ShowShortcut"), Boolean)
        Me.MenuBar2.Text = resources.GetString("MenuBar2.Text")
        Me.MenuBar2.Visible = CType(resources.GetObject("MenuBar2.Visible"), Boolean)
        '
        'MoveMemoMenu
        '
        Me.MoveMemoMenu.Enabled = CType(resources.GetObject("MoveMemoMenu.Enabled"), Boolean)
        Me.MoveMemoMenu.Index = 6
        Me.MoveMemoMenu.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.EmptyMenu5})
        Me.MoveMemoMenu.Shortcut = CType(resources.GetObject("MoveMemoMenu.Shortcut"), System.Windows.Forms.Shortcut)
        Me.MoveMemoMenu.ShowShortcut = CType(resources.GetObject("MoveMemoMenu.ShowShortcut"), Boolean)
        Me.MoveMemoMenu.Text = resources.GetString("MoveMemoMenu.Text")
        Me.MoveMemoMenu.Visible = CType(resources.GetObject("MoveMemoMenu.Visible"), Boolean)
        '
        'EmptyMenu5
        '
        Me.EmptyMenu5.Enabled = CType(resources.GetObject("EmptyMenu5.Enabled"), Boolean)
        Me.EmptyMenu5.Index = 0
        Me.EmptyMenu5.Shortcut = CType(resources.GetObject("EmptyMenu5.Shortcut"), System.Windows.Forms.Shortcut)
        Me.EmptyMenu5.ShowShortcut = CType(resources.GetObject("EmptyMenu5.ShowShortcut"), Boolean)
        Me.EmptyMenu5.Text = resources.GetString("EmptyMenu5.Text")
        Me.EmptyMenu5.Visible = CType(resources.GetObject("EmptyMenu5.Visible"), Boolean)
        '
        'Copy2FldrMenu
        '
        Me.Copy2FldrMenu.Enabled = CType(resources.GetObject("Copy2FldrMenu.Enabled"), Boolean)
        Me.Copy2FldrMenu.Index = 7
        Me.Copy2FldrMenu.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.EmptyMenu6})
        Me.Copy2FldrMenu.Shortcut = CType(resources.GetObject("Copy2FldrMenu.Shortcut"), System.Windows.Forms.Shortcut)
        Me.Copy2FldrMenu.ShowShortcut = CType(resources.GetObject("Copy2FldrMenu.ShowShortcut"), Boolean)
        Me.Copy2FldrMenu.Text = resources.GetString("Copy2FldrMenu.Text")
        Me.Copy2FldrMenu.Visible = CType(resources.GetObject("Copy2FldrMenu.Visible"), Boolean)
        '
        'EmptyMenu6
        '
        Me.EmptyMenu6.Enabled = CType(resources.GetObject("EmptyMenu6.Enabled"), Boolean)
        Me.EmptyMenu6.Index = 0
        Me.EmptyMenu6.Shortcut = CType(resources.GetObject("EmptyMenu6.Shortcut"), System.Windows.Forms.Shortcut)
        Me.EmptyMenu6.ShowShortcut = CType(resources.GetObject("EmptyMenu6.ShowShortcut"), Boolean)
        Me.EmptyMenu6.Text = resources.GetString("EmptyMenu6.Text")
        Me.EmptyMenu6.Visible = CType(resources.GetObject("EmptyMenu6.Visible"), Boolean)
        '
        'MenuItem1
        '
        Me.MenuItem1.Enabled = CType(resources.GetObject("MenuItem1.Enabled"), Boolean)
        Me.MenuItem1.Index = 8
        Me.MenuItem1.Shortcut = CType(resources.GetObject("MenuItem1.Shortcut"), System.Windows.Forms.Shortcut)
        Me.MenuItem1.ShowShortcut = CType(resources.GetObject("MenuItem1.ShowShortcut"), Boolean)
        Me.MenuItem1.Text = resources.GetString("MenuItem1.Text")
        Me.MenuItem1.Visible = CType(resources.GetObject("MenuItem1.Visible"), Boolean)
        '
        'LearnMenuHdr
        '
        Me.LearnMenuHdr.Enabled = CType(resources.GetObject("LearnMenuHdr.Enabled"), Boolean)
        Me.LearnMenuHdr.Index = 9
        Me.LearnMenuHdr.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.NewlyLearnedMenu, Me.SkippedMenu})
        Me.LearnMenuHdr.Shortcut = CType(resources.GetObject("LearnMenuHdr.Shortcut"), System.Windows.Forms.Shortcut)
        Me.LearnMenuHdr.ShowShortcut = CType(resources.GetObject("LearnMenuHdr.ShowShortcut"), Boolean)
        Me.LearnMenuHdr.Text = resources.GetString("LearnMenuHdr.Text")
        Me.LearnMenuHdr.Visible = CType(resources.GetObject("LearnMenuHdr.Visible"), Boolean)
        '
        'NewlyLearnedMenu
        '
        Me.NewlyLearnedMenu.Enabled = CType(resources.GetObject("NewlyLearnedMenu.Enabled"), Boolean)
        Me.NewlyLearnedMenu.Index = 0
        Me.NewlyLearnedMenu.Shortcut = CType(resources.GetObject("NewlyLearnedMenu.Shortcut"), System.Windows.Forms.Shortcut)
        Me.NewlyLearnedMenu.ShowShortcut = CType(resources.GetObject("NewlyLearnedMenu.ShowShortcut"), Boolean)
        Me.NewlyLearnedMenu.Text = resources.GetString("NewlyLearnedMenu.Text")
        Me.NewlyLearnedMenu.Visible = CType(resources.GetObject("NewlyLearnedMenu.Visible"), Boolean)
        '
        'SkippedMenu
        '
        Me.SkippedMenu.Enabled = CType(resources.GetObject("SkippedMenu.Enabled"), Boolean)
        Me.SkippedMenu.Index = 1
        Me.SkippedMenu.Shortcut = CType(resources.GetObject("SkippedMenu.Shortcut"), System.Windows.Forms.Shortcut)
        Me.SkippedMenu.ShowShortcut = CType(resources.GetObject("SkippedMenu.ShowShortcut"), Boolean)
        Me.SkippedMenu.Text = resources.GetString("SkippedMenu.Text")
        Me.SkippedMenu.Visible = CType(resources.GetObject("SkippedMenu.Visible"), Boolean)
        '
        'ImageMenuHdr
        '
        Me.ImageMenuHdr.Enabled = CType(resources.GetObject("ImageMenuHdr.Enabled"), Boolean)
        Me.ImageMenuHdr.Index = 10
        Me.ImageMenuHdr.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.ImageMenuShow, Me.ImageMenuSave, Me.ImageMenuCopy, Me.ImageMenuOpenWith, Me.ImageMenuHide})
        Me.ImageMenuHdr.Shortcut = CType(resources.GetObject("ImageMenuHdr.Shortcut"), System.Windows.Forms.Shortcut)
        Me.ImageMenuHdr.ShowShortcut = CType(resources.GetObject("ImageMenuHdr.ShowShortcut"), Boolean)
        Me.ImageMenuHdr.Text = resources.GetString("ImageMenuHdr.Text")
        Me.ImageMenuHdr.Visible = CType(resources.GetObject("ImageMenuHdr.Visible"), Boolean)
        '
        'ImageMenuShow
        '
        Me.ImageMenuShow.Enabled = CType(resources.GetObject("ImageMenuShow.Enabled"), Boolean)
        Me.ImageMenuShow.Index = 0
        Me.ImageMenuShow.Shortcut = CType(resources.GetObject("ImageMenuShow.Shortcut"), System.Windows.Forms.Shortcut)
        Me.ImageMenuShow.ShowShortcut = CType(resources.GetObject("ImageMenuShow.ShowShortcut"), Boolean)
        Me.ImageMenuShow.Text = resources.GetString("ImageMenuShow.Text")
        Me.ImageMenuShow.Visible = CType(resources.GetObject("ImageMenuShow.Visible"), Boolean)
        '
        'ImageMenuSave
        '
        Me.ImageMenuSave.Enabled = CType(resources.GetObject("ImageMenuSave.Enabled"), Boolean)
        Me.ImageMenuSave.Index = 1
        Me.ImageMenuSave.Shortcut = CType(resources.GetObject("ImageMenuSave.Shortcut"), System.Windows.Forms.Shortcut)
        Me.ImageMenuSave.ShowShortcut = CType(resources.GetObject("ImageMenuSave.ShowShortcut"), Boolean)
        Me.ImageMenuSave.Text = resources.GetString("ImageMenuSave.Text")
        Me.ImageMenuSave.Visible = CType(resources.GetObject("ImageMenuSave.Visible"), Boolean)
        '
        'ImageMenuCopy
        '
        Me.ImageMenuCopy.Enabled = CType(resources.GetObject("ImageMenuCopy.Enabled"), Boolean)
        Me.ImageMenuCopy.Index = 2
        Me.ImageMenuCopy.Shortcut = CType(resources.GetObject("ImageMenuCopy.Shortcut"), System.Windows.Forms.Shortcut)
        Me.ImageMenuCopy.ShowShortcut = CType(resources.GetObject("ImageMenuCopy.ShowShortcut"), Boolean)
        Me.ImageMenuCopy.Text = resources.GetString("ImageMenuCopy.Text")
        Me.ImageMenuCopy.Visible = CType(resources.GetObject("ImageMenuCopy.Visible"), Boolean)
        '
        'ImageMenuOpenWith
        '
        Me.ImageMenuOpenWith.Enabled = CType(resources.GetObject("ImageMenuOpenWith.Enabled"), Boolean)
        Me.ImageMenuOpenWith.Index = 3
        Me.ImageMenuOpenWith.Shortcut = CType(resources.GetObject("ImageMenuOpenWith.Shortcut"), System.Windows.Forms.Shortcut)
        Me.ImageMenuOpenWith.ShowShortcut = CType(resources.GetObject("ImageMenuOpenWith.ShowShortcut"), Boolean)
        Me.ImageMenuOpenWith.Text = resources.GetString("ImageMenuOpenWith.Text")
        Me.ImageMenuOpenWith.Visible = CType(resources.GetObject("ImageMenuOpenWith.Visible"), Boolean)
        '
        'ImageMenuHide
        '
        Me.ImageMenuHide.Enabled = CType(resources.GetObject("ImageMenuHide.Enabled"), Boolean)
        Me.ImageMenuHide.Index = 4
        Me.ImageMenuHide.Shortcut = CType(resources.GetObject("ImageMenuHide.Shortcut"), System.Windows.Forms.Shortcut)
        Me.ImageMenuHide.ShowShortcut = CType(resources.GetObject("ImageMenuHide.ShowShortcut"), Boolean)
        Me.ImageMenuHide.Text = resources.GetString("ImageMenuHide.Text")
        Me.ImageMenuHide.Visible = CType(resources.GetObject("ImageMenuHide.Visible"), Boolean)
        '
        'ActionsMenu
        '
        Me.ActionsMenu.Enabled = CType(resources.GetObject("ActionsMenu.Enabled"), Boolean)
        Me.ActionsMenu.Index = 4
        Me.ActionsMenu.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.SearchMenu, Me.SearchFolderMenu, Me.BarTools4, Me.AddMemoMenu, Me.NewFolderMenu, Me.BarTools1, Me.RandomMenu, Me.DeleteFolderMenu, Me.BarTools2, Me.RestartMenu, Me.RestartFolderMenu, Me.BarTools, Me.ExitMenu})
        Me.ActionsMenu.Shortcut = CType(resources.GetObject("ActionsMenu.Shortcut"), System.Windows.Forms.Shortcut)
        Me.ActionsMenu.ShowShortcut = CType(resources.GetObject("ActionsMenu.ShowShortcut"), Boolean)
        Me.ActionsMenu.Text = resources.GetString("ActionsMenu.Text")
        Me.ActionsMenu.Visible = CType(resources.GetObject("ActionsMenu.Visible"), Boolean)
        '
        'SearchMenu
        '
        Me.SearchMenu.Enabled = CType(resources.GetObject("SearchMenu.Enabled"), Boolean)
        Me.SearchMenu.Index = 0
        Me.SearchMenu.Shortcut = CType(resources.GetObject("SearchMenu.Shortcut"), System.Windows.Forms.Shortcut)
        Me.SearchMenu.ShowShortcut = CType(resources.GetObject("SearchMenu.ShowShortcut"), Boolean)
        Me.SearchMenu.Text = resources.GetString("SearchMenu.Text")
        Me.SearchMenu.Visible = CType(resources.GetObject("SearchMenu.Visible"), Boolean)
        '
        'SearchFolderMenu
        '
        Me.SearchFolderMenu.Enabled = CType(resources.GetObject("SearchFolderMenu.Enabled"), Boolean)
        Me.SearchFolderMenu.Index = 1
        Me.InitializeComponentPart2()
        Me.InitializeComponentPart3()
        Me.InitializeComponentPart4()
        Me.InitializeComponentPart5()
        Me.InitializeComponentPart6()
        Me.InitializeComponentPart7()
    End Sub

End Class
