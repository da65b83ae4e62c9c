Partial Class DeltaLearnVars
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
    Friend WithEvents ImageList56x16 As System.Windows.Forms.ImageList
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents lblNotice As System.Windows.Forms.Label
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents BoxRetention As System.Windows.Forms.TextBox
    Friend WithEvents LblRetention As System.Windows.Forms.Label
    Friend WithEvents BoxInertia As System.Windows.Forms.TextBox
    Friend WithEvents LblInertia As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents btnStop As System.Windows.Forms.Button

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE:  The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(DeltaLearnVars))
        Me.ImageList56x16 = New System.Windows.Forms.ImageList(Me.components)
        Me.btnClose = New System.Windows.Forms.Button
        Me.BoxRetention = New System.Windows.Forms.TextBox
        Me.LblRetention = New System.Windows.Forms.Label
        Me.BoxInertia = New System.Windows.Forms.TextBox
        Me.LblInertia = New System.Windows.Forms.Label
        Me.btnSave = New System.Windows.Forms.Button
        Me.lblNotice = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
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
        Me.btnClose.BackColor = System.Drawing.Color.DarkMagenta
        Me.btnClose.Cursor = System.Windows.Forms.Cursors.Default
        Me.btnClose.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnClose.ForeColor = System.Drawing.Color.Black
        Me.btnClose.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.btnClose.Location = New System.Drawing.Point(362, 199)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(56, 16)
        Me.btnClose.TabIndex = 44
        '
        'BoxRetention
        '
        Me.BoxRetention.AutoSize = False
        Me.BoxRetention.BackColor = System.Drawing.Color.White
        Me.BoxRetention.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.BoxRetention.Font = New System.Drawing.Font("Verdana", 9.0!)
        Me.BoxRetention.Location = New System.Drawing.Point(138, 7)
        Me.BoxRetention.MaxLength = 5
        Me.BoxRetention.Name = "BoxRetention"
        Me.BoxRetention.Size = New System.Drawing.Size(51, 20)
        Me.BoxRetention.TabIndex = 11
        Me.BoxRetention.Text = "84"
        Me.BoxRetention.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.BoxRetention.WordWrap = False
        '
        'LblRetention
        '
        Me.LblRetention.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblRetention.ForeColor = System.Drawing.SystemColors.HotTrack
        Me.LblRetention.Location = New System.Drawing.Point(2, 10)
        Me.LblRetention.Name = "LblRetention"
        Me.LblRetention.Size = New System.Drawing.Size(134, 22)
        Me.LblRetention.TabIndex = 1003
        Me.LblRetention.Text = "Retention (%):"
        Me.LblRetention.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'BoxInertia
        '
        Me.BoxInertia.AutoSize = False
        Me.BoxInertia.BackColor = System.Drawing.Color.White
        Me.BoxInertia.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.BoxInertia.Font = New System.Drawing.Font("Verdana", 9.0!)
        Me.BoxInertia.Location = New System.Drawing.Point(138, 97)
        Me.BoxInertia.MaxLength = 5
        Me.BoxInertia.Name = "BoxInertia"
        Me.BoxInertia.Size = New System.Drawing.Size(51, 20)
        Me.BoxInertia.TabIndex = 22
        Me.BoxInertia.Text = "12345"
        Me.BoxInertia.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.BoxInertia.WordWrap = False
        '
        'LblInertia
        '
        Me.LblInertia.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblInertia.ForeColor = System.Drawing.SystemColors.HotTrack
        Me.LblInertia.Location = New System.Drawing.Point(2, 99)
        Me.LblInertia.Name = "LblInertia"
        Me.LblInertia.Size = New System.Drawing.Size(134, 22)
        Me.LblInertia.TabIndex = 1007
        Me.LblInertia.Text = "Inertia (reviews):"
        Me.LblInertia.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'btnSave
        '
        Me.btnSave.BackColor = System.Drawing.SystemColors.Control
        Me.btnSave.Cursor = System.Windows.Forms.Cursors.Default
        Me.btnSave.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSave.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSave.ForeColor = System.Drawing.Color.Black
        Me.btnSave.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.btnSave.Location = New System.Drawing.Point(15, 199)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(56, 16)
        Me.btnSave.TabIndex = 33
        '
        'lblNotice
        '
        Me.lblNotice.Font = New System.Drawing.Font("Verdana", 9.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNotice.ForeColor = System.Drawing.SystemColors.HotTrack
        Me.lblNotice.Location = New System.Drawing.Point(78, 196)
        Me.lblNotice.Name = "lblNotice"
        Me.lblNotice.Size = New System.Drawing.Size(277, 22)
        Me.lblNotice.TabIndex = 1017
        Me.lblNotice.Text = "Current Settings Shown"
        Me.lblNotice.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(7, 34)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(417, 51)
        Me.Label1.TabIndex = 1018
        Me.Label1.Text = "Goal for percent of Memos remembered when reviewed.  Higher values will lead to m" & _
            "ore frequent review.  Actual recall will be somewhat higher.  Try 84% if you are" & _
            " unsure what to use."
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(7, 124)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(417, 66)
        Me.Label2.TabIndex = 1019
        Me.Label2.Text = "Number of reviews the effect of a PASS or FAIL is averaged over.  Larger values l" & _
            "ead to slower changes to Folder Learning Ratios, which determine length of time " & _
            "between reviews.  Try 42 if you are unsure what to use."
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(192, 10)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(134, 22)
        Me.Label3.TabIndex = 1020
        Me.Label3.Text = "min: 1  max: 99"
        '
        'Label4
        '
        Me.Label4.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(192, 99)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(134, 22)
        Me.Label4.TabIndex = 1021
        Me.Label4.Text = "min: 1  max: 999"
        '
        'btnStop
        '
        Me.btnStop.Location = New System.Drawing.Point(0, 0)
        Me.btnStop.Name = "btnStop"
        Me.btnStop.Size = New System.Drawing.Size(1, 1)
        Me.btnStop.TabIndex = 1
        '
        'DeltaLearnVars
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(432, 225)
        Me.Controls.Add(Me.btnStop)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.lblNotice)
        Me.Controls.Add(Me.btnSave)
        Me.Controls.Add(Me.BoxInertia)
        Me.Controls.Add(Me.BoxRetention)
        Me.Controls.Add(Me.LblInertia)
        Me.Controls.Add(Me.LblRetention)
        Me.Controls.Add(Me.btnClose)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "DeltaLearnVars"
        Me.ShowInTaskbar = False
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.Text = " Learning Variable Settings"
        Me.TopMost = True
        Me.ResumeLayout(False)

    End Sub

End Class
