Partial Class GWB
    Inherits System.Windows.Forms.Form

    Friend WithEvents LblNoMatches As System.Windows.Forms.Label
    Friend WithEvents NewFolderMenu As System.Windows.Forms.MenuItem
    Friend WithEvents btnCopy As System.Windows.Forms.Button
    Friend WithEvents ComboBoxQuestions As System.Windows.Forms.ComboBox
    Friend WithEvents btnClearIQ As System.Windows.Forms.Button
    Friend WithEvents RadioEnd As System.Windows.Forms.RadioButton
    Friend WithEvents RadioBegin As System.Windows.Forms.RadioButton
    Friend WithEvents RadioPosition As System.Windows.Forms.RadioButton
    Friend WithEvents LblNewMemoLocation As System.Windows.Forms.Label
    Friend WithEvents btnNewMemoClose As System.Windows.Forms.Button
    Friend WithEvents LblNewMemo As System.Windows.Forms.Label
    Friend WithEvents btnSaveMemo As System.Windows.Forms.Button
    Friend WithEvents btnClearCQ As System.Windows.Forms.Button
    Friend WithEvents btnClearIA As System.Windows.Forms.Button
    Friend WithEvents btnClearCA As System.Windows.Forms.Button
    Friend WithEvents btnPaste As System.Windows.Forms.Button
    Friend WithEvents TextBoxIQ As System.Windows.Forms.TextBox
    Friend WithEvents boxPosition As System.Windows.Forms.TextBox
    Friend WithEvents TextBoxCA As System.Windows.Forms.TextBox
    Friend WithEvents TextBoxCQ As System.Windows.Forms.TextBox
    Friend WithEvents TextBoxIA As System.Windows.Forms.TextBox
    Friend WithEvents btnBrowse2AudioQ As System.Windows.Forms.Button
    Friend WithEvents btnBrowse2IA As System.Windows.Forms.Button
    Friend WithEvents btnBrowse2IQ As System.Windows.Forms.Button
    Friend WithEvents btnBrowse2AudioA As System.Windows.Forms.Button
End Class
