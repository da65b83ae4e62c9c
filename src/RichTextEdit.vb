Option Strict On
Option Explicit On

''' <summary>
''' The memo editor's text boxes: question, answer, answer template and notes, stacked.
''' A box turns white while it has the focus and takes BoxBackColor again when it loses it.
''' </summary>
Public Class RichTextEdit
    Inherits UserControl

    Public Shared rtbTemp As New RichTextBox
    Public Shared BoxBackColor As Color = Color.Khaki
    Friend Quest, Ans, Template, Notes As RichTextBox

    Public Sub New()
        Quest = New RichTextBox : Ans = New RichTextBox
        Template = New RichTextBox : Notes = New RichTextBox
        For Each box As RichTextBox In New RichTextBox() {Notes, Template, Ans, Quest}
            box.Dock = DockStyle.Top
            box.ScrollBars = RichTextBoxScrollBars.Vertical
            AddHandler box.GotFocus, AddressOf boxGotFocus
            AddHandler box.LostFocus, AddressOf boxLostFocus
            Controls.Add(box)
        Next
    End Sub

    Protected Overrides Sub OnResize(ByVal e As EventArgs)
        MyBase.OnResize(e)
        If Quest Is Nothing Then Return
        Quest.Height = Height * 35 \ 100
        Ans.Height = Height * 35 \ 100
        Template.Height = Height * 12 \ 100
        Notes.Height = Height - Quest.Height - Ans.Height - Template.Height
    End Sub

    ''' <summary>
    ''' Selects the question's text, so typing replaces the default prompt.
    ''' </summary>
    Public Sub QuestFocusSetUp()
        Quest.SelectAll()
    End Sub

    Private Sub boxGotFocus(ByVal sender As Object, ByVal e As EventArgs)
        CType(sender, RichTextBox).BackColor = Color.White
    End Sub

    Private Sub boxLostFocus(ByVal sender As Object, ByVal e As EventArgs)
        CType(sender, RichTextBox).BackColor = BoxBackColor
    End Sub
End Class
