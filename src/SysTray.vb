' Starts the program through a splash form and keeps it alive in a message loop with no main form,
' while the hidden tray form reads settings on load, warns if another copy of the process is
' running, and fades in the main window. The module holds the single tray form and main window
' that the whole program shares. Hiding to the notification area and reopening from the tray share
' the isMaximized flag, so a maximized window comes back maximized. Two enums list element shapes
' and the numbered steps of a session.
Option Compare Text
Option Explicit On
Option Strict On
#Region " Imports Statements "
Imports System.Runtime.Serialization.Formatters.Soap
Imports System.Runtime.Serialization.Formatters.Binary
Imports System.Data.OleDb
Imports System.Drawing.Drawing2D
#End Region
Module Mod1
    ''' <summary>
    ''' Created once when the module is first used; the same main window is hidden and shown again
    ''' rather than rebuilt, so its state survives trips to the tray.
    ''' </summary>
    Public aSysTray As New SysTray
    Public aGWB As New GWB
    Sub Main()
        ' The splash fades in and out, then shows the tray form, whose Load starts everything; the
        ' designer sets Opacity 0, Minimized and no taskbar button, so that form itself stays unseen.
        Call New BelsaTixLogo().Show()
        ' Runs the message loop with no main form, so closing a form does not end the process;
        ' only Application.Exit from the tray Exit item ends the loop.
        Application.Run()

    End Sub
End Module
Partial Public Class SysTray

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

    Public BeginTime As Date
    Private Shared isMaximized As Boolean
    Private Sub SysTray_Load(ByVal sender As System.Object, _
        ByVal e As System.EventArgs) Handles MyBase.Load


        BeginTime = System.DateTime.Now

        ' Only warns; startup carries on even when another copy is found.
        If PrevInstance() = True Then
            MessageBox.Show("Other copies of MideTix are running.  This may cause " & _
                Chr(13) & Chr(10) & _
                                "confusion and use too much computer RAM memory. " & Chr(13) & Chr(10) & _
                            "Please check the Taskbar, including any hidden icons. ", _
                            " MideTix is Already Running ", MessageBoxButtons.OK, MessageBoxIcon.Warning, _
                            MessageBoxDefaultButton.Button1, MessageBoxOptions.DefaultDesktopOnly)

        End If
        Dim thr As System.Threading.Thread = New System.Threading.Thread(AddressOf showProgressBar)
        GWB.PBvisible = True

        ' Settings must be read before the main window is shown so the AutoScale choice is in
        ' place when it first lays out; startGWB reads them again.
        Settings.readFile()
        If MideTix.Settings.AutoScale Then
            aGWB.AutoScale = True
        Else
            aGWB.AutoScale = False
        End If


        SysTrayIcon.Visible = False
        startGWB()
    End Sub
    Public Sub TrayMenuOpen_Click(ByVal sender As System.Object, _
      ByVal e As System.EventArgs) Handles TrayMenuOpen.Click, _
        SysTrayIcon.DoubleClick

        BeginTime = System.DateTime.Now

        aGWB.ShowInTaskbar = True

        SysTrayIcon.Visible = False
        ' Restores the maximized state that keepActiveInNotificationArea recorded before it set
        ' the window back to Normal.
        If isMaximized = True Then
            aGWB.WindowState = FormWindowState.Maximized
        End If

        aGWB.InitializeTimerFadeIn()

    End Sub

    Private Sub startGWB()
        Settings.readFile()
        If MideTix.Settings.AutoScale Then
            aGWB.AutoScale = True
        Else
            aGWB.AutoScale = False
        End If


        SysTrayIcon.Visible = False

        aGWB.InitializeTimerFadeIn()
        aGWB.Show()

    End Sub

    Private Sub TrayMenuAbout_Click(ByVal sender As System.Object, _
       ByVal e As System.EventArgs) Handles TrayMenuAbout.Click
        Dim AboutForm As New MideTix.AboutBox

        With AboutForm
            .AppMoreInfo &= Environment.NewLine
            .AppMoreInfo &= Environment.NewLine
            .AppMoreInfo &= "       http://www.vendor.example" & Environment.NewLine
            .AppMoreInfo &= Environment.NewLine
            .AppMoreInfo &= "       mailto:support@vendor.example?subject=I-have-a-question"
            .ShowDialog(Me)
            .Dispose()
        End With

    End Sub

    Private Sub TrayMenuOnline_Click(ByVal sender As System.Object, _
       ByVal e As System.EventArgs) Handles TrayMenuOnline.Click
        Process.Start("http://www.vendor.example")
    End Sub

    Private Sub TrayMenuExit_Click(ByVal sender As System.Object, _
       ByVal e As System.EventArgs) Handles TrayMenuExit.Click
        Application.Exit()
    End Sub
    ''' <summary>
    ''' The name list includes this process, so two running copies give a length of 2 and a result
    ''' of True, and one copy gives False.
    ''' </summary>
    Public Function PrevInstance() As Boolean
        ' Look for another copy of this process
        If Process.GetProcessesByName(Process.GetCurrentProcess.ProcessName).Length > 1 Then
            PrevInstance = True
        Else
            PrevInstance = False
        End If
    End Function

    Private Sub showProgressBar()
        Dim aDlg As New ProgressBar
        aDlg.ShowDialog()
    End Sub
    Public Sub keepActiveInNotificationArea()
        aGWB.Hide()

        ' The window is reset to Normal while hidden, and the shared flag keeps the maximized
        ' choice for the next reopen.
        If aGWB.WindowState = FormWindowState.Maximized Then

            aGWB.WindowState = FormWindowState.Normal
            isMaximized = True
        Else
            isMaximized = False
        End If
        ' Playback is stopped and the picture hidden so neither keeps running while only the tray
        ' icon shows.
        aGWB.CtlPlayer1.StopPlaying()
        aGWB.myEllaPic.Hide()

        aGWB.ShowInTaskbar = False
        SysTrayIcon.Visible = True
        Dim sEndDate As String = System.DateTime.Now.ToLongDateString

    End Sub

End Class

''' <summary>
''' Stored as a Byte, so any added values must stay within 0 to 255.
''' </summary>
Public Enum ElementStyle As Byte
    Square = 0
    Circle = 1
End Enum

''' <summary>
''' Values run one after another from 0 to 23; each scan step comes as a pair, with the Q member
''' even and the A member one higher.
''' </summary>
Public Enum s As Integer
    None = 0
    Chat = 1
    Intro = 2
    ProcessIntroResp = 3
    GiveMLAnswer = 4
    ProcessMLScore = 5
    ProcessNMResp = 6
    GiveNMAnswer = 7
    ProcessNMScore = 8
    CompleteFinish = 9
    VolTimeFinish = 10
    ScheduledRev = 11
    MyLearnedMemosScanQ = 12
    MyLearnedMemosScanA = 13
    MySkippedMemosScanQ = 14
    MySkippedMemosScanA = 15
    MemosNotLearnedScanQ = 16
    MemosNotLearnedScanA = 17
    SearchScanQ = 18
    SearchScanA = 19
    MemoDirScanQ = 20
    MemoDirScanA = 21
    TodayScanQ = 22
    TodayScanA = 23
End Enum
