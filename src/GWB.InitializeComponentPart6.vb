#Region " Imports "

Option Strict On
Option Explicit On

Imports System.Drawing
Imports System.ComponentModel
Imports System.Windows.Forms
Imports System.Data
Imports System.IO.Path
Imports System.Text
Imports Microsoft.DirectX
Imports Microsoft.DirectX.AudioVideoPlayback
Imports System.Runtime.Serialization.Formatters.Soap
Imports System.Runtime.Serialization.Formatters.Binary


Imports System.Windows.Forms.AxHost

#End Region

Partial Public Class GWB
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponentPart6()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(GWB))
        btnFail.Dock = CType(resources.GetObject("btnFail.Dock"), System.Windows.Forms.DockStyle)
        btnFail.Enabled = CType(resources.GetObject("btnFail.Enabled"), Boolean)
        btnFail.FlatStyle = CType(resources.GetObject("btnFail.FlatStyle"), System.Windows.Forms.FlatStyle)
        btnFail.Font = CType(resources.GetObject("btnFail.Font"), System.Drawing.Font)
        btnFail.ForeColor = System.Drawing.Color.Black
        btnFail.Image = CType(resources.GetObject("btnFail.Image"), System.Drawing.Image)
        btnFail.ImageAlign = CType(resources.GetObject("btnFail.ImageAlign"), System.Drawing.ContentAlignment)
        btnFail.ImageIndex = CType(resources.GetObject("btnFail.ImageIndex"), Integer)
        btnFail.ImeMode = CType(resources.GetObject("btnFail.ImeMode"), System.Windows.Forms.ImeMode)
        btnFail.Location = CType(resources.GetObject("btnFail.Location"), System.Drawing.Point)
        btnFail.Name = "btnFail"
        btnFail.RightToLeft = CType(resources.GetObject("btnFail.RightToLeft"), System.Windows.Forms.RightToLeft)
        btnFail.Size = CType(resources.GetObject("btnFail.Size"), System.Drawing.Size)
        btnFail.TabIndex = CType(resources.GetObject("btnFail.TabIndex"), Integer)
        btnFail.Text = resources.GetString("btnFail.Text")
        btnFail.TextAlign = CType(resources.GetObject("btnFail.TextAlign"), System.Drawing.ContentAlignment)
        ToolTipAlways.SetToolTip(btnFail, resources.GetString("btnFail.ToolTip"))
        ToolTip1.SetToolTip(btnFail, resources.GetString("btnFail.ToolTip1"))
        btnFail.Visible = CType(resources.GetObject("btnFail.Visible"), Boolean)
        MenuPanel.AccessibleDescription = resources.GetString("MenuPanel.AccessibleDescription")
        MenuPanel.AccessibleName = resources.GetString("MenuPanel.AccessibleName")
        MenuPanel.Anchor = CType(resources.GetObject("MenuPanel.Anchor"), System.Windows.Forms.AnchorStyles)
        MenuPanel.AutoScroll = CType(resources.GetObject("MenuPanel.AutoScroll"), Boolean)
        MenuPanel.AutoScrollMargin = CType(resources.GetObject("MenuPanel.AutoScrollMargin"), System.Drawing.Size)
        MenuPanel.AutoScrollMinSize = CType(resources.GetObject("MenuPanel.AutoScrollMinSize"), System.Drawing.Size)
        MenuPanel.BackColor = System.Drawing.Color.YellowGreen
        MenuPanel.BackgroundImage = CType(resources.GetObject("MenuPanel.BackgroundImage"), System.Drawing.Image)
        MenuPanel.Controls.Add(btnMenuItemClose)
        MenuPanel.Controls.Add(MenuBox)
        MenuPanel.Dock = CType(resources.GetObject("MenuPanel.Dock"), System.Windows.Forms.DockStyle)
        MenuPanel.Enabled = CType(resources.GetObject("MenuPanel.Enabled"), Boolean)
        MenuPanel.Font = CType(resources.GetObject("MenuPanel.Font"), System.Drawing.Font)
        MenuPanel.ForeColor = System.Drawing.SystemColors.WindowText
        MenuPanel.ImeMode = CType(resources.GetObject("MenuPanel.ImeMode"), System.Windows.Forms.ImeMode)
        MenuPanel.Location = CType(resources.GetObject("MenuPanel.Location"), System.Drawing.Point)
        MenuPanel.Name = "MenuPanel"
        MenuPanel.RightToLeft = CType(resources.GetObject("MenuPanel.RightToLeft"), System.Windows.Forms.RightToLeft)
        MenuPanel.Size = CType(resources.GetObject("MenuPanel.Size"), System.Drawing.Size)
        MenuPanel.TabIndex = CType(resources.GetObject("MenuPanel.TabIndex"), Integer)
        MenuPanel.Text = resources.GetString("MenuPanel.Text")
        ToolTip1.SetToolTip(MenuPanel, resources.GetString("MenuPanel.ToolTip"))
        ToolTipAlways.SetToolTip(MenuPanel, resources.GetString("MenuPanel.ToolTip1"))
        MenuPanel.Visible = CType(resources.GetObject("MenuPanel.Visible"), Boolean)
        btnMenuItemClose.AccessibleDescription = resources.GetString("btnMenuItemClose.AccessibleDescription")
        btnMenuItemClose.AccessibleName = resources.GetString("btnMenuItemClose.AccessibleName")
        btnMenuItemClose.Anchor = CType(resources.GetObject("btnMenuItemClose.Anchor"), System.Windows.Forms.AnchorStyles)
        btnMenuItemClose.BackColor = System.Drawing.Color.DarkMagenta
        btnMenuItemClose.BackgroundImage = CType(resources.GetObject("btnMenuItemClose.BackgroundImage"), System.Drawing.Image)
        btnMenuItemClose.Cursor = System.Windows.Forms.Cursors.Default
        btnMenuItemClose.Dock = CType(resources.GetObject("btnMenuItemClose.Dock"), System.Windows.Forms.DockStyle)
        btnMenuItemClose.Enabled = CType(resources.GetObject("btnMenuItemClose.Enabled"), Boolean)
        btnMenuItemClose.FlatStyle = CType(resources.GetObject("btnMenuItemClose.FlatStyle"), System.Windows.Forms.FlatStyle)
        btnMenuItemClose.Font = CType(resources.GetObject("btnMenuItemClose.Font"), System.Drawing.Font)
        btnMenuItemClose.ForeColor = System.Drawing.Color.Black
        btnMenuItemClose.Image = CType(resources.GetObject("btnMenuItemClose.Image"), System.Drawing.Image)
        btnMenuItemClose.ImageAlign = CType(resources.GetObject("btnMenuItemClose.ImageAlign"), System.Drawing.ContentAlignment)
        btnMenuItemClose.ImageIndex = CType(resources.GetObject("btnMenuItemClose.ImageIndex"), Integer)
        btnMenuItemClose.ImeMode = CType(resources.GetObject("btnMenuItemClose.ImeMode"), System.Windows.Forms.ImeMode)
        btnMenuItemClose.Location = CType(resources.GetObject("btnMenuItemClose.Location"), System.Drawing.Point)
        btnMenuItemClose.Name = "btnMenuItemClose"
        btnMenuItemClose.RightToLeft = CType(resources.GetObject("btnMenuItemClose.RightToLeft"), System.Windows.Forms.RightToLeft)
        btnMenuItemClose.Size = CType(resources.GetObject("btnMenuItemClose.Size"), System.Drawing.Size)
        btnMenuItemClose.TabIndex = CType(resources.GetObject("btnMenuItemClose.TabIndex"), Integer)
        btnMenuItemClose.Text = resources.GetString("btnMenuItemClose.Text")
        btnMenuItemClose.TextAlign = CType(resources.GetObject("btnMenuItemClose.TextAlign"), System.Drawing.ContentAlignment)
        ToolTipAlways.SetToolTip(btnMenuItemClose, resources.GetString("btnMenuItemClose.ToolTip"))
        ToolTip1.SetToolTip(btnMenuItemClose, resources.GetString("btnMenuItemClose.ToolTip1"))
        btnMenuItemClose.Visible = CType(resources.GetObject("btnMenuItemClose.Visible"), Boolean)
        MenuBox.AccessibleDescription = resources.GetString("MenuBox.AccessibleDescription")
        MenuBox.AccessibleName = resources.GetString("MenuBox.AccessibleName")
        MenuBox.Anchor = CType(resources.GetObject("MenuBox.Anchor"), System.Windows.Forms.AnchorStyles)
        MenuBox.AutoSize = CType(resources.GetObject("MenuBox.AutoSize"), Boolean)
        MenuBox.AutoWordSelection = True
        MenuBox.BackColor = System.Drawing.Color.LightGreen
        MenuBox.BackgroundImage = CType(resources.GetObject("MenuBox.BackgroundImage"), System.Drawing.Image)
        MenuBox.BorderStyle = System.Windows.Forms.BorderStyle.None
        MenuBox.BulletIndent = CType(resources.GetObject("MenuBox.BulletIndent"), Integer)
        MenuBox.Dock = CType(resources.GetObject("MenuBox.Dock"), System.Windows.Forms.DockStyle)
        MenuBox.Enabled = CType(resources.GetObject("MenuBox.Enabled"), Boolean)
        MenuBox.Font = CType(resources.GetObject("MenuBox.Font"), System.Drawing.Font)
        MenuBox.ImeMode = CType(resources.GetObject("MenuBox.ImeMode"), System.Windows.Forms.ImeMode)
        MenuBox.Location = CType(resources.GetObject("MenuBox.Location"), System.Drawing.Point)
        MenuBox.MaxLength = CType(resources.GetObject("MenuBox.MaxLength"), Integer)
        MenuBox.Multiline = CType(resources.GetObject("MenuBox.Multiline"), Boolean)
        MenuBox.Name = "MenuBox"
        MenuBox.ReadOnly = True
        MenuBox.RightMargin = CType(resources.GetObject("MenuBox.RightMargin"), Integer)
        MenuBox.RightToLeft = CType(resources.GetObject("MenuBox.RightToLeft"), System.Windows.Forms.RightToLeft)
        MenuBox.ScrollBars = CType(resources.GetObject("MenuBox.ScrollBars"), System.Windows.Forms.RichTextBoxScrollBars)
        MenuBox.Size = CType(resources.GetObject("MenuBox.Size"), System.Drawing.Size)
        MenuBox.TabIndex = CType(resources.GetObject("MenuBox.TabIndex"), Integer)
        MenuBox.TabStop = False
        MenuBox.Text = resources.GetString("MenuBox.Text")
        ToolTip1.SetToolTip(MenuBox, resources.GetString("MenuBox.ToolTip"))
        ToolTipAlways.SetToolTip(MenuBox, resources.GetString("MenuBox.ToolTip1"))
        MenuBox.Visible = CType(resources.GetObject("MenuBox.Visible"), Boolean)
        MenuBox.WordWrap = CType(resources.GetObject("MenuBox.WordWrap"), Boolean)
        MenuBox.ZoomFactor = CType(resources.GetObject("MenuBox.ZoomFactor"), Single)
        MemoPanel.AccessibleDescription = resources.GetString("MemoPanel.AccessibleDescription")
        MemoPanel.AccessibleName = resources.GetString("MemoPanel.AccessibleName")
        MemoPanel.Anchor = CType(resources.GetObject("MemoPanel.Anchor"), System.Windows.Forms.AnchorStyles)
        MemoPanel.AutoScroll = CType(resources.GetObject("MemoPanel.AutoScroll"), Boolean)
        MemoPanel.AutoScrollMargin = CType(resources.GetObject("MemoPanel.AutoScrollMargin"), System.Drawing.Size)
        MemoPanel.AutoScrollMinSize = CType(resources.GetObject("MemoPanel.AutoScrollMinSize"), System.Drawing.Size)
        MemoPanel.BackColor = System.Drawing.Color.MidnightBlue
        MemoPanel.BackgroundImage = CType(resources.GetObject("MemoPanel.BackgroundImage"), System.Drawing.Image)
        MemoPanel.Controls.Add(MemoPic)
        MemoPanel.Controls.Add(MemoBox)
        MemoPanel.Dock = CType(resources.GetObject("MemoPanel.Dock"), System.Windows.Forms.DockStyle)
        MemoPanel.Enabled = CType(resources.GetObject("MemoPanel.Enabled"), Boolean)
        MemoPanel.Font = CType(resources.GetObject("MemoPanel.Font"), System.Drawing.Font)
        MemoPanel.ForeColor = System.Drawing.SystemColors.WindowText
        MemoPanel.ImeMode = CType(resources.GetObject("MemoPanel.ImeMode"), System.Windows.Forms.ImeMode)
        MemoPanel.Location = CType(resources.GetObject("MemoPanel.Location"), System.Drawing.Point)
        MemoPanel.Name = "MemoPanel"
        MemoPanel.RightToLeft = CType(resources.GetObject("MemoPanel.RightToLeft"), System.Windows.Forms.RightToLeft)
        MemoPanel.Size = CType(resources.GetObject("MemoPanel.Size"), System.Drawing.Size)
        MemoPanel.TabIndex = CType(resources.GetObject("MemoPanel.TabIndex"), Integer)
        MemoPanel.Text = resources.GetString("MemoPanel.Text")
        ToolTip1.SetToolTip(MemoPanel, resources.GetString("MemoPanel.ToolTip"))
        ToolTipAlways.SetToolTip(MemoPanel, resources.GetString("MemoPanel.ToolTip1"))
        MemoPanel.Visible = CType(resources.GetObject("MemoPanel.Visible"), Boolean)
        MemoPic.AccessibleDescription = resources.GetString("MemoPic.AccessibleDescription")
        MemoPic.AccessibleName = resources.GetString("MemoPic.AccessibleName")
        MemoPic.Anchor = CType(resources.GetObject("MemoPic.Anchor"), System.Windows.Forms.AnchorStyles)
        MemoPic.BackColor = System.Drawing.Color.Transparent
        MemoPic.BackgroundImage = CType(resources.GetObject("MemoPic.BackgroundImage"), System.Drawing.Image)
        MemoPic.ContextMenu = cmImage
        MemoPic.Dock = CType(resources.GetObject("MemoPic.Dock"), System.Windows.Forms.DockStyle)
        MemoPic.Enabled = CType(resources.GetObject("MemoPic.Enabled"), Boolean)
        MemoPic.Font = CType(resources.GetObject("MemoPic.Font"), System.Drawing.Font)
        MemoPic.ForeColor = System.Drawing.Color.IndianRed
        MemoPic.Image = CType(resources.GetObject("MemoPic.Image"), System.Drawing.Image)
        MemoPic.ImeMode = CType(resources.GetObject("MemoPic.ImeMode"), System.Windows.Forms.ImeMode)
        MemoPic.Location = CType(resources.GetObject("MemoPic.Location"), System.Drawing.Point)
        MemoPic.Name = "MemoPic"
        MemoPic.RightToLeft = CType(resources.GetObject("MemoPic.RightToLeft"), System.Windows.Forms.RightToLeft)
        MemoPic.Size = CType(resources.GetObject("MemoPic.Size"), System.Drawing.Size)
        MemoPic.SizeMode = CType(resources.GetObject("MemoPic.SizeMode"), System.Windows.Forms.PictureBoxSizeMode)
        MemoPic.TabIndex = CType(resources.GetObject("MemoPic.TabIndex"), Integer)
        MemoPic.TabStop = False
        MemoPic.Text = resources.GetString("MemoPic.Text")
        ToolTip1.SetToolTip(MemoPic, resources.GetString("MemoPic.ToolTip"))
        ToolTipAlways.SetToolTip(MemoPic, resources.GetString("MemoPic.ToolTip1"))
        MemoPic.Visible = CType(resources.GetObject("MemoPic.Visible"), Boolean)
        cmImage.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {cmImageCopy, cmImageSave, cmImageBar1, cmImageSize, cmImageShow, cmImageBar2, cmImageRename, cmImageOpen, cmImageHide})
        cmImage.RightToLeft = CType(resources.GetObject("cmImage.RightToLeft"), System.Windows.Forms.RightToLeft)
        cmImageCopy.Enabled = CType(resources.GetObject("cmImageCopy.Enabled"), Boolean)
        cmImageCopy.Index = 0
        cmImageCopy.Shortcut = CType(resources.GetObject("cmImageCopy.Shortcut"), System.Windows.Forms.Shortcut)
        cmImageCopy.ShowShortcut = CType(resources.GetObject("cmImageCopy.ShowShortcut"), Boolean)
        cmImageCopy.Text = resources.GetString("cmImageCopy.Text")
        cmImageCopy.Visible = CType(resources.GetObject("cmImageCopy.Visible"), Boolean)
        cmImageSave.Enabled = CType(resources.GetObject("cmImageSave.Enabled"), Boolean)
        cmImageSave.Index = 1
        cmImageSave.Shortcut = CType(resources.GetObject("cmImageSave.Shortcut"), System.Windows.Forms.Shortcut)
        cmImageSave.ShowShortcut = CType(resources.GetObject("cmImageSave.ShowShortcut"), Boolean)
        cmImageSave.Text = resources.GetString("cmImageSave.Text")
        cmImageSave.Visible = CType(resources.GetObject("cmImageSave.Visible"), Boolean)
        cmImageBar1.Enabled = CType(resources.GetObject("cmImageBar1.Enabled"), Boolean)
        cmImageBar1.Index = 2
        cmImageBar1.Shortcut = CType(resources.GetObject("cmImageBar1.Shortcut"), System.Windows.Forms.Shortcut)
        cmImageBar1.ShowShortcut = CType(resources.GetObject("cmImageBar1.ShowShortcut"), Boolean)
        cmImageBar1.Text = resources.GetString("cmImageBar1.Text")
        cmImageBar1.Visible = CType(resources.GetObject("cmImageBar1.Visible"), Boolean)
        cmImageSize.Enabled = CType(resources.GetObject("cmImageSize.Enabled"), Boolean)
        cmImageSize.Index = 3
        cmImageSize.Shortcut = CType(resources.GetObject("cmImageSize.Shortcut"), System.Windows.Forms.Shortcut)
        cmImageSize.ShowShortcut = CType(resources.GetObject("cmImageSize.ShowShortcut"), Boolean)
        cmImageSize.Text = resources.GetString("cmImageSize.Text")
        cmImageSize.Visible = CType(resources.GetObject("cmImageSize.Visible"), Boolean)
        cmImageShow.Enabled = CType(resources.GetObject("cmImageShow.Enabled"), Boolean)
        cmImageShow.Index = 4
        cmImageShow.Shortcut = CType(resources.GetObject("cmImageShow.Shortcut"), System.Windows.Forms.Shortcut)
        cmImageShow.ShowShortcut = CType(resources.GetObject("cmImageShow.ShowShortcut"), Boolean)
        cmImageShow.Text = resources.GetString("cmImageShow.Text")
        cmImageShow.Visible = CType(resources.GetObject("cmImageShow.Visible"), Boolean)
        cmImageBar2.Enabled = CType(resources.GetObject("cmImageBar2.Enabled"), Boolean)
        cmImageBar2.Index = 5
        cmImageBar2.Shortcut = CType(resources.GetObject("cmImageBar2.Shortcut"), System.Windows.Forms.Shortcut)
        cmImageBar2.ShowShortcut = CType(resources.GetObject("cmImageBar2.ShowShortcut"), Boolean)
        cmImageBar2.Text = resources.GetString("cmImageBar2.Text")
        cmImageBar2.Visible = CType(resources.GetObject("cmImageBar2.Visible"), Boolean)
        cmImageRename.Enabled = CType(resources.GetObject("cmImageRename.Enabled"), Boolean)
        cmImageRename.Index = 6
        cmImageRename.Shortcut = CType(resources.GetObject("cmImageRename.Shortcut"), System.Windows.Forms.Shortcut)
        cmImageRename.ShowShortcut = CType(resources.GetObject("cmImageRename.ShowShortcut"), Boolean)
        cmImageRename.Text = resources.GetString("cmImageRename.Text")
        cmImageRename.Visible = CType(resources.GetObject("cmImageRename.Visible"), Boolean)
        cmImageOpen.Enabled = CType(resources.GetObject("cmImageOpen.Enabled"), Boolean)
        cmImageOpen.Index = 7
        cmImageOpen.Shortcut = CType(resources.GetObject("cmImageOpen.Shortcut"), System.Windows.Forms.Shortcut)
        cmImageOpen.ShowShortcut = CType(resources.GetObject("cmImageOpen.ShowShortcut"), Boolean)
        cmImageOpen.Text = resources.GetString("cmImageOpen.Text")
        cmImageOpen.Visible = CType(resources.GetObject("cmImageOpen.Visible"), Boolean)
        cmImageHide.Enabled = CType(resources.GetObject("cmImageHide.Enabled"), Boolean)
        cmImageHide.Index = 8
        cmImageHide.Shortcut = CType(resources.GetObject("cmImageHide.Shortcut"), System.Windows.Forms.Shortcut)
        cmImageHide.ShowShortcut = CType(resources.GetObject("cmImageHide.ShowShortcut"), Boolean)
        cmImageHide.Text = resources.GetString("cmImageHide.Text")
        cmImageHide.Visible = CType(resources.GetObject("cmImageHide.Visible"), Boolean)
        MemoBox.AccessibleDescription = resources.GetString("MemoBox.AccessibleDescription")
        MemoBox.AccessibleName = resources.GetString("MemoBox.AccessibleName")
        MemoBox.Anchor = CType(resources.GetObject("MemoBox.Anchor"), System.Windows.Forms.AnchorStyles)
        MemoBox.AutoSize = CType(resources.GetObject("MemoBox.AutoSize"), Boolean)
        MemoBox.AutoWordSelection = True
        MemoBox.BackColor = System.Drawing.Color.MidnightBlue
        MemoBox.BackgroundImage = CType(resources.GetObject("MemoBox.BackgroundImage"), System.Drawing.Image)
        MemoBox.BorderStyle = System.Windows.Forms.BorderStyle.None
        MemoBox.BulletIndent = CType(resources.GetObject("MemoBox.BulletIndent"), Integer)
        MemoBox.Dock = CType(resources.GetObject("MemoBox.Dock"), System.Windows.Forms.DockStyle)
        MemoBox.Enabled = CType(resources.GetObject("MemoBox.Enabled"), Boolean)
        MemoBox.Font = CType(resources.GetObject("MemoBox.Font"), System.Drawing.Font)
        MemoBox.ForeColor = System.Drawing.Color.Black
        MemoBox.ImeMode = CType(resources.GetObject("MemoBox.ImeMode"), System.Windows.Forms.ImeMode)
        MemoBox.Location = CType(resources.GetObject("MemoBox.Location"), System.Drawing.Point)
        MemoBox.MaxLength = CType(resources.GetObject("MemoBox.MaxLength"), Integer)
        MemoBox.Multiline = CType(resources.GetObject("MemoBox.Multiline"), Boolean)
        MemoBox.Name = "MemoBox"
        MemoBox.ReadOnly = True
        MemoBox.RightMargin = CType(resources.GetObject("MemoBox.RightMargin"), Integer)
        MemoBox.RightToLeft = CType(resources.GetObject("MemoBox.RightToLeft"), System.Windows.Forms.RightToLeft)
        MemoBox.ScrollBars = CType(resources.GetObject("MemoBox.ScrollBars"), System.Windows.Forms.RichTextBoxScrollBars)
        MemoBox.Size = CType(resources.GetObject("MemoBox.Size"), System.Drawing.Size)
        MemoBox.TabIndex = CType(resources.GetObject("MemoBox.TabIndex"), Integer)
        MemoBox.TabStop = False
        MemoBox.Text = resources.GetString("MemoBox.Text")
        ToolTip1.SetToolTip(MemoBox, resources.GetString("MemoBox.ToolTip"))
        ToolTipAlways.SetToolTip(MemoBox, resources.GetString("MemoBox.ToolTip1"))
        MemoBox.Visible = CType(resources.GetObject("MemoBox.Visible"), Boolean)
        MemoBox.WordWrap = CType(resources.GetObject("MemoBox.WordWrap"), Boolean)
        MemoBox.ZoomFactor = CType(resources.GetObject("MemoBox.ZoomFactor"), Single)
        ErrorBox.AccessibleDescription = resources.GetString("ErrorBox.AccessibleDescription")
        ErrorBox.AccessibleName = resources.GetString("ErrorBox.AccessibleName")
        ErrorBox.Anchor = CType(resources.GetObject("ErrorBox.Anchor"), System.Windows.Forms.AnchorStyles)
        ErrorBox.AutoSize = CType(resources.GetObject("ErrorBox.AutoSize"), Boolean)
        ErrorBox.BackColor = System.Drawing.Color.DarkGreen
        ErrorBox.BackgroundImage = CType(resources.GetObject("ErrorBox.BackgroundImage"), System.Drawing.Image)
        ErrorBox.BorderStyle = System.Windows.Forms.BorderStyle.None
        ErrorBox.BulletIndent = CType(resources.GetObject("ErrorBox.BulletIndent"), Integer)
        ErrorBox.Dock = CType(resources.GetObject("ErrorBox.Dock"), System.Windows.Forms.DockStyle)
        ErrorBox.Enabled = CType(resources.GetObject("ErrorBox.Enabled"), Boolean)
        ErrorBox.Font = CType(resources.GetObject("ErrorBox.Font"), System.Drawing.Font)
        ErrorBox.ForeColor = System.Drawing.Color.Yellow
        ErrorBox.ImeMode = CType(resources.GetObject("ErrorBox.ImeMode"), System.Windows.Forms.ImeMode)
        ErrorBox.Location = CType(resources.GetObject("ErrorBox.Location"), System.Drawing.Point)
        ErrorBox.MaxLength = CType(resources.GetObject("ErrorBox.MaxLength"), Integer)
        ErrorBox.Multiline = CType(resources.GetObject("ErrorBox.Multiline"), Boolean)
        ErrorBox.Name = "ErrorBox"
        ErrorBox.RightMargin = CType(resources.GetObject("ErrorBox.RightMargin"), Integer)
        ErrorBox.RightToLeft = CType(resources.GetObject("ErrorBox.RightToLeft"), System.Windows.Forms.RightToLeft)
        ErrorBox.ScrollBars = CType(resources.GetObject("ErrorBox.ScrollBars"), System.Windows.Forms.RichTextBoxScrollBars)
        ErrorBox.Size = CType(resources.GetObject("ErrorBox.Size"), System.Drawing.Size)
        ErrorBox.TabIndex = CType(resources.GetObject("ErrorBox.TabIndex"), Integer)
        ErrorBox.Text = resources.GetString("ErrorBox.Text")
        ToolTip1.SetToolTip(ErrorBox, resources.GetString("ErrorBox.ToolTip"))
        ToolTipAlways.SetToolTip(ErrorBox, resources.GetString("ErrorBox.ToolTip1"))
        ErrorBox.Visible = CType(resources.GetObject("ErrorBox.Visible"), Boolean)
        ErrorBox.WordWrap = CType(resources.GetObject("ErrorBox.WordWrap"), Boolean)
        ErrorBox.ZoomFactor = CType(resources.GetObject("ErrorBox.ZoomFactor"), Single)
        MIText.AccessibleDescription = resources.GetString("MIText.AccessibleDescription")
        MIText.AccessibleName = resources.GetString("MIText.AccessibleName")
        MIText.Anchor = CType(resources.GetObject("MIText.Anchor"), System.Windows.Forms.AnchorStyles)
        MIText.AutoSize = CType(resources.GetObject("MIText.AutoSize"), Boolean)
        MIText.BackColor = System.Drawing.Color.Transparent
        MIText.Dock = CType(resources.GetObject("MIText.Dock"), System.Windows.Forms.DockStyle)
        MIText.Enabled = CType(resources.GetObject("MIText.Enabled"), Boolean)
        MIText.Font = CType(resources.GetObject("MIText.Font"), System.Drawing.Font)
        MIText.ForeColor = System.Drawing.Color.MidnightBlue
        MIText.Image = CType(resources.GetObject("MIText.Image"), System.Drawing.Image)
        MIText.ImageAlign = CType(resources.GetObject("MIText.ImageAlign"), System.Drawing.ContentAlignment)
        MIText.ImageIndex = CType(resources.GetObject("MIText.ImageIndex"), Integer)
        MIText.ImeMode = CType(resources.GetObject("MIText.ImeMode"), System.Windows.Forms.ImeMode)
        MIText.Location = CType(resources.GetObject("MIText.Location"), System.Drawing.Point)
        MIText.Name = "MIText"
        MIText.RightToLeft = CType(resources.GetObject("MIText.RightToLeft"), System.Windows.Forms.RightToLeft)
        MIText.Size = CType(resources.GetObject("MIText.Size"), System.Drawing.Size)
        MIText.TabIndex = CType(resources.GetObject("MIText.TabIndex"), Integer)
        MIText.Text = resources.GetString("MIText.Text")
        MIText.TextAlign = CType(resources.GetObject("MIText.TextAlign"), System.Drawing.ContentAlignment)
        ToolTipAlways.SetToolTip(MIText, resources.GetString("MIText.ToolTip"))
        ToolTip1.SetToolTip(MIText, resources.GetString("MIText.ToolTip1"))
        MIText.Visible = CType(resources.GetObject("MIText.Visible"), Boolean)
        LabelPicBkgPanelAll.AccessibleDescription = resources.GetString("LabelPicBkgPanelAll.AccessibleDescription")
        LabelPicBkgPanelAll.AccessibleName = resources.GetString("LabelPicBkgPanelAll.AccessibleName")
        LabelPicBkgPanelAll.Anchor = CType(resources.GetObject("LabelPicBkgPanelAll.Anchor"), System.Windows.Forms.AnchorStyles)
        LabelPicBkgPanelAll.AutoSize = CType(resources.GetObject("LabelPicBkgPanelAll.AutoSize"), Boolean)
        LabelPicBkgPanelAll.BackColor = System.Drawing.Color.PeachPuff
        LabelPicBkgPanelAll.Dock = CType(resources.GetObject("LabelPicBkgPanelAll.Dock"), System.Windows.Forms.DockStyle)
        LabelPicBkgPanelAll.Enabled = CType(resources.GetObject("LabelPicBkgPanelAll.Enabled"), Boolean)
        LabelPicBkgPanelAll.Font = CType(resources.GetObject("LabelPicBkgPanelAll.Font"), System.Drawing.Font)
        LabelPicBkgPanelAll.ForeColor = System.Drawing.Color.Black
        LabelPicBkgPanelAll.Image = CType(resources.GetObject("LabelPicBkgPanelAll.Image"), System.Drawing.Image)
        LabelPicBkgPanelAll.ImageAlign = CType(resources.GetObject("LabelPicBkgPanelAll.ImageAlign"), System.Drawing.ContentAlignment)
        LabelPicBkgPanelAll.ImageIndex = CType(resources.GetObject("LabelPicBkgPanelAll.ImageIndex"), Integer)
        LabelPicBkgPanelAll.ImeMode = CType(resources.GetObject("LabelPicBkgPanelAll.ImeMode"), System.Windows.Forms.ImeMode)
        LabelPicBkgPanelAll.Location = CType(resources.GetObject("LabelPicBkgPanelAll.Location"), System.Drawing.Point)
        LabelPicBkgPanelAll.Name = "LabelPicBkgPanelAll"
        LabelPicBkgPanelAll.RightToLeft = CType(resources.GetObject("LabelPicBkgPanelAll.RightToLeft"), System.Windows.Forms.RightToLeft)
        LabelPicBkgPanelAll.Size = CType(resources.GetObject("LabelPicBkgPanelAll.Size"), System.Drawing.Size)
        LabelPicBkgPanelAll.TabIndex = CType(resources.GetObject("LabelPicBkgPanelAll.TabIndex"), Integer)
        LabelPicBkgPanelAll.Text = resources.GetString("LabelPicBkgPanelAll.Text")
        LabelPicBkgPanelAll.TextAlign = CType(resources.GetObject("LabelPicBkgPanelAll.TextAlign"), System.Drawing.ContentAlignment)
        ToolTipAlways.SetToolTip(LabelPicBkgPanelAll, resources.GetString("LabelPicBkgPanelAll.ToolTip"))
        ToolTip1.SetToolTip(LabelPicBkgPanelAll, resources.GetString("LabelPicBkgPanelAll.ToolTip1"))
        LabelPicBkgPanelAll.Visible = CType(resources.GetObject("LabelPicBkgPanelAll.Visible"), Boolean)
        boxAnswer.AccessibleDescription = resources.GetString("boxAnswer.AccessibleDescription")
        boxAnswer.AccessibleName = resources.GetString("boxAnswer.AccessibleName")
        boxAnswer.AllowDrop = True
        boxAnswer.Anchor = CType(resources.GetObject("boxAnswer.Anchor"), System.Windows.Forms.AnchorStyles)
        boxAnswer.AutoSize = CType(resources.GetObject("boxAnswer.AutoSize"), Boolean)
        boxAnswer.BackColor = System.Drawing.Color.FromArgb(CType(237, Byte), CType(237, Byte), CType(237, Byte))
        boxAnswer.BackgroundImage = CType(resources.GetObject("boxAnswer.BackgroundImage"), System.Drawing.Image)
        boxAnswer.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        boxAnswer.Dock = CType(resources.GetObject("boxAnswer.Dock"), System.Windows.Forms.DockStyle)
        boxAnswer.Enabled = CType(resources.GetObject("boxAnswer.Enabled"), Boolean)
        boxAnswer.Font = CType(resources.GetObject("boxAnswer.Font"), System.Drawing.Font)
        boxAnswer.ImeMode = CType(resources.GetObject("boxAnswer.ImeMode"), System.Windows.Forms.ImeMode)
        boxAnswer.Location = CType(resources.GetObject("boxAnswer.Location"), System.Drawing.Point)
        boxAnswer.MaxLength = CType(resources.GetObject("boxAnswer.MaxLength"), Integer)
        boxAnswer.Multiline = CType(resources.GetObject("boxAnswer.Multiline"), Boolean)
        boxAnswer.Name = "boxAnswer"
        boxAnswer.PasswordChar = CType(resources.GetObject("boxAnswer.PasswordChar"), Char)
        boxAnswer.RightToLeft = CType(resources.GetObject("boxAnswer.RightToLeft"), System.Windows.Forms.RightToLeft)
        boxAnswer.ScrollBars = CType(resources.GetObject("boxAnswer.ScrollBars"), System.Windows.Forms.ScrollBars)
        boxAnswer.Size = CType(resources.GetObject("boxAnswer.Size"), System.Drawing.Size)
        boxAnswer.TabIndex = CType(resources.GetObject("boxAnswer.TabIndex"), Integer)
        boxAnswer.Text = resources.GetString("boxAnswer.Text")
        boxAnswer.TextAlign = CType(resources.GetObject("boxAnswer.TextAlign"), System.Windows.Forms.HorizontalAlignment)
        ToolTipAlways.SetToolTip(boxAnswer, resources.GetString("boxAnswer.ToolTip"))
        ToolTip1.SetToolTip(boxAnswer, resources.GetString("boxAnswer.ToolTip1"))
        boxAnswer.Visible = CType(resources.GetObject("boxAnswer.Visible"), Boolean)
        boxAnswer.WordWrap = CType(resources.GetObject("boxAnswer.WordWrap"), Boolean)
        btnCorrectAns.AccessibleDescription = resources.GetString("btnCorrectAns.AccessibleDescription")
        btnCorrectAns.AccessibleName = resources.GetString("btnCorrectAns.AccessibleName")
        btnCorrectAns.Anchor = CType(resources.GetObject("btnCorrectAns.Anchor"), System.Windows.Forms.AnchorStyles)
        btnCorrectAns.BackColor = System.Drawing.Color.DarkMagenta
        btnCorrectAns.BackgroundImage = CType(resources.GetObject("btnCorrectAns.BackgroundImage"), System.Drawing.Image)
        btnCorrectAns.Cursor = System.Windows.Forms.Cursors.Default
        btnCorrectAns.Dock = CType(resources.GetObject("btnCorrectAns.Dock"), System.Windows.Forms.DockStyle)
        btnCorrectAns.Enabled = CType(resources.GetObject("btnCorrectAns.Enabled"), Boolean)
        btnCorrectAns.FlatStyle = CType(resources.GetObject("btnCorrectAns.FlatStyle"), System.Windows.Forms.FlatStyle)
        btnCorrectAns.Font = CType(resources.GetObject("btnCorrectAns.Font"), System.Drawing.Font)
        btnCorrectAns.ForeColor = System.Drawing.Color.Black
        btnCorrectAns.Image = CType(resources.GetObject("btnCorrectAns.Image"), System.Drawing.Image)
        btnCorrectAns.ImageAlign = CType(resources.GetObject("btnCorrectAns.ImageAlign"), System.Drawing.ContentAlignment)
        btnCorrectAns.ImageIndex = CType(resources.GetObject("btnCorrectAns.ImageIndex"), Integer)
        btnCorrectAns.ImeMode = CType(resources.GetObject("btnCorrectAns.ImeMode"), System.Windows.Forms.ImeMode)
        btnCorrectAns.Location = CType(resources.GetObject("btnCorrectAns.Location"), System.Drawing.Point)
        btnCorrectAns.Name = "btnCorrectAns"
        btnCorrectAns.RightToLeft = CType(resources.GetObject("btnCorrectAns.RightToLeft"), System.Windows.Forms.RightToLeft)
        btnCorrectAns.Size = CType(resources.GetObject("btnCorrectAns.Size"), System.Drawing.Size)
        btnCorrectAns.TabIndex = CType(resources.GetObject("btnCorrectAns.TabIndex"), Integer)
        btnCorrectAns.TabStop = False
        btnCorrectAns.Text = resources.GetString("btnCorrectAns.Text")
        btnCorrectAns.TextAlign = CType(resources.GetObject("btnCorrectAns.TextAlign"), System.Drawing.ContentAlignment)
        ToolTipAlways.SetToolTip(btnCorrectAns, resources.GetString("btnCorrectAns.ToolTip"))
        ToolTip1.SetToolTip(btnCorrectAns, resources.GetString("btnCorrectAns.ToolTip1"))
        btnCorrectAns.Visible = CType(resources.GetObject("btnCorrectAns.Visible"), Boolean)
        ColorUpperLeft.AccessibleDescription = resources.GetString("ColorUpperLeft.AccessibleDescription")
        ColorUpperLeft.AccessibleName = resources.GetString("ColorUpperLeft.AccessibleName")
        ColorUpperLeft.Anchor = CType(resources.GetObject("ColorUpperLeft.Anchor"), System.Windows.Forms.AnchorStyles)
        ColorUpperLeft.BackgroundImage = CType(resources.GetObject("ColorUpperLeft.BackgroundImage"), System.Drawing.Image)
        ColorUpperLeft.Color = System.Drawing.Color.Chartreuse
        ColorUpperLeft.Cursor = System.Windows.Forms.Cursors.Cross
        ColorUpperLeft.Dock = CType(resources.GetObject("ColorUpperLeft.Dock"), System.Windows.Forms.DockStyle)
        ColorUpperLeft.Enabled = CType(resources.GetObject("ColorUpperLeft.Enabled"), Boolean)
        ColorUpperLeft.Font = CType(resources.GetObject("ColorUpperLeft.Font"), System.Drawing.Font)
        ColorUpperLeft.ImeMode = CType(resources.GetObject("ColorUpperLeft.ImeMode"), System.Windows.Forms.ImeMode)
        ColorUpperLeft.Location = CType(resources.GetObject("ColorUpperLeft.Location"), System.Drawing.Point)
        ColorUpperLeft.Name = "ColorUpperLeft"
        ColorUpperLeft.RightToLeft = CType(resources.GetObject("ColorUpperLeft.RightToLeft"), System.Windows.Forms.RightToLeft)
        ColorUpperLeft.Size = CType(resources.GetObject("ColorUpperLeft.Size"), System.Drawing.Size)
        ColorUpperLeft.TabIndex = CType(resources.GetObject("ColorUpperLeft.TabIndex"), Integer)
        ColorUpperLeft.TabStop = False
        ColorUpperLeft.Text = resources.GetString("ColorUpperLeft.Text")
        ColorUpperLeft.TextDisplayed = False
        ToolTipAlways.SetToolTip(ColorUpperLeft, resources.GetString("ColorUpperLeft.ToolTip"))
        ToolTip1.SetToolTip(ColorUpperLeft, resources.GetString("ColorUpperLeft.ToolTip1"))
        ColorUpperLeft.Visible = CType(resources.GetObject("ColorUpperLeft.Visible"), Boolean)
        ColorLowerRight.AccessibleDescription = resources.GetString("ColorLowerRight.AccessibleDescription")
        ColorLowerRight.AccessibleName = resources.GetString("ColorLowerRight.AccessibleName")
        ColorLowerRight.Anchor = CType(resources.GetObject("ColorLowerRight.Anchor"), System.Windows.Forms.AnchorStyles)
        ColorLowerRight.BackgroundImage = CType(resources.GetObject("ColorLowerRight.BackgroundImage"), System.Drawing.Image)
        ColorLowerRight.Color = System.Drawing.Color.Chartreuse
        ColorLowerRight.Cursor = System.Windows.Forms.Cursors.Cross
        ColorLowerRight.Dock = CType(resources.GetObject("ColorLowerRight.Dock"), System.Windows.Forms.DockStyle)
        ColorLowerRight.Enabled = CType(resources.GetObject("ColorLowerRight.Enabled"), Boolean)
        ColorLowerRight.Font = CType(resources.GetObject("ColorLowerRight.Font"), System.Drawing.Font)
        ColorLowerRight.ImeMode = CType(resources.GetObject("ColorLowerRight.ImeMode"), System.Windows.Forms.ImeMode)
        ColorLowerRight.Location = CType(resources.GetObject("ColorLowerRight.Location"), System.Drawing.Point)
        ColorLowerRight.Name = "ColorLowerRight"
        ColorLowerRight.RightToLeft = CType(resources.GetObject("ColorLowerRight.RightToLeft"), System.Windows.Forms.RightToLeft)
        ColorLowerRight.Size = CType(resources.GetObject("ColorLowerRight.Size"), System.Drawing.Size)
        ColorLowerRight.TabIndex = CType(resources.GetObject("ColorLowerRight.TabIndex"), Integer)
        ColorLowerRight.TabStop = False
        ColorLowerRight.Text = resources.GetString("ColorLowerRight.Text")
        ColorLowerRight.TextDisplayed = False
        ToolTipAlways.SetToolTip(ColorLowerRight, resources.GetString("ColorLowerRight.ToolTip"))
        ToolTip1.SetToolTip(ColorLowerRight, resources.GetString("ColorLowerRight.ToolTip1"))
        ColorLowerRight.Visible = CType(resources.GetObject("ColorLowerRight.Visible"), Boolean)
        LabelRight.AccessibleDescription = resources.GetString("LabelRight.AccessibleDescription")
        LabelRight.AccessibleName = resources.GetString("LabelRight.AccessibleName")
        LabelRight.Anchor = CType(resources.GetObject("LabelRight.Anchor"), System.Windows.Forms.AnchorStyles)
        LabelRight.AutoSize = CType(resources.GetObject("LabelRight.AutoSize"), Boolean)
        LabelRight.BackColor = System.Drawing.SystemColors.Control
        LabelRight.Dock = CType(resources.GetObject("LabelRight.Dock"), System.Windows.Forms.DockStyle)
        LabelRight.Enabled = CType(resources.GetObject("LabelRight.Enabled"), Boolean)
        LabelRight.Font = CType(resources.GetObject("LabelRight.Font"), System.Drawing.Font)
        LabelRight.Image = CType(resources.GetObject("LabelRight.Image"), System.Drawing.Image)
        LabelRight.ImageAlign = CType(resources.GetObject("LabelRight.ImageAlign"), System.Drawing.ContentAlignment)
        LabelRight.ImageIndex = CType(resources.GetObject("LabelRight.ImageIndex"), Integer)
        LabelRight.ImeMode = CType(resources.GetObject("LabelRight.ImeMode"), System.Windows.Forms.ImeMode)
        LabelRight.Location = CType(resources.GetObject("LabelRight.Location"), System.Drawing.Point)
        LabelRight.Name = "LabelRight"
        LabelRight.RightToLeft = CType(resources.GetObject("LabelRight.RightToLeft"), System.Windows.Forms.RightToLeft)
        LabelRight.Size = CType(resources.GetObject("LabelRight.Size"), System.Drawing.Size)
    End Sub

#End Region

End Class
