Option Strict On
Option Explicit On

''' <summary>
''' About MideTix: product, version and more information, with an OK button.
''' </summary>
Public Class AboutBox
    Inherits Form

    ''' <summary>
    ''' AppMoreInfo reads and writes this box's text directly, so setting it replaces the default
    ''' text set in the constructor.
    ''' </summary>
    Private boxInfo As New TextBox
    Private WithEvents btnOK As New Button

    Public Sub New()
        Text = "About MideTix"
        FormBorderStyle = FormBorderStyle.FixedDialog
        MaximizeBox = False : MinimizeBox = False
        StartPosition = FormStartPosition.CenterParent
        ClientSize = New Size(420, 260)
        Dim lbl As New Label
        lbl.SetBounds(12, 12, 396, 40)
        ' The version is read at run time from the application's assembly, so it follows the build
        ' rather than a fixed string.
        lbl.Text = "MideTix " & Application.ProductVersion & ControlChars.CrLf & "Memory trainer with Ella"
        boxInfo.SetBounds(12, 60, 396, 150)
        boxInfo.Multiline = True
        boxInfo.ReadOnly = True
        boxInfo.ScrollBars = ScrollBars.Vertical
        boxInfo.Text = "MideTix helps you learn and keep what you learn: memos are reviewed on a schedule that follows your results."
        btnOK.SetBounds(333, 222, 75, 26)
        btnOK.Text = "OK"
        ' When the form is shown with ShowDialog, clicking OK closes it and returns OK without any
        ' Click handler, and AcceptButton below makes Enter do the same.
        btnOK.DialogResult = DialogResult.OK
        AcceptButton = btnOK
        Controls.AddRange(New Control() {lbl, boxInfo, btnOK})
    End Sub

    Public Property AppMoreInfo() As String
        Get
            Return boxInfo.Text
        End Get
        Set(ByVal Value As String)
            boxInfo.Text = Value
        End Set
    End Property
End Class
