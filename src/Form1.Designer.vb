Partial Public Class Form1
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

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
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtMod As System.Windows.Forms.TextBox
    Friend WithEvents btnBrowse As System.Windows.Forms.Button
    Friend WithEvents btnInstall As System.Windows.Forms.Button
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents radTrial As System.Windows.Forms.RadioButton
    Friend WithEvents radPC As System.Windows.Forms.RadioButton
    Friend WithEvents btnUninstall As System.Windows.Forms.Button
    Friend WithEvents MainMenu1 As System.Windows.Forms.MainMenu
    Friend WithEvents MenuItem1 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem2 As System.Windows.Forms.MenuItem
    Friend WithEvents cmbMaps As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents mnuSetDrive As System.Windows.Forms.MenuItem
    Friend WithEvents mnuExit As System.Windows.Forms.MenuItem
    Friend WithEvents mnuHowTo As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem4 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuAbout As System.Windows.Forms.MenuItem
    Friend WithEvents mnuInstall As System.Windows.Forms.MenuItem
    Friend WithEvents mnuUninstall As System.Windows.Forms.MenuItem
    Friend WithEvents mnuLocalDisk As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem7 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem3 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuSeeMod As System.Windows.Forms.MenuItem
    Friend WithEvents mnuWorking As System.Windows.Forms.MenuItem
    Friend WithEvents mnuWhichGame As System.Windows.Forms.MenuItem
    Friend WithEvents mnuJoinMod As System.Windows.Forms.MenuItem
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(Form1))
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtMod = New System.Windows.Forms.TextBox()
        Me.btnBrowse = New System.Windows.Forms.Button()
        Me.btnInstall = New System.Windows.Forms.Button()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.radPC = New System.Windows.Forms.RadioButton()
        Me.radTrial = New System.Windows.Forms.RadioButton()
        Me.btnUninstall = New System.Windows.Forms.Button()
        Me.MainMenu1 = New System.Windows.Forms.MainMenu()
        Me.MenuItem1 = New System.Windows.Forms.MenuItem()
        Me.mnuSetDrive = New System.Windows.Forms.MenuItem()
        Me.MenuItem4 = New System.Windows.Forms.MenuItem()
        Me.mnuExit = New System.Windows.Forms.MenuItem()
        Me.MenuItem2 = New System.Windows.Forms.MenuItem()
        Me.mnuHowTo = New System.Windows.Forms.MenuItem()
        Me.mnuInstall = New System.Windows.Forms.MenuItem()
        Me.mnuUninstall = New System.Windows.Forms.MenuItem()
        Me.MenuItem7 = New System.Windows.Forms.MenuItem()
        Me.mnuLocalDisk = New System.Windows.Forms.MenuItem()
        Me.mnuAbout = New System.Windows.Forms.MenuItem()
        Me.MenuItem3 = New System.Windows.Forms.MenuItem()
        Me.mnuSeeMod = New System.Windows.Forms.MenuItem()
        Me.cmbMaps = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.mnuWorking = New System.Windows.Forms.MenuItem()
        Me.mnuWhichGame = New System.Windows.Forms.MenuItem()
        Me.mnuJoinMod = New System.Windows.Forms.MenuItem()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(109, 13)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(104, 16)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Mod to be Installed:"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtMod
        '
        Me.txtMod.Location = New System.Drawing.Point(37, 29)
        Me.txtMod.Name = "txtMod"
        Me.txtMod.ReadOnly = True
        Me.txtMod.Size = New System.Drawing.Size(248, 20)
        Me.txtMod.TabIndex = 1
        Me.txtMod.TabStop = False
        Me.txtMod.Text = ""
        '
        'btnBrowse
        '
        Me.btnBrowse.Location = New System.Drawing.Point(36, 61)
        Me.btnBrowse.Name = "btnBrowse"
        Me.btnBrowse.TabIndex = 2
        Me.btnBrowse.Text = "Browse..."
        '
        'btnInstall
        '
        Me.btnInstall.Location = New System.Drawing.Point(124, 61)
        Me.btnInstall.Name = "btnInstall"
        Me.btnInstall.TabIndex = 3
        Me.btnInstall.Text = "Install Mod"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.radPC)
        Me.GroupBox1.Controls.Add(Me.radTrial)
        Me.GroupBox1.Location = New System.Drawing.Point(11, 92)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(184, 48)
        Me.GroupBox1.TabIndex = 4
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Game to be Modified"
        '
        'radPC
        '
        Me.radPC.Location = New System.Drawing.Point(100, 16)
        Me.radPC.Name = "radPC"
        Me.radPC.Size = New System.Drawing.Size(72, 24)
        Me.radPC.TabIndex = 1
        Me.radPC.Text = "Halo PC"
        '
        'radTrial
        '
        Me.radTrial.Checked = True
        Me.radTrial.Location = New System.Drawing.Point(12, 16)
        Me.radTrial.Name = "radTrial"
        Me.radTrial.Size = New System.Drawing.Size(72, 24)
        Me.radTrial.TabIndex = 0
        Me.radTrial.TabStop = True
        Me.radTrial.Text = "Halo Trial"
        '
        'btnUninstall
        '
        Me.btnUninstall.Location = New System.Drawing.Point(212, 61)
        Me.btnUninstall.Name = "btnUninstall"
        Me.btnUninstall.TabIndex = 5
        Me.btnUninstall.Text = "Uninstall"
        '
        'MainMenu1
        '
        Me.MainMenu1.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItem1, Me.MenuItem2})
        '
        'MenuItem1
        '
        Me.MenuItem1.Index = 0
        Me.MenuItem1.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuSetDrive, Me.MenuItem4, Me.mnuExit})
        Me.MenuItem1.Text = "File"
        '
        'mnuSetDrive
        '
        Me.mnuSetDrive.Index = 0
        Me.mnuSetDrive.Text = "Set Drive"
        '
        'MenuItem4
        '
        Me.MenuItem4.Index = 1
        Me.MenuItem4.Text = "-"
        '
        'mnuExit
        '
        Me.mnuExit.Index = 2
        Me.mnuExit.Text = "Exit"
        '
        'MenuItem2
        '
        Me.MenuItem2.Index = 1
        Me.MenuItem2.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuHowTo, Me.mnuAbout, Me.MenuItem3})
        Me.MenuItem2.Text = "Help"
        '
        'mnuHowTo
        '
        Me.mnuHowTo.Index = 0
        Me.mnuHowTo.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuInstall, Me.mnuUninstall, Me.MenuItem7, Me.mnuLocalDisk})
        Me.mnuHowTo.Text = "How to:"
        '
        'mnuInstall
        '
        Me.mnuInstall.Index = 0
        Me.mnuInstall.Text = "Install Mods"
        '
        'mnuUninstall
        '
        Me.mnuUninstall.Index = 1
        Me.mnuUninstall.Text = "Uninstall Mods"
        '
        'MenuItem7
        '
        Me.MenuItem7.Index = 2
        Me.MenuItem7.Text = "-"
        '
        'mnuLocalDisk
        '
        Me.mnuLocalDisk.Index = 3
        Me.mnuLocalDisk.Text = "Set Local Disk"
        '
        'mnuAbout
        '
        Me.mnuAbout.Index = 1
        Me.mnuAbout.Text = "About"
        '
        'MenuItem3
        '
        Me.MenuItem3.Index = 2
        Me.MenuItem3.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuSeeMod, Me.mnuWorking, Me.mnuWhichGame, Me.mnuJoinMod})
        Me.MenuItem3.Text = "Troubleshooting"
        '
        'mnuSeeMod
        '
        Me.mnuSeeMod.Index = 0
        Me.mnuSeeMod.Text = "Why can't others see my mods?"
        '
        'cmbMaps
        '
        Me.cmbMaps.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbMaps.Items.AddRange(New Object() {"Beaver Creek", "Blood Gulch", "Boarding Action", "Carousel", "Chill Out", "Damnation", "Danger Canyon", "Death Island", "Gephyrophobia", "Hang 'em High", "Ice Fields", "Infinity", "Longest", "Prisoner", "PutPut", "Rat Race", "Sidewinder", "Timberland", "Wizard"})
        Me.cmbMaps.Location = New System.Drawing.Point(211, 119)
        Me.cmbMaps.Name = "cmbMaps"
        Me.cmbMaps.Size = New System.Drawing.Size(96, 21)
        Me.cmbMaps.Sorted = True
        Me.cmbMaps.TabIndex = 6
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(207, 96)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(104, 23)
        Me.Label2.TabIndex = 7
        Me.Label2.Text = "Map to be Modified:"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'mnuWorking
        '
        Me.mnuWorking.Index = 1
        Me.mnuWorking.Text = "Why isn't the mod working?"
        '
        'mnuWhichGame
        '
        Me.mnuWhichGame.Index = 2
        Me.mnuWhichGame.Text = "How do I know which game a mod was made for?"
        '
        'mnuJoinMod
        '
        Me.mnuJoinMod.Index = 3
        Me.mnuJoinMod.Text = "Will a mod work if I join a game with it installed?"
        '
        'Form1
        '
        Me.AcceptButton = Me.btnBrowse
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(322, 152)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.cmbMaps)
        Me.Controls.Add(Me.btnUninstall)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.btnInstall)
        Me.Controls.Add(Me.btnBrowse)
        Me.Controls.Add(Me.txtMod)
        Me.Controls.Add(Me.Label1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Menu = Me.MainMenu1
        Me.MinimizeBox = False
        Me.Name = "Form1"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Halo Mod Installer v2"
        Me.GroupBox1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

#End Region

End Class
