Partial Class MemoNotesStatus
    Inherits System.Windows.Forms.form

    'Form redefines Dispose so that it cleans up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents ImageList56x16 As System.Windows.Forms.ImageList
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents BoxDateCreated As System.Windows.Forms.TextBox
    Friend WithEvents BoxLastMod As System.Windows.Forms.TextBox
    Friend WithEvents BoxFolder As System.Windows.Forms.TextBox
    Friend WithEvents BoxLearnStatus As System.Windows.Forms.TextBox
    Friend WithEvents BoxRevSpan As System.Windows.Forms.TextBox
    Friend WithEvents BoxNextRev As System.Windows.Forms.TextBox
    Friend WithEvents BoxNotes As System.Windows.Forms.RichTextBox
    Friend WithEvents LblRevSpan As System.Windows.Forms.Label
    Friend WithEvents LblNextRev As System.Windows.Forms.Label
    Friend WithEvents BoxDayLearned As System.Windows.Forms.TextBox
    Friend WithEvents BoxLastRev As System.Windows.Forms.TextBox
    Friend WithEvents LblFirstLearned As System.Windows.Forms.Label
    Friend WithEvents LblLastReview As System.Windows.Forms.Label
    Friend WithEvents btnStop As System.Windows.Forms.Button

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(MemoNotesStatus))
        Me.ImageList56x16 = New System.Windows.Forms.ImageList(Me.components)
        Me.btnClose = New System.Windows.Forms.Button
        Me.Label1 = New System.Windows.Forms.Label
        Me.BoxDateCreated = New System.Windows.Forms.TextBox
        Me.BoxLastMod = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.BoxFolder = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.BoxLearnStatus = New System.Windows.Forms.TextBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.BoxRevSpan = New System.Windows.Forms.TextBox
        Me.LblRevSpan = New System.Windows.Forms.Label
        Me.BoxNextRev = New System.Windows.Forms.TextBox
        Me.LblNextRev = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.BoxNotes = New System.Windows.Forms.RichTextBox
        Me.BoxDayLearned = New System.Windows.Forms.TextBox
        Me.LblFirstLearned = New System.Windows.Forms.Label
        Me.BoxLastRev = New System.Windows.Forms.TextBox
        Me.LblLastReview = New System.Windows.Forms.Label
        Me.btnStop = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'ImageList56x16
        '
        Me.ImageList56x16.ImageSize = New System.Drawing.Size(56, 16)
        Me.ImageList56x16.ImageStream = CType(resources.GetObject("ImageList56x16.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList56x16.TransparentColor = System.Drawing.Color.Transparent
        '
        'btnClose
        '
        Me.btnClose.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnClose.BackColor = System.Drawing.Color.DarkMagenta
        Me.btnClose.Cursor = System.Windows.Forms.Cursors.Default
        Me.btnClose.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnClose.ForeColor = System.Drawing.Color.Black
        Me.btnClose.ImageList = Me.ImageList56x16
        Me.btnClose.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.btnClose.Location = New System.Drawing.Point(353, 282)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(56, 16)
        Me.btnClose.TabIndex = 22
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(2, 9)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(118, 22)
        Me.Label1.TabIndex = 53
        Me.Label1.Text = "Created:"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'BoxDateCreated
        '
        Me.BoxDateCreated.AutoSize = False
        Me.BoxDateCreated.BackColor = System.Drawing.Color.White
        Me.BoxDateCreated.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.BoxDateCreated.Font = New System.Drawing.Font("Verdana", 9.0!)
        Me.BoxDateCreated.Location = New System.Drawing.Point(127, 10)
        Me.BoxDateCreated.MaxLength = 222
        Me.BoxDateCreated.Name = "BoxDateCreated"
        Me.BoxDateCreated.ReadOnly = True
        Me.BoxDateCreated.Size = New System.Drawing.Size(100, 20)
        Me.BoxDateCreated.TabIndex = 33
        Me.BoxDateCreated.TabStop = False
        Me.BoxDateCreated.Text = " 2007.12.7"
        Me.BoxDateCreated.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'BoxLastMod
        '
        Me.BoxLastMod.AutoSize = False
        Me.BoxLastMod.BackColor = System.Drawing.Color.White
        Me.BoxLastMod.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.BoxLastMod.Font = New System.Drawing.Font("Verdana", 9.0!)
        Me.BoxLastMod.Location = New System.Drawing.Point(127, 34)
        Me.BoxLastMod.MaxLength = 222
        Me.BoxLastMod.Name = "BoxLastMod"
        Me.BoxLastMod.ReadOnly = True
        Me.BoxLastMod.Size = New System.Drawing.Size(100, 20)
        Me.BoxLastMod.TabIndex = 44
        Me.BoxLastMod.TabStop = False
        Me.BoxLastMod.Text = " 2007.12.7"
        Me.BoxLastMod.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(2, 33)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(118, 22)
        Me.Label2.TabIndex = 1001
        Me.Label2.Text = "Last Modified:"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'BoxFolder
        '
        Me.BoxFolder.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BoxFolder.AutoSize = False
        Me.BoxFolder.BackColor = System.Drawing.Color.White
        Me.BoxFolder.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.BoxFolder.Font = New System.Drawing.Font("Verdana", 9.0!)
        Me.BoxFolder.Location = New System.Drawing.Point(127, 178)
        Me.BoxFolder.MaxLength = 222
        Me.BoxFolder.Name = "BoxFolder"
        Me.BoxFolder.ReadOnly = True
        Me.BoxFolder.Size = New System.Drawing.Size(281, 20)
        Me.BoxFolder.TabIndex = 111
        Me.BoxFolder.TabStop = False
        Me.BoxFolder.Text = " My Custom Memos"
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(2, 177)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(118, 22)
        Me.Label3.TabIndex = 1003
        Me.Label3.Text = "Folder:"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'BoxLearnStatus
        '
        Me.BoxLearnStatus.AutoSize = False
        Me.BoxLearnStatus.BackColor = System.Drawing.Color.White
        Me.BoxLearnStatus.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.BoxLearnStatus.Font = New System.Drawing.Font("Verdana", 9.0!)
        Me.BoxLearnStatus.Location = New System.Drawing.Point(127, 58)
        Me.BoxLearnStatus.MaxLength = 222
        Me.BoxLearnStatus.Name = "BoxLearnStatus"
        Me.BoxLearnStatus.ReadOnly = True
        Me.BoxLearnStatus.Size = New System.Drawing.Size(100, 20)
        Me.BoxLearnStatus.TabIndex = 55
        Me.BoxLearnStatus.TabStop = False
        Me.BoxLearnStatus.Text = "Not Learned"
        Me.BoxLearnStatus.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label4
        '
        Me.Label4.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(2, 57)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(118, 22)
        Me.Label4.TabIndex = 1005
        Me.Label4.Text = "Learning Status:"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'BoxRevSpan
        '
        Me.BoxRevSpan.AutoSize = False
        Me.BoxRevSpan.BackColor = System.Drawing.Color.White
        Me.BoxRevSpan.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.BoxRevSpan.Font = New System.Drawing.Font("Verdana", 9.0!)
        Me.BoxRevSpan.Location = New System.Drawing.Point(127, 154)
        Me.BoxRevSpan.MaxLength = 222
        Me.BoxRevSpan.Name = "BoxRevSpan"
        Me.BoxRevSpan.ReadOnly = True
        Me.BoxRevSpan.Size = New System.Drawing.Size(100, 20)
        Me.BoxRevSpan.TabIndex = 99
        Me.BoxRevSpan.TabStop = False
        Me.BoxRevSpan.Text = "16"
        Me.BoxRevSpan.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'LblRevSpan
        '
        Me.LblRevSpan.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblRevSpan.Location = New System.Drawing.Point(2, 153)
        Me.LblRevSpan.Name = "LblRevSpan"
        Me.LblRevSpan.Size = New System.Drawing.Size(118, 22)
        Me.LblRevSpan.TabIndex = 1007
        Me.LblRevSpan.Text = "Review Span:"
        Me.LblRevSpan.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'BoxNextRev
        '
        Me.BoxNextRev.AutoSize = False
        Me.BoxNextRev.BackColor = System.Drawing.Color.White
        Me.BoxNextRev.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.BoxNextRev.Font = New System.Drawing.Font("Verdana", 9.0!)
        Me.BoxNextRev.Location = New System.Drawing.Point(127, 130)
        Me.BoxNextRev.MaxLength = 222
        Me.BoxNextRev.Name = "BoxNextRev"
        Me.BoxNextRev.ReadOnly = True
        Me.BoxNextRev.Size = New System.Drawing.Size(100, 20)
        Me.BoxNextRev.TabIndex = 88
        Me.BoxNextRev.TabStop = False
        Me.BoxNextRev.Text = " 2007.12.7"
        Me.BoxNextRev.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'LblNextRev
        '
        Me.LblNextRev.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblNextRev.Location = New System.Drawing.Point(2, 129)
        Me.LblNextRev.Name = "LblNextRev"
        Me.LblNextRev.Size = New System.Drawing.Size(118, 22)
        Me.LblNextRev.TabIndex = 1009
        Me.LblNextRev.Text = "Next Review:"
        Me.LblNextRev.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label7
        '
        Me.Label7.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(2, 201)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(118, 22)
        Me.Label7.TabIndex = 1011
        Me.Label7.Text = "Notes:"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label8
        '
        Me.Label8.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(231, 152)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(81, 22)
        Me.Label8.TabIndex = 1013
        Me.Label8.Text = "(days)"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'BoxNotes
        '
        Me.BoxNotes.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BoxNotes.BackColor = System.Drawing.SystemColors.Control
        Me.BoxNotes.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.BoxNotes.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BoxNotes.Location = New System.Drawing.Point(131, 204)
        Me.BoxNotes.Name = "BoxNotes"
        Me.BoxNotes.ReadOnly = True
        Me.BoxNotes.Size = New System.Drawing.Size(277, 87)
        Me.BoxNotes.TabIndex = 122
        Me.BoxNotes.Text = "RichTextBox1"
        '
        'BoxDayLearned
        '
        Me.BoxDayLearned.AutoSize = False
        Me.BoxDayLearned.BackColor = System.Drawing.Color.White
        Me.BoxDayLearned.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.BoxDayLearned.Font = New System.Drawing.Font("Verdana", 9.0!)
        Me.BoxDayLearned.Location = New System.Drawing.Point(126, 82)
        Me.BoxDayLearned.MaxLength = 222
        Me.BoxDayLearned.Name = "BoxDayLearned"
        Me.BoxDayLearned.ReadOnly = True
        Me.BoxDayLearned.Size = New System.Drawing.Size(100, 20)
        Me.BoxDayLearned.TabIndex = 66
        Me.BoxDayLearned.TabStop = False
        Me.BoxDayLearned.Text = " 2007.12.7"
        Me.BoxDayLearned.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'LblFirstLearned
        '
        Me.LblFirstLearned.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblFirstLearned.Location = New System.Drawing.Point(1, 81)
        Me.LblFirstLearned.Name = "LblFirstLearned"
        Me.LblFirstLearned.Size = New System.Drawing.Size(118, 22)
        Me.LblFirstLearned.TabIndex = 1015
        Me.LblFirstLearned.Text = "First Learned:"
        Me.LblFirstLearned.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'BoxLastRev
        '
        Me.BoxLastRev.AutoSize = False
        Me.BoxLastRev.BackColor = System.Drawing.Color.White
        Me.BoxLastRev.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.BoxLastRev.Font = New System.Drawing.Font("Verdana", 9.0!)
        Me.BoxLastRev.Location = New System.Drawing.Point(127, 107)
        Me.BoxLastRev.MaxLength = 222
        Me.BoxLastRev.Name = "BoxLastRev"
        Me.BoxLastRev.ReadOnly = True
        Me.BoxLastRev.Size = New System.Drawing.Size(100, 20)
        Me.BoxLastRev.TabIndex = 77
        Me.BoxLastRev.TabStop = False
        Me.BoxLastRev.Text = " 2007.12.7"
        Me.BoxLastRev.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'LblLastReview
        '
        Me.LblLastReview.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblLastReview.Location = New System.Drawing.Point(2, 106)
        Me.LblLastReview.Name = "LblLastReview"
        Me.LblLastReview.Size = New System.Drawing.Size(118, 22)
        Me.LblLastReview.TabIndex = 1017
        Me.LblLastReview.Text = "Last Review:"
        Me.LblLastReview.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'btnStop
        '
        Me.btnStop.Location = New System.Drawing.Point(0, 0)
        Me.btnStop.Name = "btnStop"
        Me.btnStop.Size = New System.Drawing.Size(1, 1)
        Me.btnStop.TabIndex = 10
        Me.btnStop.Text = "Button1"
        '
        'MemoNotesStatus
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(416, 302)
        Me.Controls.Add(Me.btnClose)
        Me.Controls.Add(Me.btnStop)
        Me.Controls.Add(Me.BoxLastRev)
        Me.Controls.Add(Me.LblLastReview)
        Me.Controls.Add(Me.BoxDayLearned)
        Me.Controls.Add(Me.LblFirstLearned)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.BoxNextRev)
        Me.Controls.Add(Me.BoxRevSpan)
        Me.Controls.Add(Me.BoxLearnStatus)
        Me.Controls.Add(Me.BoxFolder)
        Me.Controls.Add(Me.BoxLastMod)
        Me.Controls.Add(Me.BoxDateCreated)
        Me.Controls.Add(Me.LblNextRev)
        Me.Controls.Add(Me.LblRevSpan)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.BoxNotes)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MinimizeBox = False
        Me.Name = "MemoNotesStatus"
        Me.ShowInTaskbar = False
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.Text = " Memo Notes & Status"
        Me.ResumeLayout(False)

    End Sub
End Class
