Partial Public Class SysTray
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
    Friend WithEvents TrayMenuOpen As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem8 As System.Windows.Forms.MenuItem
    Friend WithEvents TrayMenuAbout As System.Windows.Forms.MenuItem
    Friend WithEvents TrayMenuOnline As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem7 As System.Windows.Forms.MenuItem
    Friend WithEvents TrayMenuExit As System.Windows.Forms.MenuItem
    Friend WithEvents SysTrayMenu As System.Windows.Forms.ContextMenu
    Public WithEvents SysTrayIcon As System.Windows.Forms.NotifyIcon
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(SysTray))
        Me.SysTrayMenu = New System.Windows.Forms.ContextMenu
        Me.TrayMenuOpen = New System.Windows.Forms.MenuItem
        Me.MenuItem8 = New System.Windows.Forms.MenuItem
        Me.TrayMenuAbout = New System.Windows.Forms.MenuItem
        Me.TrayMenuOnline = New System.Windows.Forms.MenuItem
        Me.MenuItem7 = New System.Windows.Forms.MenuItem
        Me.TrayMenuExit = New System.Windows.Forms.MenuItem
        Me.SysTrayIcon = New System.Windows.Forms.NotifyIcon(Me.components)
        Me.SysTrayMenu.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.TrayMenuOpen, Me.MenuItem8, Me.TrayMenuAbout, Me.TrayMenuOnline, Me.MenuItem7, Me.TrayMenuExit})
        Me.SysTrayMenu.RightToLeft = System.Windows.Forms.RightToLeft.No
        '
        'TrayMenuOpen
        '
        Me.TrayMenuOpen.Index = 0
        Me.TrayMenuOpen.Text = "&Open"
        '
        'MenuItem8
        '
        Me.MenuItem8.Index = 1
        Me.MenuItem8.Text = "-"
        '
        'TrayMenuAbout
        '
        Me.TrayMenuAbout.Index = 2
        Me.TrayMenuAbout.Text = "&About MideTix 2.2"
        '
        'TrayMenuOnline
        '
        Me.TrayMenuOnline.Index = 3
        Me.TrayMenuOnline.Text = "&Belsatix Systems Online"
        '
        'MenuItem7
        '
        Me.MenuItem7.Index = 4
        Me.MenuItem7.Text = "-"
        '
        'TrayMenuExit
        '
        Me.TrayMenuExit.Index = 5
        Me.TrayMenuExit.Text = "E&xit"
        '
        'SysTrayIcon
        '
        Me.SysTrayIcon.ContextMenu = Me.SysTrayMenu
        Me.SysTrayIcon.Icon = CType(resources.GetObject("SysTrayIcon.Icon"), System.Drawing.Icon)
        Me.SysTrayIcon.Text = "MideTix 2.2"
        '
        'SysTray
        '
        Me.AutoScale = False
        Me.AutoScaleBaseSize = New System.Drawing.Size(6, 15)
        Me.ClientSize = New System.Drawing.Size(126, 102)
        Me.ContextMenu = Me.SysTrayMenu
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "SysTray"
        Me.Opacity = 0
        Me.ShowInTaskbar = False
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "SysTray"
        Me.WindowState = System.Windows.Forms.FormWindowState.Minimized

    End Sub

End Class
