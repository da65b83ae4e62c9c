' Declares, as fields of the GWB form, the controls used for its menus and side panel: a main menu
' with its items, two context menus with their items, two rich text boxes, a panel, labels, a
' check box, a button, an image list, an open-file dialog and two ColorPicker controls. Every
' field is WithEvents, so a GWB method whose Handles clause names one of them is attached to that
' control's event, and is re-attached when the field is given a new instance. The fields start as
' Nothing and must be assigned before any member of them is used. Option Compare Text makes string
' comparisons in this file case-insensitive.
Option Compare Text
Imports System.Data.OleDb
Imports System.Drawing.Printing
Imports System.Math
Partial Public Class GWB
    Inherits System.Windows.Forms.Form

    Friend WithEvents MenuBox As System.Windows.Forms.RichTextBox
    Friend WithEvents MenuPanel As System.Windows.Forms.Panel
    Friend WithEvents AboutProgramMenu As System.Windows.Forms.MenuItem
    Friend WithEvents ColorUpperLeft As ColorPicker
    Friend WithEvents ColorLowerRight As ColorPicker
    ''' <summary>
    ''' Public, unlike the Friend fields, so this dialog can also be reached from code outside the
    ''' assembly.
    ''' </summary>
    Public WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents LabelRight As System.Windows.Forms.Label
    Friend WithEvents LabelLeft As System.Windows.Forms.Label
    Friend WithEvents MenuEmpty As System.Windows.Forms.MenuItem
    ''' <summary>
    ''' Also Public. It only becomes the form's menu bar once it is assigned to the form's Menu
    ''' property.
    ''' </summary>
    Public WithEvents MainMenu1 As System.Windows.Forms.MainMenu
    Friend WithEvents CheckCase As System.Windows.Forms.CheckBox
    Friend WithEvents DeleteFolderMenu As System.Windows.Forms.MenuItem
    Friend WithEvents MenuBarView1 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuBarView2 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuBarBrowse As System.Windows.Forms.MenuItem
    Friend WithEvents MenuBarHelp As System.Windows.Forms.MenuItem
    Friend WithEvents RestartFolderMenu As System.Windows.Forms.MenuItem
    Friend WithEvents LearnMenu As System.Windows.Forms.MenuItem
    Friend WithEvents LearnEllaMenu As System.Windows.Forms.MenuItem
    Friend WithEvents MenuBarLearn As System.Windows.Forms.MenuItem
    Friend WithEvents ErrorBox As System.Windows.Forms.RichTextBox
    ''' <summary>
    ''' Declaring the cmImage item fields next to this menu does not place them in it. An item
    ''' belongs to a context menu only after it is added to that menu's MenuItems collection.
    ''' </summary>
    Friend WithEvents cmImage As System.Windows.Forms.ContextMenu
    Friend WithEvents cmImageSave As System.Windows.Forms.MenuItem
    Friend WithEvents cmImageHide As System.Windows.Forms.MenuItem
    Friend WithEvents cmImageCopy As System.Windows.Forms.MenuItem
    Friend WithEvents cmImageBar1 As System.Windows.Forms.MenuItem
    Friend WithEvents cmImageSize As System.Windows.Forms.MenuItem
    Friend WithEvents cmImageShow As System.Windows.Forms.MenuItem
    Friend WithEvents cmImageBar2 As System.Windows.Forms.MenuItem
    Friend WithEvents ImageMenuShow As System.Windows.Forms.MenuItem
    Friend WithEvents ImageMenuSave As System.Windows.Forms.MenuItem
    Friend WithEvents ImageMenuCopy As System.Windows.Forms.MenuItem
    Friend WithEvents ImageMenuHide As System.Windows.Forms.MenuItem
    Friend WithEvents ImageMenuHdr As System.Windows.Forms.MenuItem
    Friend WithEvents ChatMenu As System.Windows.Forms.MenuItem
    Friend WithEvents ProgressHdrMenu As System.Windows.Forms.MenuItem
    Friend WithEvents SchedRevHdrMenu As System.Windows.Forms.MenuItem
    Friend WithEvents RevSpanMenu As System.Windows.Forms.MenuItem
    Friend WithEvents RevSpanHdrMenu As System.Windows.Forms.MenuItem
    Friend WithEvents SchedRevMenu As System.Windows.Forms.MenuItem
    Friend WithEvents ReportsMenuBar1 As System.Windows.Forms.MenuItem
    Friend WithEvents ReportsMenuBar4 As System.Windows.Forms.MenuItem
    Friend WithEvents ReportsMenuBar3 As System.Windows.Forms.MenuItem
    Friend WithEvents ReportsMenuBar2 As System.Windows.Forms.MenuItem
    Friend WithEvents LearnShownMenu As System.Windows.Forms.MenuItem
    Friend WithEvents btnLearnThisMemo As System.Windows.Forms.Button
    Friend WithEvents ImageList158x16 As System.Windows.Forms.ImageList
    Friend WithEvents MenuEmpty3 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuEmpty4 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem2 As System.Windows.Forms.MenuItem
    Friend WithEvents AddShownToMenu As System.Windows.Forms.MenuItem
    Friend WithEvents cmAddMemo As System.Windows.Forms.ContextMenu
    Friend WithEvents AddMemo2 As System.Windows.Forms.MenuItem
End Class
