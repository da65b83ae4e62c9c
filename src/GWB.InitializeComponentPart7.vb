Option Strict Off
Option Explicit On

Imports System.ComponentModel
Imports System.Math
Imports System.Drawing
Imports System.Drawing.Printing
Imports System.Windows.Forms
Imports System.Diagnostics

Partial Public Class GWB
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponentPart7()

        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(GWB))
        '
        'LabelRight
        '
        Me.LabelRight.TabIndex = CType(resources.GetObject("LabelRight.TabIndex"), Integer)
        Me.LabelRight.Tag = "Hides blank space left by bkg gradient."
        Me.LabelRight.Text = resources.GetString("LabelRight.Text")
        Me.LabelRight.TextAlign = CType(resources.GetObject("LabelRight.TextAlign"), System.Drawing.ContentAlignment)
        Me.ToolTipAlways.SetToolTip(Me.LabelRight, resources.GetString("LabelRight.ToolTip"))
        Me.ToolTip1.SetToolTip(Me.LabelRight, resources.GetString("LabelRight.ToolTip1"))
        Me.LabelRight.Visible = CType(resources.GetObject("LabelRight.Visible"), Boolean)
        '
        'LabelLeft
        '
        Me.LabelLeft.AccessibleDescription = resources.GetString("LabelLeft.AccessibleDescription")
        Me.LabelLeft.AccessibleName = resources.GetString("LabelLeft.AccessibleName")
        Me.LabelLeft.Anchor = CType(resources.GetObject("LabelLeft.Anchor"), System.Windows.Forms.AnchorStyles)
        Me.LabelLeft.AutoSize = CType(resources.GetObject("LabelLeft.AutoSize"), Boolean)
        Me.LabelLeft.BackColor = System.Drawing.SystemColors.Control
        Me.LabelLeft.Dock = CType(resources.GetObject("LabelLeft.Dock"), System.Windows.Forms.DockStyle)
        Me.LabelLeft.Enabled = CType(resources.GetObject("LabelLeft.Enabled"), Boolean)
        Me.LabelLeft.Font = CType(resources.GetObject("LabelLeft.Font"), System.Drawing.Font)
        Me.LabelLeft.Image = CType(resources.GetObject("LabelLeft.Image"), System.Drawing.Image)
        Me.LabelLeft.ImageAlign = CType(resources.GetObject("LabelLeft.ImageAlign"), System.Drawing.ContentAlignment)
        Me.LabelLeft.ImageIndex = CType(resources.GetObject("LabelLeft.ImageIndex"), Integer)
        Me.LabelLeft.ImeMode = CType(resources.GetObject("LabelLeft.ImeMode"), System.Windows.Forms.ImeMode)
        Me.LabelLeft.Location = CType(resources.GetObject("LabelLeft.Location"), System.Drawing.Point)
        Me.LabelLeft.Name = "LabelLeft"
        Me.LabelLeft.RightToLeft = CType(resources.GetObject("LabelLeft.RightToLeft"), System.Windows.Forms.RightToLeft)
        Me.LabelLeft.Size = CType(resources.GetObject("LabelLeft.Size"), System.Drawing.Size)
        Me.LabelLeft.TabIndex = CType(resources.GetObject("LabelLeft.TabIndex"), Integer)
        Me.LabelLeft.Tag = "Balnces appearance of LableRight"
        Me.LabelLeft.Text = resources.GetString("LabelLeft.Text")
        Me.LabelLeft.TextAlign = CType(resources.GetObject("LabelLeft.TextAlign"), System.Drawing.ContentAlignment)
        Me.ToolTipAlways.SetToolTip(Me.LabelLeft, resources.GetString("LabelLeft.ToolTip"))
        Me.ToolTip1.SetToolTip(Me.LabelLeft, resources.GetString("LabelLeft.ToolTip1"))
        Me.LabelLeft.Visible = CType(resources.GetObject("LabelLeft.Visible"), Boolean)
        '
        'LabelPicBkg
        '
        Me.LabelPicBkg.AccessibleDescription = resources.GetString("LabelPicBkg.AccessibleDescription")
        Me.LabelPicBkg.AccessibleName = resources.GetString("LabelPicBkg.AccessibleName")
        Me.LabelPicBkg.Anchor = CType(resources.GetObject("LabelPicBkg.Anchor"), System.Windows.Forms.AnchorStyles)
        Me.LabelPicBkg.AutoSize = CType(resources.GetObject("LabelPicBkg.AutoSize"), Boolean)
        Me.LabelPicBkg.Dock = CType(resources.GetObject("LabelPicBkg.Dock"), System.Windows.Forms.DockStyle)
        Me.LabelPicBkg.Enabled = CType(resources.GetObject("LabelPicBkg.Enabled"), Boolean)
        Me.LabelPicBkg.Font = CType(resources.GetObject("LabelPicBkg.Font"), System.Drawing.Font)
        Me.LabelPicBkg.ForeColor = System.Drawing.Color.Black
        Me.LabelPicBkg.Image = CType(resources.GetObject("LabelPicBkg.Image"), System.Drawing.Image)
        Me.LabelPicBkg.ImageAlign = CType(resources.GetObject("LabelPicBkg.ImageAlign"), System.Drawing.ContentAlignment)
        Me.LabelPicBkg.ImageIndex = CType(resources.GetObject("LabelPicBkg.ImageIndex"), Integer)
        Me.LabelPicBkg.ImeMode = CType(resources.GetObject("LabelPicBkg.ImeMode"), System.Windows.Forms.ImeMode)
        Me.LabelPicBkg.Location = CType(resources.GetObject("LabelPicBkg.Location"), System.Drawing.Point)
        Me.LabelPicBkg.Name = "LabelPicBkg"
        Me.LabelPicBkg.RightToLeft = CType(resources.GetObject("LabelPicBkg.RightToLeft"), System.Windows.Forms.RightToLeft)
        Me.LabelPicBkg.Size = CType(resources.GetObject("LabelPicBkg.Size"), System.Drawing.Size)
        Me.LabelPicBkg.TabIndex = CType(resources.GetObject("LabelPicBkg.TabIndex"), Integer)
        Me.LabelPicBkg.Text = resources.GetString("LabelPicBkg.Text")
        Me.LabelPicBkg.TextAlign = CType(resources.GetObject("LabelPicBkg.TextAlign"), System.Drawing.ContentAlignment)
        Me.ToolTipAlways.SetToolTip(Me.LabelPicBkg, resources.GetString("LabelPicBkg.ToolTip"))
        Me.ToolTip1.SetToolTip(Me.LabelPicBkg, resources.GetString("LabelPicBkg.ToolTip1"))
        Me.LabelPicBkg.Visible = CType(resources.GetObject("LabelPicBkg.Visible"), Boolean)
        '
        'LblHistory
        '
        Me.LblHistory.AccessibleDescription = resources.GetString("LblHistory.AccessibleDescription")
        Me.LblHistory.AccessibleName = resources.GetString("LblHistory.AccessibleName")
        Me.LblHistory.Anchor = CType(resources.GetObject("LblHistory.Anchor"), System.Windows.Forms.AnchorStyles)
        Me.LblHistory.AutoSize = CType(resources.GetObject("LblHistory.AutoSize"), Boolean)
        Me.LblHistory.BackColor = System.Drawing.Color.Transparent
        Me.LblHistory.Dock = CType(resources.GetObject("LblHistory.Dock"), System.Windows.Forms.DockStyle)
        Me.LblHistory.Enabled = CType(resources.GetObject("LblHistory.Enabled"), Boolean)
        Me.LblHistory.Font = CType(resources.GetObject("LblHistory.Font"), System.Drawing.Font)
        Me.LblHistory.ForeColor = System.Drawing.Color.White
        Me.LblHistory.Image = CType(resources.GetObject("LblHistory.Image"), System.Drawing.Image)
        Me.LblHistory.ImageAlign = CType(resources.GetObject("LblHistory.ImageAlign"), System.Drawing.ContentAlignment)
        Me.LblHistory.ImageIndex = CType(resources.GetObject("LblHistory.ImageIndex"), Integer)
        Me.LblHistory.ImeMode = CType(resources.GetObject("LblHistory.ImeMode"), System.Windows.Forms.ImeMode)
        Me.LblHistory.Location = CType(resources.GetObject("LblHistory.Location"), System.Drawing.Point)
        Me.LblHistory.Name = "LblHistory"
        Me.LblHistory.RightToLeft = CType(resources.GetObject("LblHistory.RightToLeft"), System.Windows.Forms.RightToLeft)
        Me.LblHistory.Size = CType(resources.GetObject("LblHistory.Size"), System.Drawing.Size)
        Me.LblHistory.TabIndex = CType(resources.GetObject("LblHistory.TabIndex"), Integer)
        Me.LblHistory.Text = resources.GetString("LblHistory.Text")
        Me.LblHistory.TextAlign = CType(resources.GetObject("LblHistory.TextAlign"), System.Drawing.ContentAlignment)
        Me.ToolTipAlways.SetToolTip(Me.LblHistory, resources.GetString("LblHistory.ToolTip"))
        Me.ToolTip1.SetToolTip(Me.LblHistory, resources.GetString("LblHistory.ToolTip1"))
        Me.LblHistory.Visible = CType(resources.GetObject("LblHistory.Visible"), Boolean)
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.AddExtension = False
        Me.OpenFileDialog1.Filter = resources.GetString("OpenFileDialog1.Filter")
        Me.OpenFileDialog1.Title = resources.GetString("OpenFileDialog1.Title")
        '
        'ImageList48x16
        '
        Me.ImageList48x16.ImageSize = CType(resources.GetObject("ImageList48x16.ImageSize"), System.Drawing.Size)
        Me.ImageList48x16.ImageStream = CType(resources.GetObject("ImageList48x16.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList48x16.TransparentColor = System.Drawing.Color.Transparent
        '
        'ImageList84x16
        '
        Me.ImageList84x16.ImageSize = CType(resources.GetObject("ImageList84x16.ImageSize"), System.Drawing.Size)
        Me.ImageList84x16.ImageStream = CType(resources.GetObject("ImageList84x16.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList84x16.TransparentColor = System.Drawing.Color.Transparent
        '
        'ImageList25x16
        '
        Me.ImageList25x16.ImageSize = CType(resources.GetObject("ImageList25x16.ImageSize"), System.Drawing.Size)
        Me.ImageList25x16.ImageStream = CType(resources.GetObject("ImageList25x16.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList25x16.TransparentColor = System.Drawing.Color.Transparent
        '
        'ImageList56x16
        '
        Me.ImageList56x16.ImageSize = CType(resources.GetObject("ImageList56x16.ImageSize"), System.Drawing.Size)
        Me.ImageList56x16.ImageStream = CType(resources.GetObject("ImageList56x16.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList56x16.TransparentColor = System.Drawing.Color.Transparent
        '
        'ImageList68x16
        '
        Me.ImageList68x16.ImageSize = CType(resources.GetObject("ImageList68x16.ImageSize"), System.Drawing.Size)
        Me.ImageList68x16.ImageStream = CType(resources.GetObject("ImageList68x16.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList68x16.TransparentColor = System.Drawing.Color.Transparent
        '
        'ImageList90x16
        '
        Me.ImageList90x16.ImageSize = CType(resources.GetObject("ImageList90x16.ImageSize"), System.Drawing.Size)
        Me.ImageList90x16.ImageStream = CType(resources.GetObject("ImageList90x16.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList90x16.TransparentColor = System.Drawing.Color.Transparent
        '
        'ImageList124x16
        '
        Me.ImageList124x16.ImageSize = CType(resources.GetObject("ImageList124x16.ImageSize"), System.Drawing.Size)
        Me.ImageList124x16.ImageStream = CType(resources.GetObject("ImageList124x16.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList124x16.TransparentColor = System.Drawing.Color.Transparent
        '
        'ImageList144x16
        '
        Me.ImageList144x16.ImageSize = CType(resources.GetObject("ImageList144x16.ImageSize"), System.Drawing.Size)
        Me.ImageList144x16.ImageStream = CType(resources.GetObject("ImageList144x16.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList144x16.TransparentColor = System.Drawing.Color.Transparent
        '
        'ImageList158x16
        '
        Me.ImageList158x16.ImageSize = CType(resources.GetObject("ImageList158x16.ImageSize"), System.Drawing.Size)
        Me.ImageList158x16.ImageStream = CType(resources.GetObject("ImageList158x16.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList158x16.TransparentColor = System.Drawing.Color.Transparent
        '
        'cmAddMemo
        '
        Me.cmAddMemo.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.AddMemo2, Me.AddMemoBar})
        Me.cmAddMemo.RightToLeft = CType(resources.GetObject("cmAddMemo.RightToLeft"), System.Windows.Forms.RightToLeft)
        '
        'AddMemo2
        '
        Me.AddMemo2.Enabled = CType(resources.GetObject("AddMemo2.Enabled"), Boolean)
        Me.AddMemo2.Index = 0
        Me.AddMemo2.Shortcut = CType(resources.GetObject("AddMemo2.Shortcut"), System.Windows.Forms.Shortcut)
        Me.AddMemo2.ShowShortcut = CType(resources.GetObject("AddMemo2.ShowShortcut"), Boolean)
        Me.AddMemo2.Text = resources.GetString("AddMemo2.Text")
        Me.AddMemo2.Visible = CType(resources.GetObject("AddMemo2.Visible"), Boolean)
        '
        'AddMemoBar
        '
        Me.AddMemoBar.Enabled = CType(resources.GetObject("AddMemoBar.Enabled"), Boolean)
        Me.AddMemoBar.Index = 1
        Me.AddMemoBar.Shortcut = CType(resources.GetObject("AddMemoBar.Shortcut"), System.Windows.Forms.Shortcut)
        Me.AddMemoBar.ShowShortcut = CType(resources.GetObject("AddMemoBar.ShowShortcut"), Boolean)
        Me.AddMemoBar.Text = resources.GetString("AddMemoBar.Text")
        Me.AddMemoBar.Visible = CType(resources.GetObject("AddMemoBar.Visible"), Boolean)
        '
        'FolderBrowserDialog1
        '
        Me.FolderBrowserDialog1.Description = resources.GetString("FolderBrowserDialog1.Description")
        Me.FolderBrowserDialog1.SelectedPath = resources.GetString("FolderBrowserDialog1.SelectedPath")
        '
        'GWB
        '
        Me.AccessibleDescription = resources.GetString("$this.AccessibleDescription")
        Me.AccessibleName = resources.GetString("$this.AccessibleName")
        Me.AutoScale = False
        Me.AutoScaleBaseSize = CType(resources.GetObject("$this.AutoScaleBaseSize"), System.Drawing.Size)
        Me.AutoScroll = CType(resources.GetObject("$this.AutoScroll"), Boolean)
        Me.AutoScrollMargin = CType(resources.GetObject("$this.AutoScrollMargin"), System.Drawing.Size)
        Me.AutoScrollMinSize = CType(resources.GetObject("$this.AutoScrollMinSize"), System.Drawing.Size)
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.BackgroundImage = CType(resources.GetObject("$this.BackgroundImage"), System.Drawing.Image)
        Me.ClientSize = CType(resources.GetObject("$this.ClientSize"), System.Drawing.Size)
        Me.Controls.Add(Me.ColorUpperLeft)
        Me.Controls.Add(Me.LabelLeft)
        Me.Controls.Add(Me.ColorLowerRight)
        Me.Controls.Add(Me.LabelRight)
        Me.Controls.Add(Me.PanelAll)
        Me.Controls.Add(Me.LabelPicBkg)
        Me.Controls.Add(Me.LblHistory)
        Me.Enabled = CType(resources.GetObject("$this.Enabled"), Boolean)
        Me.Font = CType(resources.GetObject("$this.Font"), System.Drawing.Font)
        Me.ForeColor = System.Drawing.Color.Black
        Me.HelpButton = True
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.ImeMode = CType(resources.GetObject("$this.ImeMode"), System.Windows.Forms.ImeMode)
        Me.Location = CType(resources.GetObject("$this.Location"), System.Drawing.Point)
        Me.MaximumSize = CType(resources.GetObject("$this.MaximumSize"), System.Drawing.Size)
        Me.Menu = Me.MainMenu1
        Me.MinimumSize = CType(resources.GetObject("$this.MinimumSize"), System.Drawing.Size)
        Me.Name = "GWB"
        Me.Opacity = 0.03
        Me.RightToLeft = CType(resources.GetObject("$this.RightToLeft"), System.Windows.Forms.RightToLeft)
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.StartPosition = CType(resources.GetObject("$this.StartPosition"), System.Windows.Forms.FormStartPosition)
        Me.Text = resources.GetString("$this.Text")
        Me.ToolTipAlways.SetToolTip(Me, resources.GetString("$this.ToolTip"))
        Me.ToolTip1.SetToolTip(Me, resources.GetString("$this.ToolTip1"))
        Me.PanelAll.ResumeLayout(False)
        Me.SearchPanel.ResumeLayout(False)
        Me.NewMemoPanel.ResumeLayout(False)
        Me.MenuPanel.ResumeLayout(False)
        Me.MemoPanel.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

#End Region

End Class
