' Declares the main window as a Windows Forms form. It holds shared timestamps and a completion
' flag that can be read without an instance, and creates one RichTextEdit and one EllaPic for each
' form. It also declares the window's menu items, timers, image lists, tooltips and search
' controls. Option Compare Text makes string comparisons in this file case-insensitive. Option
' Strict Off permits late binding and implicit narrowing conversions.
Option Compare Text
Option Strict Off
Option Explicit On 

Imports System
Imports System.Drawing.Text
Imports Microsoft.DirectX.AudioVideoPlayback
Imports System.Threading


Partial Public Class GWB

    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' These are Shared, so one value serves every GWB instance. Assigning Nothing to a DateTime
    ''' yields DateTime.MinValue, so these read as MinValue until something assigns them.
    ''' </summary>
    Public Shared BeginTime As DateTime = Nothing
    Public Shared LoadBeginTime As DateTime = Nothing
    Public Shared LoadEndTime As DateTime = Nothing
    Public Shared DoneDOWN As Boolean = False


    ''' <summary>
    ''' Field initializers run right after MyBase.New and before the rest of the constructor body,
    ''' so both objects already exist when InitializeComponent runs.
    ''' </summary>
    Friend WithEvents RTBE As RichTextEdit = New RichTextEdit()

    '******************
    Friend WithEvents myEllaPic As EllaPic = New EllaPic()
    '******************


    Public Sub New()
        ' The base Form constructor must be the first statement before any control setup.
        MyBase.New()
        InitializeComponent()

        ' This style lets the form accept a BackColor whose alpha is below 255. It is set after
        ' InitializeComponent has run.
        SetStyle(ControlStyles.SupportsTransparentBackColor, True)



    End Sub

    ''' <summary>
    ''' Disposing the form runs InitializeTimerFadeOut, and the disposing argument is not read.
    ''' </summary>
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)

        InitializeTimerFadeOut()

    End Sub

    ''' <summary>
    ''' WithEvents lets Handles clauses in this class bind to each object's events. Assigning a new
    ''' object to one of these fields moves those handlers to it.
    ''' </summary>
    Friend WithEvents TipsMenu As System.Windows.Forms.MenuItem
    Friend WithEvents ShortCutsMenu As System.Windows.Forms.MenuItem
    Friend WithEvents HelpMenu As System.Windows.Forms.MenuItem
    Friend WithEvents AboutMenu As System.Windows.Forms.MenuItem
    Friend WithEvents FileTestMenu As System.Windows.Forms.MenuItem

    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip

    Friend WithEvents LicenseMenu As System.Windows.Forms.MenuItem
    Friend WithEvents ViewEllaMenu As System.Windows.Forms.MenuItem
    Friend WithEvents ViewRegFontMenu As System.Windows.Forms.MenuItem

    Friend WithEvents BkgWhite As System.Windows.Forms.MenuItem
    Friend WithEvents BkgGreen As System.Windows.Forms.MenuItem
    Friend WithEvents BkgLavender As System.Windows.Forms.MenuItem
    Friend WithEvents BkgRed As System.Windows.Forms.MenuItem
    Friend WithEvents BkgPink As System.Windows.Forms.MenuItem

    Friend WithEvents HelpTopicsMenu As System.Windows.Forms.MenuItem
    Friend WithEvents ProgressMenu As System.Windows.Forms.MenuItem
    Friend WithEvents ReviewMenu As System.Windows.Forms.MenuItem
    Friend WithEvents MyLearnedMemosMenu As System.Windows.Forms.MenuItem
    Friend WithEvents ViewHDRMenu As System.Windows.Forms.MenuItem
    Friend WithEvents ExitMenu As System.Windows.Forms.MenuItem
    Friend WithEvents RestartMenu As System.Windows.Forms.MenuItem
    Friend WithEvents ProgramPerfMenu As System.Windows.Forms.MenuItem
    Friend WithEvents ActionsMenu As System.Windows.Forms.MenuItem
    Friend WithEvents ViewMenu As System.Windows.Forms.MenuItem
    Friend WithEvents MemosNoActionMenu As System.Windows.Forms.MenuItem
    ''' <summary>
    ''' Windows Forms timers raise Tick on the UI thread, so their handlers can update these
    ''' controls without marshalling.
    ''' </summary>
    Friend WithEvents TimerFadeOut As System.Windows.Forms.Timer
    Friend WithEvents TimerFadeIn As System.Windows.Forms.Timer
    Friend WithEvents AddMemoMenu As System.Windows.Forms.MenuItem
    Friend WithEvents RemoveMemoMenu As System.Windows.Forms.MenuItem
    Friend WithEvents EditMemoMenu As System.Windows.Forms.MenuItem
    Friend WithEvents InfoMenu As System.Windows.Forms.MenuItem
    Friend WithEvents ViewToolTips As System.Windows.Forms.MenuItem
    Friend WithEvents TimerCursor As System.Windows.Forms.Timer
    Friend WithEvents DateCreateMenu As System.Windows.Forms.MenuItem
    Friend WithEvents CurrentMemoMenu As System.Windows.Forms.MenuItem
    Friend WithEvents ImageList48x16 As System.Windows.Forms.ImageList
    Friend WithEvents ImageList84x16 As System.Windows.Forms.ImageList
    Friend WithEvents ImageList25x16 As System.Windows.Forms.ImageList
    Friend WithEvents ImageList56x16 As System.Windows.Forms.ImageList
    Friend WithEvents ImageList68x16 As System.Windows.Forms.ImageList
    Friend WithEvents ImageList90x16 As System.Windows.Forms.ImageList
    Friend WithEvents ImageList124x16 As System.Windows.Forms.ImageList
    Friend WithEvents ImageList144x16 As System.Windows.Forms.ImageList
    Friend WithEvents ToolTipAlways As System.Windows.Forms.ToolTip
    Friend WithEvents MenuSearchResults As System.Windows.Forms.MenuItem
    Friend WithEvents PanelAll As System.Windows.Forms.Panel
    Friend WithEvents RadioComplete As System.Windows.Forms.RadioButton
    Friend WithEvents RadioAllTerms As System.Windows.Forms.RadioButton
    Friend WithEvents RadioBest As System.Windows.Forms.RadioButton
    Friend WithEvents TextBoxSearch As System.Windows.Forms.TextBox

End Class
