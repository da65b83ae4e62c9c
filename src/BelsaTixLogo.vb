' Shows a splash form that fades in, holds, fades out and then hands over to Mod1.aSysTray. Load
' sizes the form, sets the wait cursor and starts Timer1. Each 20 ms tick then advances one stage,
' tracked by the DoneUP and DoneDOWN flags and PauseCount.
Option Compare Text
Option Explicit On 

Public Class BelsaTixLogo

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

    Private Sub BelsaTixLogo_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Height = 360
        Width = 348
        Activate()

        System.Windows.Forms.Cursor.Current = Cursors.WaitCursor
        InitializeTimer1()

    End Sub

    Dim DoneUP As Boolean = False
    Dim DonePAUSE As Boolean = False
    Dim DoneDOWN As Boolean = False
    Dim PauseCount As Double

    Private Sub InitializeTimer1()

        Timer1.Interval = 20
        Timer1.Enabled = True
        PauseCount = 0

        Height = 360
        Width = 348

    End Sub

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick

        If Not DoneUP Then
            Me.Opacity += 0.03
            If Me.Opacity >= 1 Then DoneUP = True
        ElseIf PauseCount < 1 Then
            PauseCount += 0.1
        ElseIf Not DoneDOWN Then
            Me.Opacity -= 0.03
            If Me.Opacity <= 0 Then DoneDOWN = True
        Else
            ' The final stage restores the cursor changed in Load, shows Mod1.aSysTray and closes
            ' the splash.
            System.Windows.Forms.Cursor.Current = Cursors.Default
            Mod1.aSysTray.Show()
            Me.Close()
        End If

    End Sub

End Class
