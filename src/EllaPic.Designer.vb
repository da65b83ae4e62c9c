Partial Class EllaPic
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

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    Friend WithEvents EllaPicBox As System.Windows.Forms.PictureBox
    Friend WithEvents TimerFadeIn As System.Windows.Forms.Timer
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(EllaPic))
        Me.EllaPicBox = New System.Windows.Forms.PictureBox
        Me.TimerFadeIn = New System.Windows.Forms.Timer(Me.components)
        Me.SuspendLayout()
        '
        'EllaPicBox
        '
        Me.EllaPicBox.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.EllaPicBox.BackColor = System.Drawing.Color.LightSlateGray
        Me.EllaPicBox.Image = CType(resources.GetObject("EllaPicBox.Image"), System.Drawing.Image)
        Me.EllaPicBox.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.EllaPicBox.Location = New System.Drawing.Point(0, 0)
        Me.EllaPicBox.Name = "EllaPicBox"
        Me.EllaPicBox.Size = New System.Drawing.Size(207, 207)
        Me.EllaPicBox.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.EllaPicBox.TabIndex = 1001
        Me.EllaPicBox.TabStop = False
        '
        'EllaPic
        '
        Me.AutoScale = False
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(207, 207)
        Me.Controls.Add(Me.EllaPicBox)
        Me.Enabled = False
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "EllaPic"
        Me.Opacity = 0
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "EllaPic"
        Me.ResumeLayout(False)

    End Sub

End Class
