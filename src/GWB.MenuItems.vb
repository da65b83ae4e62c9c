' Declares the GWB form's menu items, buttons, labels, text boxes and a folder dialog as Friend
' WithEvents fields. WithEvents lets methods of the class subscribe to these objects' events
' through Handles clauses. Each field starts as Nothing until a control is assigned to it.
Partial Public Class GWB
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Friend makes each menu item reachable from any code in the same assembly. Because of
    ''' WithEvents, a field holds one object at a time, and assigning a new item moves its Handles
    ''' subscriptions to that item.
    ''' </summary>
    Friend WithEvents AddMemoBar As System.Windows.Forms.MenuItem
    Friend WithEvents MoveMemoMenu As System.Windows.Forms.MenuItem
    Friend WithEvents LearnMenuHdr As System.Windows.Forms.MenuItem
    Friend WithEvents NewlyLearnedMenu As System.Windows.Forms.MenuItem
    Friend WithEvents SkippedMenu As System.Windows.Forms.MenuItem
    Friend WithEvents MenuBarView3 As System.Windows.Forms.MenuItem
    Friend WithEvents ViewDirPathMenu As System.Windows.Forms.MenuItem
    Friend WithEvents ViewRevQAMenu As System.Windows.Forms.MenuItem
    ''' <summary>
    ''' This field is a component, not a control. It shows a folder picker only when ShowDialog is
    ''' called, and reading it before assignment gives Nothing.
    ''' </summary>
    Friend WithEvents FolderBrowserDialog1 As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents MenuBar As System.Windows.Forms.MenuItem
    Friend WithEvents MenuBar2 As System.Windows.Forms.MenuItem
    Friend WithEvents CopyMemoMenu As System.Windows.Forms.MenuItem
    ''' <summary>
    ''' The buttons raise Click through WithEvents just as the menu items do, so handlers follow
    ''' whichever Button object the field currently holds.
    ''' </summary>
    Friend WithEvents btnStop As System.Windows.Forms.Button
    Friend WithEvents ViewAutoScaleMenu As System.Windows.Forms.MenuItem
    Friend WithEvents BarTools1 As System.Windows.Forms.MenuItem
    Friend WithEvents BarTools2 As System.Windows.Forms.MenuItem
    Friend WithEvents BarTools4 As System.Windows.Forms.MenuItem
    Friend WithEvents SearchMenu As System.Windows.Forms.MenuItem
    Friend WithEvents EmptyMenu5 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem1 As System.Windows.Forms.MenuItem
    Friend WithEvents EmptyMenu6 As System.Windows.Forms.MenuItem
    Friend WithEvents Copy2FldrMenu As System.Windows.Forms.MenuItem
    Friend WithEvents btnRight As System.Windows.Forms.Button
    Friend WithEvents MemosSkippedMenu As System.Windows.Forms.MenuItem
    Friend WithEvents RandomMenu As System.Windows.Forms.MenuItem
    Friend WithEvents MenuEmpty5 As System.Windows.Forms.MenuItem
    Friend WithEvents BarTools As System.Windows.Forms.MenuItem
    Friend WithEvents LabelPicBkg As System.Windows.Forms.Label
    Friend WithEvents LabelPicBkgPanelAll As System.Windows.Forms.Label
    Friend WithEvents BkgBlack As System.Windows.Forms.MenuItem
    ''' <summary>
    ''' boxAnswer is a plain TextBox, while MemoBox below is a RichTextBox, so only MemoBox supports
    ''' formatted content such as RTF.
    ''' </summary>
    Friend WithEvents boxAnswer As System.Windows.Forms.TextBox
    Friend WithEvents ViewBoxAnswerMenu As System.Windows.Forms.MenuItem
    Friend WithEvents btnCorrectAns As System.Windows.Forms.Button
    Friend WithEvents LearningVariablesMenu As System.Windows.Forms.MenuItem
    Friend WithEvents MenuToday As System.Windows.Forms.MenuItem
    Friend WithEvents MenuBar3 As System.Windows.Forms.MenuItem
    Friend WithEvents cmImageOpen As System.Windows.Forms.MenuItem
    Friend WithEvents cmImageRename As System.Windows.Forms.MenuItem
    Friend WithEvents ImageMenuOpenWith As System.Windows.Forms.MenuItem
    Friend WithEvents LblHistory As System.Windows.Forms.Label
    Friend WithEvents MemoBox As System.Windows.Forms.RichTextBox
    Friend WithEvents SearchFolderMenu As System.Windows.Forms.MenuItem
    Friend WithEvents MenuEmpty7 As System.Windows.Forms.MenuItem
    ''' <summary>
    ''' Like the other menu fields, these items have no handler until an object is assigned to them.
    ''' </summary>
    Friend WithEvents RegisterMenu As System.Windows.Forms.MenuItem
    Friend WithEvents MenuEnterCode As System.Windows.Forms.MenuItem
    Friend WithEvents MenuBuyCode As System.Windows.Forms.MenuItem
End Class
