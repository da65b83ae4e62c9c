' Shows the memo folder named by the shared fFolder and re-sorts that folder's memos by whichever
' radio button is checked. Load and the Sort button both fetch the folder's MemoDir through
' GetMemoDir(fFolder), so fFolder must be set before the form opens. A sort reorders the fetched
' MemoDir and stores it back into MemoDirs at its own Index. Mouse-over swaps button images taken
' from ImageList56x16, and ProcessCmdKey maps Escape and Enter onto the two buttons.
Option Compare Text

Imports System.Windows.Forms
Imports System.ComponentModel

Partial Public Class SortMemoDir
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Shared, so the caller assigns it on the class before showing the form; Load and
    ''' btnSort_Click both read it.
    ''' </summary>
    Public Shared fFolder As String

	Public Sub New()
		MyBase.New()

		'This call is required by the Windows Form Designer.
        Me.InitializeComponent()
		'Add any initialization after the InitializeComponent() call

	End Sub

    Private Sub SortMemoDir_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        '========================================================
        ' OnLoad, give folder info to form.
        '========================================================

            btnClose.Image = ImageList56x16.Images(0)
            ' Close uses image pairs 0/2 at rest and 1/3 under the mouse; the MouseEnter and
            ' MouseLeave handlers below must keep these same indices.
            btnClose.BackgroundImage = ImageList56x16.Images(2)

            btnSort.Image = ImageList56x16.Images(4)
            btnSort.BackgroundImage = ImageList56x16.Images(6)

        BoxFolder.Text = " " & fFolder

        ' Shows the memo count as text, e.g. a folder holding 12 memos shows "12".
        BoxMemos.Text = GetMemoDir(fFolder).DirMemos.Count.ToString

        lblNotice.Text = "Current Memo Order:  no change"

        ' Starts focus on btnStop, so Enter does not go to Close until the user moves focus there.
        btnStopFocusSelect()

    End Sub

    Private Sub btnClose_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnClose.Click
        ' Close, not Dispose: under Mono a modal form disposed in place leaves its owner disabled.
        Me.Close()
    End Sub

    Private Sub btnClose_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnClose.MouseEnter
        btnClose.Image = ImageList56x16.Images(1)
        btnClose.BackgroundImage = ImageList56x16.Images(3)
    End Sub

    Private Sub btnClose_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnClose.MouseLeave
        btnClose.Image = ImageList56x16.Images(0)
        btnClose.BackgroundImage = ImageList56x16.Images(2)
    End Sub

    Private Sub btnSort_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSort.Click

        Dim x As MemoDir = GetMemoDir(fFolder)

            ' Select Case True runs the first Case whose radio button is checked, top to bottom.
            Const IfTrue As Boolean = True

        Select Case IfTrue
            Case rQuestion.Checked
                lblNotice.Text = "By Question Text"
                x.sortQuestion()
            Case rAnswer.Checked
                lblNotice.Text = "By Answer Text"
                x.sortAnswer()
            Case rAnsTemplate.Checked
                lblNotice.Text = "By Ans. Template Text"
                x.sortAnsTemplate()
            Case rNotes.Checked
                lblNotice.Text = "By Notes Text"
                x.sortNotes()
            Case rDay.Checked
                lblNotice.Text = "By Sched. Review Date"
                x.sortDay()
            Case rReviewSpan.Checked
                lblNotice.Text = "By Length of Review Span"
                x.sortReviewSpan()
            Case rClipQ.Checked
                lblNotice.Text = "By Quest. Audio File Name"
                x.sortClipQ()
            Case rClipA.Checked
                lblNotice.Text = "By Ans. Audio File Name"
                x.sortClipA()
            Case rImageQ.Checked
                lblNotice.Text = "By Quest. Image File Name"
                x.sortImageQ()
            Case rImageA.Checked
                lblNotice.Text = "By Ans. Image File Name"
                x.sortImageA()
            Case rRandom.Checked
                lblNotice.Text = "New Random Shuffle"
                ' The shuffle stops once MI.ForMax passes MI.Max, which only a chat turn sets.
                MI.ForMax = 0 : MI.Max = Math.Max(MI.Max, x.DirMemos.Count)
                ' Reorders the DirMemos list in place, so the count shown at load stays valid.
                ArrayListShuffle(x.DirMemos)
            ' With no radio checked, nothing is stored and the label gets no time stamp.
            Case Else
                Return
        End Select

        ' Writes the reordered directory back to its slot in MemoDirs.
        MemoDirs.Item(x.Index) = x

        ' The appended time tells one sort apart from a repeat of the same sort.
        lblNotice.Text &= " " & Date.Now.ToShortTimeString

    End Sub

    Private Sub btnSort_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSort.MouseEnter
        btnSort.Image = ImageList56x16.Images(5)
        btnSort.BackgroundImage = ImageList56x16.Images(7)
    End Sub

    Private Sub btnSort_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSort.MouseLeave
        btnSort.Image = ImageList56x16.Images(4)
        btnSort.BackgroundImage = ImageList56x16.Images(6)
    End Sub

    ''' <summary>
    ''' Only key-down messages are handled here. Any other message, or any other key, passes
    ''' straight to the base class.
    ''' </summary>
    Protected Overrides Function ProcessCmdKey(ByRef msg As System.Windows.Forms.Message, ByVal keyData As System.Windows.Forms.Keys) As Boolean

        Dim WinMsg As Integer = msg.Msg

        If WinMsg = WM_KEYDOWN Or WinMsg = WM_SYSKEYDOWN Then   'constants, see ADM above.

            Select Case keyData

                Case Keys.Escape

                    btnClose.PerformClick()


                Case Keys.Enter


                    ' Enter closes only when Close has focus. From any other control, including
                    ' the initially focused btnStop, Enter runs a sort.
                    If btnClose.Focused = True Then                           ' highest priority - always do this

                        btnClose.PerformClick()

                    Else

                        btnSort.PerformClick()

                    End If

            End Select

        End If

        ' The base result is returned even after a PerformClick, so the key is not marked as
        ' handled here.
        Return MyBase.ProcessCmdKey(msg, keyData)                           ' please do not delete this statement.

    End Function

    'Monitor viewable if button focused and button image "up" or button is disabled/grayed-out:

    Private Sub btnStopFocusSelect()
        ' Select and Focus are both called to put keyboard focus on btnStop.
        btnStop.Select()
        btnStop.Focus()
    End Sub


End Class
