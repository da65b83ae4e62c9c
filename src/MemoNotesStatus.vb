' A read-only status dialog for the memo record at ADM.cDM. On load it fills text boxes with the
' record's creation, modification, learned and review dates, review span, folder and notes. Fields
' that don't apply are blanked and greyed. Dates are stored as integer day counts and shown as
' text through DayCount2Str. The learning status, derived from the review span, decides which date
' fields are shown, and the span's sign alone decides the span and next-review fields.
Option Compare Text
Option Explicit On 
Option Strict Off
Public Class MemoNotesStatus

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

#Region "Form Layout Click/Enter/Leave/Load"

    Private Sub btnClose_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnClose.Click
        ' Close, not Dispose: under Mono a modal form disposed in place leaves its owner disabled.
        Me.Close()
    End Sub

    Private Sub btnClose_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnClose.MouseEnter
        ' Images 1 and 3 are the hover pair; 0 and 2 are the normal pair, restored on leave and on
        ' load.
        btnClose.Image = ImageList56x16.Images.Item(1)
        btnClose.BackgroundImage = ImageList56x16.Images.Item(3)
    End Sub

    Private Sub btnClose_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnClose.MouseLeave
        btnClose.Image = ImageList56x16.Images.Item(0)
        btnClose.BackgroundImage = ImageList56x16.Images.Item(2)
    End Sub

    Private Sub MemoNotesStatus_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        btnClose.Image = ImageList56x16.Images.Item(0)
        btnClose.BackgroundImage = ImageList56x16.Images.Item(2)

        BoxDateCreated.Text = DayCount2Str(ADM.cDM.DayBuilt)
        BoxLastMod.Text = DayCount2Str(ADM.cDM.DayMod)
        BoxLearnStatus.text = getMemoLearningStatus()


        '' DISABLES DATE FIELDS NEVER LEARNED OR SKIPPED
        If Not Util.LikeAnyStar(BoxLearnStatus.Text, "Skipped", "Not Learned") Then
            BoxDayLearned.Text = MemoDayLearned()
            BoxLastRev.Text = MemoDayRev()
        Else
            BoxDayLearned.Text = ""
            BoxLastRev.Text = ""
            ' Light grey marks a field that does not apply to this memo.
            BoxDayLearned.BackColor = _
            System.Drawing.ColorTranslator.FromHtml("237,237,237")
            BoxLastRev.BackColor = _
                System.Drawing.ColorTranslator.FromHtml("237,237,237")

            LblFirstLearned.Enabled = False
            LblLastReview.Enabled = False
        End If
        '' DISABLES REVIEW FIELDS FOR SKIPPED OR NOT LEARNED MEMOS
        Dim tRevSpan As Integer = ADM.cDM.ReviewSpan
        ' Any negative span, whether Not Learned or Skipped, has no review schedule, so both
        ' review fields are blanked.
        If tRevSpan >= 0 Then
            BoxRevSpan.Text = tRevSpan.ToString
            BoxNextRev.Text = MemoRevDate()
        Else
            BoxRevSpan.Text = ""
            BoxNextRev.Text = ""
            BoxRevSpan.BackColor = _
               System.Drawing.ColorTranslator.FromHtml("237,237,237")
            BoxNextRev.BackColor = _
                System.Drawing.ColorTranslator.FromHtml("237,237,237")
            LblRevSpan.Enabled = False
            LblNextRev.Enabled = False
        End If

        BoxFolder.Text = " " & ADM.cDM.Dir
        BoxNotes.Text = ADM.cDM.Notes
        If Trim(BoxNotes.Text) = "" Then
            BoxNotes.Text = "No Notes have been saved for this Memo." & _
                "  You may add or change Notes by selecting ""Edit Memo"" (shortcut F3) in the ""Current Memo"" menu list."
        End If
        btnStopFocusSelect()
    End Sub

    ''' <summary>
    ''' Span thresholds: -100 or lower gives Skipped, -1 to -99 gives Not Learned, and 0 or above
    ''' gives Learned.
    ''' </summary>
    Private Function getMemoLearningStatus() As String
        Dim tSpan As Integer = ADM.cDM.ReviewSpan
        If tSpan < -99 Then
            Return "Skipped"
        ElseIf tSpan < 0 Then
            Return "Not Learned"
        Else
            Return "Learned"
        End If
    End Function
    ''' <summary>
    ''' Shows the memo's due day, but an overdue memo (Day earlier than Mem.TodayCount) shows today
    ''' instead.
    ''' </summary>
    Private Function MemoRevDate() As String
        If Mem.TodayCount > ADM.cDM.Day Then
            Return DayCount2Str(Mem.TodayCount)
        Else
            Return DayCount2Str(ADM.cDM.Day)
        End If
    End Function
    ''' <summary>
    ''' A day count of zero or below is treated as never set.
    ''' </summary>
    Private Function MemoDayLearned() As String
        If ADM.cDM.DayLearned <= 0 Then
            Return ("Not Learned")
        Else
            Return DayCount2Str(ADM.cDM.DayLearned)
        End If
    End Function
    Private Function MemoDayRev() As String
        If ADM.cDM.DayRev <= 0 Then
            Return ("Not Learned")
        Else
            Return DayCount2Str(ADM.cDM.DayRev)
        End If
    End Function
    ''' <summary>
    ''' Day counts are offsets from 1 Jan 2007, so 40 gives 10 Feb 2007, shown as "2007.2.10", with
    ''' month and day not zero-padded.
    ''' </summary>
    Public Shared Function DayCount2Str(ByVal pDay As Integer) As String
        Dim tDate As New DateTime(2007, 1, 1)
        tDate = tDate.AddDays(pDay)
        Dim tString(4) As String
        tString(0) = tDate.Year.ToString
        tString(1) = "."
        tString(2) = tDate.Month.ToString
        tString(3) = "."
        tString(4) = tDate.Day.ToString
        DayCount2Str = String.Concat(tString)
    End Function

#End Region

#Region "KeyEvents"

    ''' <summary>
    ''' &amp;H100 and &amp;H104 are the key-down and system-key-down messages. The base call still
    ''' runs, so keys are never swallowed here.
    ''' </summary>
    Protected Overrides Function ProcessCmdKey(ByRef msg As System.Windows.Forms.Message, ByVal keyData As System.Windows.Forms.Keys) As Boolean
        If msg.Msg = &H100 Or msg.Msg = &H104 Then
            Select Case keyData
                Case Keys.Escape
                    btnClose.PerformClick()
                Case Keys.Enter
                    ' Enter closes only when Close has focus, because load parks focus on btnStop.
                    If btnClose.Focused Then
                        btnClose.PerformClick()
                    End If
            End Select
        End If
        Return MyBase.ProcessCmdKey(msg, keyData)
    End Function
#End Region

#Region "Botton UI Buttonns"

    ''' <summary>
    ''' Moves initial focus off the Close button so a stray Enter at open does not close the dialog.
    ''' </summary>
    Private Sub btnStopFocusSelect()
        btnStop.Select()
        btnStop.Focus()
    End Sub

    Private Sub MenuBox_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkClickedEventArgs) Handles BoxNotes.LinkClicked
        Try
            ' Hands the clicked link text to the shell; any failure is ignored.
            Process.Start(e.LinkText)
        Catch ex As Exception '' no error reporting
        End Try
    End Sub


#End Region
    
End Class
