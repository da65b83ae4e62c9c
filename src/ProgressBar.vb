Option Strict On
Option Explicit On

''' <summary>
''' The loading dialog shown while the main window starts; it closes itself once GWB.PBvisible
''' turns False.
''' </summary>
Public Class ProgressBar
    Inherits Form

    ''' <summary>
    ''' The dialog is not told when loading ends. Instead, it checks GWB.PBvisible every 100 ms, so
    ''' it closes up to one tick after the flag turns False.
    ''' </summary>
    Private WithEvents TimerPoll As New Timer

    Public Sub New()
        Text = "MideTix"
        FormBorderStyle = FormBorderStyle.FixedToolWindow
        StartPosition = FormStartPosition.CenterScreen
        ClientSize = New Size(260, 60)
        Dim lbl As New Label
        lbl.SetBounds(10, 8, 240, 18)
        lbl.Text = "Loading MideTix . . ."
        ' The full name is needed because, inside this class, the bare name ProgressBar means this
        ' form rather than the library's control.
        Dim bar As New System.Windows.Forms.ProgressBar
        bar.SetBounds(10, 30, 240, 18)
        bar.Style = ProgressBarStyle.Marquee
        Controls.AddRange(New Control() {lbl, bar})
        TimerPoll.Interval = 100
        TimerPoll.Start()
    End Sub

    ''' <summary>
    ''' Stopping the timer before Close keeps a later tick from closing the form a second time.
    ''' </summary>
    Private Sub TimerPoll_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles TimerPoll.Tick
        If Not GWB.PBvisible Then
            TimerPoll.Stop()
            Close()
        End If
    End Sub
End Class
