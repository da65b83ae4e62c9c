Partial Public Class SortMemoDir
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
	Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
		If disposing Then
			If Not (components Is Nothing) Then
				components.Dispose()
			End If
		End If
		MyBase.Dispose(disposing)
	End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents ImageList56x16 As System.Windows.Forms.ImageList
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents BoxFolder As System.Windows.Forms.TextBox
    Friend WithEvents BoxMemos As System.Windows.Forms.TextBox
    Friend WithEvents LblMemos As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents btnSort As System.Windows.Forms.Button
    Friend WithEvents rClipQ As System.Windows.Forms.RadioButton
    Friend WithEvents rClipA As System.Windows.Forms.RadioButton
    Friend WithEvents rQuestion As System.Windows.Forms.RadioButton
    Friend WithEvents rImageQ As System.Windows.Forms.RadioButton
    Friend WithEvents rImageA As System.Windows.Forms.RadioButton
    Friend WithEvents rReviewSpan As System.Windows.Forms.RadioButton
    Friend WithEvents rDay As System.Windows.Forms.RadioButton
    Friend WithEvents rAnsTemplate As System.Windows.Forms.RadioButton
    Friend WithEvents rAnswer As System.Windows.Forms.RadioButton
    Friend WithEvents rRandom As System.Windows.Forms.RadioButton
    Friend WithEvents rNone As System.Windows.Forms.RadioButton
    Friend WithEvents lblNotice As System.Windows.Forms.Label
    Friend WithEvents btnStop As System.Windows.Forms.Button
    Friend WithEvents rNotes As System.Windows.Forms.RadioButton
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(SortMemoDir))
        Me.ImageList56x16 = New System.Windows.Forms.ImageList(Me.components)
        Me.btnClose = New System.Windows.Forms.Button
        Me.BoxFolder = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.BoxMemos = New System.Windows.Forms.TextBox
        Me.LblMemos = New System.Windows.Forms.Label
        Me.rQuestion = New System.Windows.Forms.RadioButton
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.rImageQ = New System.Windows.Forms.RadioButton
        Me.rImageA = New System.Windows.Forms.RadioButton
        Me.rClipA = New System.Windows.Forms.RadioButton
        Me.rReviewSpan = New System.Windows.Forms.RadioButton
        Me.rDay = New System.Windows.Forms.RadioButton
        Me.rAnsTemplate = New System.Windows.Forms.RadioButton
        Me.rAnswer = New System.Windows.Forms.RadioButton
        Me.rRandom = New System.Windows.Forms.RadioButton
        Me.rClipQ = New System.Windows.Forms.RadioButton
        Me.rNone = New System.Windows.Forms.RadioButton
        Me.btnSort = New System.Windows.Forms.Button
        Me.lblNotice = New System.Windows.Forms.Label
        Me.btnStop = New System.Windows.Forms.Button
        Me.rNotes = New System.Windows.Forms.RadioButton
        Me.GroupBox1.SuspendLayout()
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
        Me.btnClose.BackColor = System.Drawing.Color.DarkMagenta
        Me.btnClose.Cursor = System.Windows.Forms.Cursors.Default
        Me.btnClose.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnClose.ForeColor = System.Drawing.Color.Black
        Me.btnClose.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.btnClose.Location = New System.Drawing.Point(371, 252)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(56, 16)
        Me.btnClose.TabIndex = 11
        '
        'BoxFolder
        '
        Me.BoxFolder.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BoxFolder.AutoSize = False
        Me.BoxFolder.BackColor = System.Drawing.Color.White
        Me.BoxFolder.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.BoxFolder.Font = New System.Drawing.Font("Verdana", 9.0!)
        Me.BoxFolder.Location = New System.Drawing.Point(85, 7)
        Me.BoxFolder.MaxLength = 222
        Me.BoxFolder.Name = "BoxFolder"
        Me.BoxFolder.ReadOnly = True
        Me.BoxFolder.Size = New System.Drawing.Size(342, 20)
        Me.BoxFolder.TabIndex = 1004
        Me.BoxFolder.TabStop = False
        Me.BoxFolder.Text = " My Custom Memos"
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(6, 6)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(72, 22)
        Me.Label3.TabIndex = 1003
        Me.Label3.Text = "Folder:"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'BoxMemos
        '
        Me.BoxMemos.AutoSize = False
        Me.BoxMemos.BackColor = System.Drawing.Color.White
        Me.BoxMemos.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.BoxMemos.Font = New System.Drawing.Font("Verdana", 9.0!)
        Me.BoxMemos.Location = New System.Drawing.Point(85, 33)
        Me.BoxMemos.MaxLength = 222
        Me.BoxMemos.Name = "BoxMemos"
        Me.BoxMemos.ReadOnly = True
        Me.BoxMemos.Size = New System.Drawing.Size(100, 20)
        Me.BoxMemos.TabIndex = 1008
        Me.BoxMemos.TabStop = False
        Me.BoxMemos.Text = "789"
        Me.BoxMemos.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'LblMemos
        '
        Me.LblMemos.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblMemos.Location = New System.Drawing.Point(6, 32)
        Me.LblMemos.Name = "LblMemos"
        Me.LblMemos.Size = New System.Drawing.Size(72, 22)
        Me.LblMemos.TabIndex = 1007
        Me.LblMemos.Text = "Memos:"
        Me.LblMemos.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'rQuestion
        '
        Me.rQuestion.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rQuestion.Location = New System.Drawing.Point(9, 24)
        Me.rQuestion.Name = "rQuestion"
        Me.rQuestion.Size = New System.Drawing.Size(176, 22)
        Me.rQuestion.TabIndex = 101
        Me.rQuestion.TabStop = True
        Me.rQuestion.Text = "Question Text"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.rNotes)
        Me.GroupBox1.Controls.Add(Me.rImageQ)
        Me.GroupBox1.Controls.Add(Me.rImageA)
        Me.GroupBox1.Controls.Add(Me.rClipA)
        Me.GroupBox1.Controls.Add(Me.rReviewSpan)
        Me.GroupBox1.Controls.Add(Me.rDay)
        Me.GroupBox1.Controls.Add(Me.rAnsTemplate)
        Me.GroupBox1.Controls.Add(Me.rAnswer)
        Me.GroupBox1.Controls.Add(Me.rQuestion)
        Me.GroupBox1.Controls.Add(Me.rRandom)
        Me.GroupBox1.Controls.Add(Me.rClipQ)
        Me.GroupBox1.Controls.Add(Me.rNone)
        Me.GroupBox1.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox1.Location = New System.Drawing.Point(6, 61)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(421, 182)
        Me.GroupBox1.TabIndex = 1010
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = " Sort By: "
        '
        'rImageQ
        '
        Me.rImageQ.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rImageQ.Location = New System.Drawing.Point(207, 76)
        Me.rImageQ.Name = "rImageQ"
        Me.rImageQ.Size = New System.Drawing.Size(210, 22)
        Me.rImageQ.TabIndex = 108
        Me.rImageQ.TabStop = True
        Me.rImageQ.Text = "Image File Name (Question)"
        '
        'rImageA
        '
        Me.rImageA.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rImageA.Location = New System.Drawing.Point(207, 102)
        Me.rImageA.Name = "rImageA"
        Me.rImageA.Size = New System.Drawing.Size(210, 22)
        Me.rImageA.TabIndex = 109
        Me.rImageA.TabStop = True
        Me.rImageA.Text = "Image File Name (Answer)"
        '
        'rClipA
        '
        Me.rClipA.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rClipA.Location = New System.Drawing.Point(207, 50)
        Me.rClipA.Name = "rClipA"
        Me.rClipA.Size = New System.Drawing.Size(210, 22)
        Me.rClipA.TabIndex = 107
        Me.rClipA.TabStop = True
        Me.rClipA.Text = "Audio File Name (Answer)"
        '
        'rReviewSpan
        '
        Me.rReviewSpan.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rReviewSpan.Location = New System.Drawing.Point(9, 154)
        Me.rReviewSpan.Name = "rReviewSpan"
        Me.rReviewSpan.Size = New System.Drawing.Size(176, 22)
        Me.rReviewSpan.TabIndex = 105
        Me.rReviewSpan.TabStop = True
        Me.rReviewSpan.Text = "Days between Reviews"
        '
        'rDay
        '
        Me.rDay.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rDay.Location = New System.Drawing.Point(9, 128)
        Me.rDay.Name = "rDay"
        Me.rDay.Size = New System.Drawing.Size(176, 22)
        Me.rDay.TabIndex = 104
        Me.rDay.TabStop = True
        Me.rDay.Text = "Scheduled Review Date"
        '
        'rAnsTemplate
        '
        Me.rAnsTemplate.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rAnsTemplate.Location = New System.Drawing.Point(9, 76)
        Me.rAnsTemplate.Name = "rAnsTemplate"
        Me.rAnsTemplate.Size = New System.Drawing.Size(176, 22)
        Me.rAnsTemplate.TabIndex = 103
        Me.rAnsTemplate.TabStop = True
        Me.rAnsTemplate.Text = "Answer Template"
        '
        'rAnswer
        '
        Me.rAnswer.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rAnswer.Location = New System.Drawing.Point(9, 50)
        Me.rAnswer.Name = "rAnswer"
        Me.rAnswer.Size = New System.Drawing.Size(176, 22)
        Me.rAnswer.TabIndex = 102
        Me.rAnswer.TabStop = True
        Me.rAnswer.Text = "Answer Text"
        '
        'rRandom
        '
        Me.rRandom.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rRandom.Location = New System.Drawing.Point(207, 128)
        Me.rRandom.Name = "rRandom"
        Me.rRandom.Size = New System.Drawing.Size(210, 22)
        Me.rRandom.TabIndex = 1010
        Me.rRandom.Text = "Random Order"
        '
        'rClipQ
        '
        Me.rClipQ.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rClipQ.Location = New System.Drawing.Point(207, 24)
        Me.rClipQ.Name = "rClipQ"
        Me.rClipQ.Size = New System.Drawing.Size(210, 22)
        Me.rClipQ.TabIndex = 106
        Me.rClipQ.TabStop = True
        Me.rClipQ.Text = "Audio File Name (Question)"
        '
        'rNone
        '
        Me.rNone.Checked = True
        Me.rNone.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rNone.Location = New System.Drawing.Point(207, 154)
        Me.rNone.Name = "rNone"
        Me.rNone.Size = New System.Drawing.Size(156, 22)
        Me.rNone.TabIndex = 15
        Me.rNone.TabStop = True
        Me.rNone.Text = "No Change Selected"
        '
        'btnSort
        '
        Me.btnSort.BackColor = System.Drawing.Color.White
        Me.btnSort.Cursor = System.Windows.Forms.Cursors.Default
        Me.btnSort.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSort.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSort.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnSort.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.btnSort.Location = New System.Drawing.Point(6, 252)
        Me.btnSort.Name = "btnSort"
        Me.btnSort.Size = New System.Drawing.Size(56, 16)
        Me.btnSort.TabIndex = 55
        '
        'lblNotice
        '
        Me.lblNotice.Font = New System.Drawing.Font("Verdana", 9.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNotice.ForeColor = System.Drawing.SystemColors.HotTrack
        Me.lblNotice.Location = New System.Drawing.Point(59, 249)
        Me.lblNotice.Name = "lblNotice"
        Me.lblNotice.Size = New System.Drawing.Size(315, 22)
        Me.lblNotice.TabIndex = 1017
        Me.lblNotice.Text = "Current Memo Order:  no change"
        Me.lblNotice.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnStop
        '
        Me.btnStop.BackColor = System.Drawing.Color.White
        Me.btnStop.Cursor = System.Windows.Forms.Cursors.Default
        Me.btnStop.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnStop.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnStop.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnStop.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.btnStop.Location = New System.Drawing.Point(0, 0)
        Me.btnStop.Name = "btnStop"
        Me.btnStop.Size = New System.Drawing.Size(1, 1)
        Me.btnStop.TabIndex = 1
        '
        'rNotes
        '
        Me.rNotes.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rNotes.Location = New System.Drawing.Point(9, 102)
        Me.rNotes.Name = "rNotes"
        Me.rNotes.Size = New System.Drawing.Size(176, 22)
        Me.rNotes.TabIndex = 1011
        Me.rNotes.TabStop = True
        Me.rNotes.Text = "Notes Text"
        '
        'SortMemoDir
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(435, 273)
        Me.Controls.Add(Me.btnStop)
        Me.Controls.Add(Me.btnSort)
        Me.Controls.Add(Me.BoxMemos)
        Me.Controls.Add(Me.BoxFolder)
        Me.Controls.Add(Me.LblMemos)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.btnClose)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.lblNotice)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "SortMemoDir"
        Me.ShowInTaskbar = False
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.Text = " Sort Memos in Folder"
        Me.TopMost = True
        Me.GroupBox1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
