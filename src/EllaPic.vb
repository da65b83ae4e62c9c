' Runs a picture form that fades in when StartTimerFadeIn is called, and passes focus back to its
' owner when it is clicked or focused.
Option Compare Text
Option Explicit On 

Public Class EllaPic

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

    Dim isFirstScreen As Boolean


    Private Sub EllaPic_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        isFirstScreen = True

    End Sub

    ''' <summary>
    ''' The click and focus overrides both drop TopMost, so the owner form is not kept behind this
    ''' one.
    ''' </summary>
    Protected Overrides Sub OnClick(ByVal e As System.EventArgs)
        Me.Owner.Focus()
        Me.TopMost = False
    End Sub

    Protected Overrides Sub OnGotFocus(ByVal e As System.EventArgs)
        Me.Owner.Focus()
        Me.TopMost = False
    End Sub


    Dim DoneUP As Boolean

    Public Sub StartTimerFadeIn()

        ' The first call after Load only clears isFirstScreen and shows nothing; later calls start
        ' at opacity 0.03.
        If isFirstScreen Then
            isFirstScreen = False
            Exit Sub
        End If

        Me.Opacity = 0.03
        Me.Show()

        TimerFadeIn.Interval = 30
        TimerFadeIn.Enabled = True
        DoneUP = False

    End Sub

    Private Sub TimerFadeIn_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TimerFadeIn.Tick

        ' Opacity rises 0.03 every 30 ms, reaching full in about 34 ticks, roughly one second; the
        ' timer then stops.
        If Not DoneUP Then
            Me.Opacity += 0.03
            If Me.Opacity >= 1 Then DoneUP = True
        Else
            TimerFadeIn.Enabled = False
            Me.Opacity = 1
        End If
    End Sub

End Class
