' A modal dialog that shows and edits two numeric values held in Settings, RetentionLevel and
' Inertia. Load fills the text boxes from Settings and moves focus to btnStop. Save parses the
' boxes back, stores a fixed default when a box does not parse, and then rewrites both boxes with
' what was stored. Close and Save swap images from ImageList56x16 on hover, and ProcessCmdKey
' sends Escape and Enter to those buttons.
Option Compare Text
Option Explicit On
Option Strict On
Partial Public Class DeltaLearnVars
    Inherits System.Windows.Forms.Form

#Region "Initialization Routines"
    Public Sub New()
        MyBase.New()
        '
        'This call is required by the Windows Form Designer.
        '
        InitializeComponent()

    End Sub


#End Region

    Private Sub SortMemoDir_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Close uses images 0 and 2 when idle and 1 and 3 on hover, while Save uses 4 and 6 idle
        ' and 5 and 7 on hover, so each MouseLeave handler must restore the same idle pair that
        ' Load sets.
        btnClose.Image = ImageList56x16.Images.Item(0)
        btnClose.BackgroundImage = ImageList56x16.Images.Item(2)

        btnSave.Image = ImageList56x16.Images.Item(4)
        btnSave.BackgroundImage = ImageList56x16.Images.Item(6)
        BoxRetention.Text = Settings.RetentionLevel.ToString
        BoxInertia.Text = Settings.Inertia.ToString

        lblNotice.Text = "Current Settings Shown"

        ' With focus starting on btnStop, Enter presses Save until the user moves focus to Close.
        btnStopFocusSelect()
    End Sub
	Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
		' Close, not Dispose: under Mono a modal form disposed in place leaves its owner disabled.
		MyBase.Close()
	End Sub
    Private Sub btnClose_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.MouseEnter
        btnClose.Image = ImageList56x16.Images.Item(1)
        btnClose.BackgroundImage = ImageList56x16.Images.Item(3)
    End Sub

    Private Sub btnClose_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.MouseLeave
        btnClose.Image = ImageList56x16.Images.Item(0)
        btnClose.BackgroundImage = ImageList56x16.Images.Item(2)
    End Sub
    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        Try
            ' Removing a percent sign lets text such as "84%" parse, while empty or non-numeric
            ' text makes CSng throw and stores 84.
            BoxRetention.Text = Replace(BoxRetention.Text, "%", "")
            Settings.RetentionLevel = CSng(Trim(BoxRetention.Text))
        Catch ex As Exception
            Settings.RetentionLevel = 84
        End Try

        Try
            ' The same pattern applies here without removing a percent sign, so unparseable text
            ' stores 42.
            Settings.Inertia = CSng(Trim(BoxInertia.Text))
        Catch ex As Exception
            Settings.Inertia = 42
        End Try

        ' Writing the stored values back makes a rejected entry show as its default.
        BoxRetention.Text = Settings.RetentionLevel.ToString
        BoxInertia.Text = Settings.Inertia.ToString
        lblNotice.Text = "Settings Updated: " & Date.Now.ToShortTimeString


    End Sub
    Private Sub btnSave_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.MouseEnter
        btnSave.Image = ImageList56x16.Images.Item(5)
        btnSave.BackgroundImage = ImageList56x16.Images.Item(7)
    End Sub
    Private Sub btnSave_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.MouseLeave
        btnSave.Image = ImageList56x16.Images.Item(4)
        btnSave.BackgroundImage = ImageList56x16.Images.Item(6)
    End Sub

    ' ESC closes box. Enter key presses btnClose if focus is on it, else defaults to Save
    Protected Overrides Function ProcessCmdKey(ByRef msg As System.Windows.Forms.Message, ByVal keyData As System.Windows.Forms.Keys) As Boolean
        If msg.Msg = 256 Or msg.Msg = 260 Then 'wm_keydown or wm_syskeydown
            Select Case keyData
                Case Keys.Escape
                    btnClose.PerformClick()
                Case Keys.Enter
                    ' Enter closes only when Close holds focus, and from any other focus,
                    ' including btnStop after Load, it saves.
                    If btnClose.Focused Then
                        btnClose.PerformClick()
                    Else
                        btnSave.PerformClick()
                    End If
            End Select
        End If
        ' The base result is returned rather than True, so the key is not marked handled and
        ' normal processing continues after the click.
        Return MyBase.ProcessCmdKey(msg, keyData)
    End Function
    Private Sub btnStopFocusSelect()
        btnStop.Select()
        btnStop.Focus()
    End Sub
End Class
