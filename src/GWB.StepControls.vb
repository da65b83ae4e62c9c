' Declares buttons, panels, picture boxes, a text box, a label and a player control as Friend
' WithEvents fields of this form, so handlers anywhere in the partial class can bind to their
' events through Handles clauses.
Partial Public Class GWB
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Each field holds Nothing until it is assigned, and assigning a different control through a
    ''' WithEvents field moves any Handles-bound handlers from the old control to the new one.
    ''' </summary>
    Friend WithEvents btnSearch As System.Windows.Forms.Button
    Friend WithEvents LogoPic As System.Windows.Forms.PictureBox
    Friend WithEvents CtlPlayer1 As MideTix.CtlPlayer
    Friend WithEvents btnContinue As System.Windows.Forms.Button
    Friend WithEvents boxScan As System.Windows.Forms.TextBox
    Friend WithEvents btnPrevious As System.Windows.Forms.Button
    Friend WithEvents btnYes As System.Windows.Forms.Button
    Friend WithEvents btnPass As System.Windows.Forms.Button
    Friend WithEvents btnAdd As System.Windows.Forms.Button
    Friend WithEvents btnNo As System.Windows.Forms.Button
    Friend WithEvents btnSkip As System.Windows.Forms.Button
    Friend WithEvents btnShowAnswer As System.Windows.Forms.Button
    Friend WithEvents btnNext As System.Windows.Forms.Button
    Friend WithEvents btnFail As System.Windows.Forms.Button
    Friend WithEvents NewMemoPanel As System.Windows.Forms.Panel
    Friend WithEvents btnMenuItemClose As System.Windows.Forms.Button
    Friend WithEvents MemoPanel As System.Windows.Forms.Panel
    Friend WithEvents MemoPic As System.Windows.Forms.PictureBox
    Friend WithEvents MIText As System.Windows.Forms.Label
    Friend WithEvents btnPlaySoundAgain As System.Windows.Forms.Button
    Friend WithEvents btnHideImage As System.Windows.Forms.Button
    Friend WithEvents btnShowImageAgain As System.Windows.Forms.Button
    Friend WithEvents SearchPanel As System.Windows.Forms.Panel

End Class
