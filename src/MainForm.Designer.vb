Partial Class MainForm
	Inherits System.Windows.Forms.Form
	
    ''' <summary>
    ''' Clean up any resources being used.
    ''' </summary>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso Not components Is Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub
	
	Private components As System.ComponentModel.IContainer
	Private toolStripMenuItem5 As System.Windows.Forms.ToolStripSeparator
	Private helpToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
	Private toolStripMenuItem4 As System.Windows.Forms.ToolStripSeparator
	Private playlistToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Private toolStripMenuItem3 As System.Windows.Forms.ToolStripSeparator
	Private fileToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
	Private mnuMain As System.Windows.Forms.MenuStrip
	Private toolStripMenuItem2 As System.Windows.Forms.ToolStripSeparator
	Private toolStripMenuItem1 As System.Windows.Forms.ToolStripSeparator
	Private mnuSongOption As System.Windows.Forms.ContextMenuStrip
	Private dlgSaveFile As System.Windows.Forms.SaveFileDialog
	Private dlgOpenFiles As System.Windows.Forms.OpenFileDialog
	Private WithEvents button1 As System.Windows.Forms.Button
	Private WithEvents btnOpen As System.Windows.Forms.Button
	Private WithEvents btnSave As System.Windows.Forms.Button
	Friend WithEvents lblInfo As System.Windows.Forms.Label
	Private WithEvents addFilesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
	Private WithEvents savePlaylistAsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
	Private WithEvents exitToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents playToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
	Private WithEvents pauseToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
	Private WithEvents nextTrackToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
	Private WithEvents previousTrackToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
	Private WithEvents stopToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
	Private WithEvents volumeToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
	Private WithEvents toolStripMenuItem7 As System.Windows.Forms.ToolStripMenuItem
	Private WithEvents toolStripMenuItem8 As System.Windows.Forms.ToolStripMenuItem
	Private WithEvents toolStripMenuItem9 As System.Windows.Forms.ToolStripMenuItem
	Private WithEvents toolStripMenuItem10 As System.Windows.Forms.ToolStripMenuItem
	Private WithEvents muteToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
	Private WithEvents lblTimer As System.Windows.Forms.Label
	Private WithEvents lblRandom As System.Windows.Forms.Label
	Friend WithEvents traTimer As System.Windows.Forms.TrackBar
	Private WithEvents lblTrackInfo As System.Windows.Forms.Label
	Private WithEvents lblVolume As System.Windows.Forms.Label
	Private WithEvents traVolume As System.Windows.Forms.TrackBar
	Private WithEvents randomPlayToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
	Private WithEvents clearPlaylistToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
	Private WithEvents aboutToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
	Private WithEvents mnuSOPlay As System.Windows.Forms.ToolStripMenuItem
	Private WithEvents mnuSOShowInfo As System.Windows.Forms.ToolStripMenuItem
	Private WithEvents mnuSODelete As System.Windows.Forms.ToolStripMenuItem
	Private WithEvents removeAllEntriesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
	Private WithEvents tmrTimer As System.Windows.Forms.Timer
	Private WithEvents tmrTick As System.Windows.Forms.Timer
	Friend WithEvents Label1 As System.Windows.Forms.Label
	Friend WithEvents PlayBtn As System.Windows.Forms.Button
	Friend WithEvents StopBtn As System.Windows.Forms.Button
	Friend WithEvents Button3 As System.Windows.Forms.Button
	Friend WithEvents Button11 As System.Windows.Forms.Button
	Friend WithEvents Button10 As System.Windows.Forms.Button
	Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
	Friend WithEvents Timer2 As System.Windows.Forms.Timer
	Friend WithEvents Label2 As System.Windows.Forms.Label
	Friend WithEvents Label3 As System.Windows.Forms.Label
	Friend WithEvents ToolStripStatusLabel1 As System.Windows.Forms.ToolStripStatusLabel
	Friend WithEvents Button16 As System.Windows.Forms.Button
	Friend WithEvents Label12 As System.Windows.Forms.Label
	Friend WithEvents Duration3 As System.Windows.Forms.Label
	Friend WithEvents Button5 As System.Windows.Forms.Button
	Friend WithEvents Button2 As System.Windows.Forms.Button
	Friend WithEvents PlayerControl3 As AxWMPLib.AxWindowsMediaPlayer
	Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
	Friend WithEvents DurationTimer3 As System.Windows.Forms.Timer
	Friend WithEvents Button4 As System.Windows.Forms.Button
	Friend WithEvents CheckBox1 As System.Windows.Forms.CheckBox
	Private WithEvents Button6 As System.Windows.Forms.Button
	Friend WithEvents lstMediaList As System.Windows.Forms.ListBox
	Friend WithEvents Panel7 As System.Windows.Forms.Panel
	Friend WithEvents ShapeContainer1 As Microsoft.VisualBasic.PowerPacks.ShapeContainer
	Friend WithEvents LineShape1 As Microsoft.VisualBasic.PowerPacks.LineShape
	Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
	Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
	
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.  
	'Do not modify it using the code editor.
	Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container()
		Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(MainForm))
		Me.mnuSongOption = New System.Windows.Forms.ContextMenuStrip(Me.components)
		Me.mnuSOPlay = New System.Windows.Forms.ToolStripMenuItem()
		Me.mnuSOShowInfo = New System.Windows.Forms.ToolStripMenuItem()
		Me.toolStripMenuItem1 = New System.Windows.Forms.ToolStripSeparator()
		Me.mnuSODelete = New System.Windows.Forms.ToolStripMenuItem()
		Me.toolStripMenuItem2 = New System.Windows.Forms.ToolStripSeparator()
		Me.removeAllEntriesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
		Me.dlgOpenFiles = New System.Windows.Forms.OpenFileDialog()
		Me.dlgSaveFile = New System.Windows.Forms.SaveFileDialog()
		Me.mnuMain = New System.Windows.Forms.MenuStrip()
		Me.fileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
		Me.addFilesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
		Me.savePlaylistAsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
		Me.toolStripMenuItem3 = New System.Windows.Forms.ToolStripSeparator()
		Me.exitToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
		Me.playlistToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
		Me.playToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
		Me.pauseToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
		Me.nextTrackToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
		Me.previousTrackToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
		Me.stopToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
		Me.toolStripMenuItem5 = New System.Windows.Forms.ToolStripSeparator()
		Me.volumeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
		Me.toolStripMenuItem7 = New System.Windows.Forms.ToolStripMenuItem()
		Me.toolStripMenuItem8 = New System.Windows.Forms.ToolStripMenuItem()
		Me.toolStripMenuItem9 = New System.Windows.Forms.ToolStripMenuItem()
		Me.toolStripMenuItem10 = New System.Windows.Forms.ToolStripMenuItem()
		Me.muteToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
		Me.randomPlayToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
		Me.toolStripMenuItem4 = New System.Windows.Forms.ToolStripSeparator()
		Me.clearPlaylistToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
		Me.helpToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
		Me.aboutToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
		Me.button1 = New System.Windows.Forms.Button()
		Me.btnOpen = New System.Windows.Forms.Button()
		Me.btnSave = New System.Windows.Forms.Button()
		Me.lstMediaList = New System.Windows.Forms.ListBox()
		Me.lblInfo = New System.Windows.Forms.Label()
		Me.lblTimer = New System.Windows.Forms.Label()
		Me.lblRandom = New System.Windows.Forms.Label()
		Me.traTimer = New System.Windows.Forms.TrackBar()
		Me.lblTrackInfo = New System.Windows.Forms.Label()
		Me.lblVolume = New System.Windows.Forms.Label()
		Me.traVolume = New System.Windows.Forms.TrackBar()
		Me.tmrTimer = New System.Windows.Forms.Timer(Me.components)
		Me.tmrTick = New System.Windows.Forms.Timer(Me.components)
		Me.Label1 = New System.Windows.Forms.Label()
		Me.PlayBtn = New System.Windows.Forms.Button()
		Me.StopBtn = New System.Windows.Forms.Button()
		Me.Button3 = New System.Windows.Forms.Button()
		Me.Button11 = New System.Windows.Forms.Button()
		Me.Button10 = New System.Windows.Forms.Button()
		Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
		Me.Button2 = New System.Windows.Forms.Button()
		Me.Button5 = New System.Windows.Forms.Button()
		Me.Button16 = New System.Windows.Forms.Button()
		Me.Button4 = New System.Windows.Forms.Button()
		Me.Button6 = New System.Windows.Forms.Button()
		Me.Timer2 = New System.Windows.Forms.Timer(Me.components)
		Me.CheckBox1 = New System.Windows.Forms.CheckBox()
		Me.Label12 = New System.Windows.Forms.Label()
		Me.Duration3 = New System.Windows.Forms.Label()
		Me.Label2 = New System.Windows.Forms.Label()
		Me.Label3 = New System.Windows.Forms.Label()
		Me.ToolStripStatusLabel1 = New System.Windows.Forms.ToolStripStatusLabel()
		Me.PlayerControl3 = New AxWMPLib.AxWindowsMediaPlayer()
		Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
		Me.DurationTimer3 = New System.Windows.Forms.Timer(Me.components)
		Me.Panel7 = New System.Windows.Forms.Panel()
		Me.PictureBox2 = New System.Windows.Forms.PictureBox()
		Me.PictureBox1 = New System.Windows.Forms.PictureBox()
		Me.ShapeContainer1 = New Microsoft.VisualBasic.PowerPacks.ShapeContainer()
		Me.LineShape1 = New Microsoft.VisualBasic.PowerPacks.LineShape()
		Me.mnuSongOption.SuspendLayout()
		Me.mnuMain.SuspendLayout()
		CType(Me.traTimer, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.traVolume, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.PlayerControl3, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.Panel7.SuspendLayout()
		CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.SuspendLayout()
		'
		'mnuSongOption
		'
		Me.mnuSongOption.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuSOPlay, Me.mnuSOShowInfo, Me.toolStripMenuItem1, Me.mnuSODelete, Me.toolStripMenuItem2, Me.removeAllEntriesToolStripMenuItem})
		Me.mnuSongOption.Name = "mnuSongOption"
		Me.mnuSongOption.Size = New System.Drawing.Size(211, 104)
		'
		'mnuSOPlay
		'
		Me.mnuSOPlay.Name = "mnuSOPlay"
		Me.mnuSOPlay.Size = New System.Drawing.Size(210, 22)
		Me.mnuSOPlay.Text = "Play"
		'
		'mnuSOShowInfo
		'
		Me.mnuSOShowInfo.Name = "mnuSOShowInfo"
		Me.mnuSOShowInfo.ShortcutKeys = CType((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.I), System.Windows.Forms.Keys)
		Me.mnuSOShowInfo.Size = New System.Drawing.Size(210, 22)
		Me.mnuSOShowInfo.Text = "Show Info..."
		'
		'toolStripMenuItem1
		'
		Me.toolStripMenuItem1.Name = "toolStripMenuItem1"
		Me.toolStripMenuItem1.Size = New System.Drawing.Size(207, 6)
		'
		'mnuSODelete
		'
		Me.mnuSODelete.Name = "mnuSODelete"
		Me.mnuSODelete.ShortcutKeys = System.Windows.Forms.Keys.Delete
		Me.mnuSODelete.Size = New System.Drawing.Size(210, 22)
		Me.mnuSODelete.Text = "Remove from playlist"
		'
		'toolStripMenuItem2
		'
		Me.toolStripMenuItem2.Name = "toolStripMenuItem2"
		Me.toolStripMenuItem2.Size = New System.Drawing.Size(207, 6)
		'
		'removeAllEntriesToolStripMenuItem
		'
		Me.removeAllEntriesToolStripMenuItem.Name = "removeAllEntriesToolStripMenuItem"
		Me.removeAllEntriesToolStripMenuItem.Size = New System.Drawing.Size(210, 22)
		Me.removeAllEntriesToolStripMenuItem.Text = "Clear playlist"
		'
		'dlgOpenFiles
		'
		Me.dlgOpenFiles.Multiselect = True
		Me.dlgOpenFiles.Title = "Add File to Playlist"
		'
		'mnuMain
		'
		Me.mnuMain.BackColor = System.Drawing.Color.FromArgb(CType(CType(89, Byte), Integer), CType(CType(89, Byte), Integer), CType(CType(89, Byte), Integer))
		Me.mnuMain.Dock = System.Windows.Forms.DockStyle.None
		Me.mnuMain.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.fileToolStripMenuItem, Me.playlistToolStripMenuItem, Me.helpToolStripMenuItem})
		Me.mnuMain.Location = New System.Drawing.Point(15, 213)
		Me.mnuMain.Name = "mnuMain"
		Me.mnuMain.RenderMode = System.Windows.Forms.ToolStripRenderMode.Professional
		Me.mnuMain.Size = New System.Drawing.Size(145, 24)
		Me.mnuMain.TabIndex = 16
		Me.mnuMain.Text = "menuStrip1"
		'
		'fileToolStripMenuItem
		'
		Me.fileToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.addFilesToolStripMenuItem, Me.savePlaylistAsToolStripMenuItem, Me.toolStripMenuItem3, Me.exitToolStripMenuItem})
		Me.fileToolStripMenuItem.ForeColor = System.Drawing.Color.White
		Me.fileToolStripMenuItem.Name = "fileToolStripMenuItem"
		Me.fileToolStripMenuItem.Size = New System.Drawing.Size(37, 20)
		Me.fileToolStripMenuItem.Text = "&File"
		'
		'addFilesToolStripMenuItem
		'
		Me.addFilesToolStripMenuItem.Name = "addFilesToolStripMenuItem"
		Me.addFilesToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.O), System.Windows.Forms.Keys)
		Me.addFilesToolStripMenuItem.Size = New System.Drawing.Size(203, 22)
		Me.addFilesToolStripMenuItem.Text = "&Open Files"
		'
		'savePlaylistAsToolStripMenuItem
		'
		Me.savePlaylistAsToolStripMenuItem.Name = "savePlaylistAsToolStripMenuItem"
		Me.savePlaylistAsToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.S), System.Windows.Forms.Keys)
		Me.savePlaylistAsToolStripMenuItem.Size = New System.Drawing.Size(203, 22)
		Me.savePlaylistAsToolStripMenuItem.Text = "&Save Playlist As..."
		'
		'toolStripMenuItem3
		'
		Me.toolStripMenuItem3.Name = "toolStripMenuItem3"
		Me.toolStripMenuItem3.Size = New System.Drawing.Size(200, 6)
		'
		'exitToolStripMenuItem
		'
		Me.exitToolStripMenuItem.Name = "exitToolStripMenuItem"
		Me.exitToolStripMenuItem.Size = New System.Drawing.Size(203, 22)
		Me.exitToolStripMenuItem.Text = "E&xit"
		'
		'playlistToolStripMenuItem
		'
		Me.playlistToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.playToolStripMenuItem, Me.pauseToolStripMenuItem, Me.nextTrackToolStripMenuItem, Me.previousTrackToolStripMenuItem, Me.stopToolStripMenuItem, Me.toolStripMenuItem5, Me.volumeToolStripMenuItem, Me.randomPlayToolStripMenuItem, Me.toolStripMenuItem4, Me.clearPlaylistToolStripMenuItem})
		Me.playlistToolStripMenuItem.ForeColor = System.Drawing.Color.White
		Me.playlistToolStripMenuItem.Name = "playlistToolStripMenuItem"
		Me.playlistToolStripMenuItem.Size = New System.Drawing.Size(56, 20)
		Me.playlistToolStripMenuItem.Text = "Play&list"
		'
		'playToolStripMenuItem
		'
		Me.playToolStripMenuItem.Name = "playToolStripMenuItem"
		Me.playToolStripMenuItem.Size = New System.Drawing.Size(151, 22)
		Me.playToolStripMenuItem.Text = "&Play"
		'
		'pauseToolStripMenuItem
		'
		Me.pauseToolStripMenuItem.Name = "pauseToolStripMenuItem"
		Me.pauseToolStripMenuItem.Size = New System.Drawing.Size(151, 22)
		Me.pauseToolStripMenuItem.Text = "P&ause"
		'
		'nextTrackToolStripMenuItem
		'
		Me.nextTrackToolStripMenuItem.Name = "nextTrackToolStripMenuItem"
		Me.nextTrackToolStripMenuItem.Size = New System.Drawing.Size(151, 22)
		Me.nextTrackToolStripMenuItem.Text = "&Next Track"
		'
		'previousTrackToolStripMenuItem
		'
		Me.previousTrackToolStripMenuItem.Name = "previousTrackToolStripMenuItem"
		Me.previousTrackToolStripMenuItem.Size = New System.Drawing.Size(151, 22)
		Me.previousTrackToolStripMenuItem.Text = "Previous &Track"
		'
		'stopToolStripMenuItem
		'
		Me.stopToolStripMenuItem.Name = "stopToolStripMenuItem"
		Me.stopToolStripMenuItem.Size = New System.Drawing.Size(151, 22)
		Me.stopToolStripMenuItem.Text = "&Stop"
		'
		'toolStripMenuItem5
		'
		Me.toolStripMenuItem5.Name = "toolStripMenuItem5"
		Me.toolStripMenuItem5.Size = New System.Drawing.Size(148, 6)
		'
		'volumeToolStripMenuItem
		'
		Me.volumeToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.toolStripMenuItem7, Me.toolStripMenuItem8, Me.toolStripMenuItem9, Me.toolStripMenuItem10, Me.muteToolStripMenuItem})
		Me.volumeToolStripMenuItem.Name = "volumeToolStripMenuItem"
		Me.volumeToolStripMenuItem.Size = New System.Drawing.Size(151, 22)
		Me.volumeToolStripMenuItem.Text = "&Volume"
		'
		'toolStripMenuItem7
		'
		Me.toolStripMenuItem7.Name = "toolStripMenuItem7"
		Me.toolStripMenuItem7.Size = New System.Drawing.Size(102, 22)
		Me.toolStripMenuItem7.Text = "100%"
		'
		'toolStripMenuItem8
		'
		Me.toolStripMenuItem8.Name = "toolStripMenuItem8"
		Me.toolStripMenuItem8.Size = New System.Drawing.Size(102, 22)
		Me.toolStripMenuItem8.Text = "75%"
		'
		'toolStripMenuItem9
		'
		Me.toolStripMenuItem9.Name = "toolStripMenuItem9"
		Me.toolStripMenuItem9.Size = New System.Drawing.Size(102, 22)
		Me.toolStripMenuItem9.Text = "50%"
		'
		'toolStripMenuItem10
		'
		Me.toolStripMenuItem10.Name = "toolStripMenuItem10"
		Me.toolStripMenuItem10.Size = New System.Drawing.Size(102, 22)
		Me.toolStripMenuItem10.Text = "25%"
		'
		'muteToolStripMenuItem
		'
		Me.muteToolStripMenuItem.Name = "muteToolStripMenuItem"
		Me.muteToolStripMenuItem.Size = New System.Drawing.Size(102, 22)
		Me.muteToolStripMenuItem.Text = "Mute"
		'
		'randomPlayToolStripMenuItem
		'
		Me.randomPlayToolStripMenuItem.Name = "randomPlayToolStripMenuItem"
		Me.randomPlayToolStripMenuItem.Size = New System.Drawing.Size(151, 22)
		Me.randomPlayToolStripMenuItem.Text = "&Random play"
		'
		'toolStripMenuItem4
		'
		Me.toolStripMenuItem4.Name = "toolStripMenuItem4"
		Me.toolStripMenuItem4.Size = New System.Drawing.Size(148, 6)
		'
		'clearPlaylistToolStripMenuItem
		'
		Me.clearPlaylistToolStripMenuItem.Name = "clearPlaylistToolStripMenuItem"
		Me.clearPlaylistToolStripMenuItem.Size = New System.Drawing.Size(151, 22)
		Me.clearPlaylistToolStripMenuItem.Text = "&Clear Playlist"
		'
		'helpToolStripMenuItem
		'
		Me.helpToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.aboutToolStripMenuItem})
		Me.helpToolStripMenuItem.ForeColor = System.Drawing.Color.White
		Me.helpToolStripMenuItem.Name = "helpToolStripMenuItem"
		Me.helpToolStripMenuItem.Size = New System.Drawing.Size(44, 20)
		Me.helpToolStripMenuItem.Text = "&Help"
		'
		'aboutToolStripMenuItem
		'
		Me.aboutToolStripMenuItem.Name = "aboutToolStripMenuItem"
		Me.aboutToolStripMenuItem.Size = New System.Drawing.Size(152, 22)
		Me.aboutToolStripMenuItem.Text = "About..."
		'
		'button1
		'
		Me.button1.BackColor = System.Drawing.Color.Transparent
		Me.button1.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
		Me.button1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
		Me.button1.ForeColor = System.Drawing.Color.White
		Me.button1.Image = CType(resources.GetObject("button1.Image"), System.Drawing.Image)
		Me.button1.Location = New System.Drawing.Point(341, 161)
		Me.button1.Name = "button1"
		Me.button1.Size = New System.Drawing.Size(42, 43)
		Me.button1.TabIndex = 8
		Me.ToolTip1.SetToolTip(Me.button1, "Random Play")
		Me.button1.UseVisualStyleBackColor = False
		'
		'btnOpen
		'
		Me.btnOpen.BackColor = System.Drawing.Color.Transparent
		Me.btnOpen.FlatAppearance.BorderColor = System.Drawing.Color.White
		Me.btnOpen.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Black
		Me.btnOpen.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(150, Byte), Integer), CType(CType(70, Byte), Integer))
		Me.btnOpen.FlatStyle = System.Windows.Forms.FlatStyle.Flat
		Me.btnOpen.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.btnOpen.ForeColor = System.Drawing.Color.White
		Me.btnOpen.Location = New System.Drawing.Point(464, 147)
		Me.btnOpen.Name = "btnOpen"
		Me.btnOpen.Size = New System.Drawing.Size(77, 29)
		Me.btnOpen.TabIndex = 10
		Me.btnOpen.Text = "Add"
		Me.ToolTip1.SetToolTip(Me.btnOpen, "Add song to Playlist")
		Me.btnOpen.UseVisualStyleBackColor = False
		'
		'btnSave
		'
		Me.btnSave.BackColor = System.Drawing.Color.Transparent
		Me.btnSave.FlatAppearance.BorderColor = System.Drawing.Color.White
		Me.btnSave.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Black
		Me.btnSave.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(150, Byte), Integer), CType(CType(70, Byte), Integer))
		Me.btnSave.FlatStyle = System.Windows.Forms.FlatStyle.Flat
		Me.btnSave.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.btnSave.ForeColor = System.Drawing.Color.White
		Me.btnSave.Location = New System.Drawing.Point(389, 147)
		Me.btnSave.Name = "btnSave"
		Me.btnSave.Size = New System.Drawing.Size(76, 29)
		Me.btnSave.TabIndex = 15
		Me.btnSave.Text = "Save"
		Me.ToolTip1.SetToolTip(Me.btnSave, "Save Playlist")
		Me.btnSave.UseVisualStyleBackColor = False
		'
		'lstMediaList
		'
		Me.lstMediaList.AllowDrop = True
		Me.lstMediaList.BackColor = System.Drawing.Color.White
		Me.lstMediaList.BorderStyle = System.Windows.Forms.BorderStyle.None
		Me.lstMediaList.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lstMediaList.ForeColor = System.Drawing.Color.White
		Me.lstMediaList.FormattingEnabled = True
		Me.lstMediaList.ItemHeight = 19
		Me.lstMediaList.Location = New System.Drawing.Point(14, 240)
		Me.lstMediaList.Name = "lstMediaList"
		Me.lstMediaList.ScrollAlwaysVisible = True
		Me.lstMediaList.SelectionMode = System.Windows.Forms.SelectionMode.MultiSimple
		Me.lstMediaList.Size = New System.Drawing.Size(932, 418)
		Me.lstMediaList.TabIndex = 11
		'
		'lblInfo
		'
		Me.lblInfo.BackColor = System.Drawing.Color.Transparent
		Me.lblInfo.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblInfo.ForeColor = System.Drawing.Color.White
		Me.lblInfo.Location = New System.Drawing.Point(485, 215)
		Me.lblInfo.Name = "lblInfo"
		Me.lblInfo.Size = New System.Drawing.Size(355, 18)
		Me.lblInfo.TabIndex = 14
		Me.lblInfo.Text = "SONGS: 0"
		Me.lblInfo.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		Me.ToolTip1.SetToolTip(Me.lblInfo, "Song Count")
		'
		'lblTimer
		'
		Me.lblTimer.BackColor = System.Drawing.Color.Transparent
		Me.lblTimer.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblTimer.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
		Me.lblTimer.Location = New System.Drawing.Point(20, 74)
		Me.lblTimer.Name = "lblTimer"
		Me.lblTimer.Size = New System.Drawing.Size(307, 15)
		Me.lblTimer.TabIndex = 2
		Me.lblTimer.Text = "TIME:"
		'
		'lblRandom
		'
		Me.lblRandom.BackColor = System.Drawing.Color.Transparent
		Me.lblRandom.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblRandom.ForeColor = System.Drawing.Color.White
		Me.lblRandom.Location = New System.Drawing.Point(838, 215)
		Me.lblRandom.Name = "lblRandom"
		Me.lblRandom.Size = New System.Drawing.Size(102, 18)
		Me.lblRandom.TabIndex = 13
		Me.lblRandom.Text = "RANDOM: OFF"
		Me.lblRandom.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		'
		'traTimer
		'
		Me.traTimer.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.traTimer.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(38, Byte), Integer), CType(CType(38, Byte), Integer))
		Me.traTimer.Cursor = System.Windows.Forms.Cursors.SizeWE
		Me.traTimer.Location = New System.Drawing.Point(18, 107)
		Me.traTimer.Maximum = 1000
		Me.traTimer.Name = "traTimer"
		Me.traTimer.Size = New System.Drawing.Size(360, 45)
		Me.traTimer.TabIndex = 1
		Me.traTimer.TickStyle = System.Windows.Forms.TickStyle.Both
		Me.ToolTip1.SetToolTip(Me.traTimer, "Seek")
		'
		'lblTrackInfo
		'
		Me.lblTrackInfo.BackColor = System.Drawing.Color.Transparent
		Me.lblTrackInfo.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblTrackInfo.ForeColor = System.Drawing.Color.White
		Me.lblTrackInfo.Location = New System.Drawing.Point(20, 56)
		Me.lblTrackInfo.Name = "lblTrackInfo"
		Me.lblTrackInfo.Size = New System.Drawing.Size(355, 19)
		Me.lblTrackInfo.TabIndex = 0
		Me.lblTrackInfo.Text = "TRACK: Empty"
		Me.lblTrackInfo.UseMnemonic = False
		'
		'lblVolume
		'
		Me.lblVolume.BackColor = System.Drawing.Color.Transparent
		Me.lblVolume.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblVolume.ForeColor = System.Drawing.Color.White
		Me.lblVolume.Location = New System.Drawing.Point(866, 22)
		Me.lblVolume.Name = "lblVolume"
		Me.lblVolume.Size = New System.Drawing.Size(74, 18)
		Me.lblVolume.TabIndex = 10
		Me.lblVolume.Text = "VOL: 100%"
		Me.lblVolume.TextAlign = System.Drawing.ContentAlignment.TopCenter
		'
		'traVolume
		'
		Me.traVolume.BackColor = System.Drawing.Color.FromArgb(CType(CType(166, Byte), Integer), CType(CType(166, Byte), Integer), CType(CType(166, Byte), Integer))
		Me.traVolume.Cursor = System.Windows.Forms.Cursors.Default
		Me.traVolume.Location = New System.Drawing.Point(882, 41)
		Me.traVolume.Maximum = 100
		Me.traVolume.Name = "traVolume"
		Me.traVolume.Orientation = System.Windows.Forms.Orientation.Vertical
		Me.traVolume.Size = New System.Drawing.Size(45, 109)
		Me.traVolume.TabIndex = 9
		Me.traVolume.TickStyle = System.Windows.Forms.TickStyle.Both
		Me.traVolume.Value = 100
		'
		'tmrTimer
		'
		Me.tmrTimer.Interval = 1000
		'
		'tmrTick
		'
		Me.tmrTick.Interval = 1000
		'
		'Label1
		'
		Me.Label1.AutoSize = True
		Me.Label1.BackColor = System.Drawing.Color.Transparent
		Me.Label1.Font = New System.Drawing.Font("Trebuchet MS", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.Label1.Location = New System.Drawing.Point(18, 11)
		Me.Label1.Name = "Label1"
		Me.Label1.Size = New System.Drawing.Size(0, 24)
		Me.Label1.TabIndex = 3
		'
		'PlayBtn
		'
		Me.PlayBtn.BackColor = System.Drawing.Color.Transparent
		Me.PlayBtn.BackgroundImage = CType(resources.GetObject("PlayBtn.BackgroundImage"), System.Drawing.Image)
		Me.PlayBtn.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
		Me.PlayBtn.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
		Me.PlayBtn.FlatStyle = System.Windows.Forms.FlatStyle.Flat
		Me.PlayBtn.ForeColor = System.Drawing.Color.White
		Me.PlayBtn.Location = New System.Drawing.Point(14, 161)
		Me.PlayBtn.Name = "PlayBtn"
		Me.PlayBtn.Size = New System.Drawing.Size(44, 43)
		Me.PlayBtn.TabIndex = 41
		Me.ToolTip1.SetToolTip(Me.PlayBtn, "Play")
		Me.PlayBtn.UseVisualStyleBackColor = False
		'
		'StopBtn
		'
		Me.StopBtn.BackColor = System.Drawing.Color.Transparent
		Me.StopBtn.BackgroundImage = CType(resources.GetObject("StopBtn.BackgroundImage"), System.Drawing.Image)
		Me.StopBtn.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
		Me.StopBtn.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
		Me.StopBtn.FlatStyle = System.Windows.Forms.FlatStyle.Flat
		Me.StopBtn.ForeColor = System.Drawing.Color.White
		Me.StopBtn.Location = New System.Drawing.Point(100, 161)
		Me.StopBtn.Name = "StopBtn"
		Me.StopBtn.Size = New System.Drawing.Size(44, 43)
		Me.StopBtn.TabIndex = 42
		Me.ToolTip1.SetToolTip(Me.StopBtn, "Stop")
		Me.StopBtn.UseVisualStyleBackColor = False
		'
		'Button3
		'
		Me.Button3.BackColor = System.Drawing.Color.Transparent
		Me.Button3.BackgroundImage = CType(resources.GetObject("Button3.BackgroundImage"), System.Drawing.Image)
		Me.Button3.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
		Me.Button3.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
		Me.Button3.FlatStyle = System.Windows.Forms.FlatStyle.Flat
		Me.Button3.ForeColor = System.Drawing.Color.White
		Me.Button3.Location = New System.Drawing.Point(57, 161)
		Me.Button3.Name = "Button3"
		Me.Button3.Size = New System.Drawing.Size(44, 43)
		Me.Button3.TabIndex = 43
		Me.ToolTip1.SetToolTip(Me.Button3, "Pause")
		Me.Button3.UseVisualStyleBackColor = False
		'
		'Button11
		'
		Me.Button11.BackColor = System.Drawing.Color.Transparent
		Me.Button11.BackgroundImage = CType(resources.GetObject("Button11.BackgroundImage"), System.Drawing.Image)
		Me.Button11.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
		Me.Button11.FlatAppearance.BorderSize = 0
		Me.Button11.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Black
		Me.Button11.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
		Me.Button11.FlatStyle = System.Windows.Forms.FlatStyle.Flat
		Me.Button11.ForeColor = System.Drawing.Color.White
		Me.Button11.Location = New System.Drawing.Point(153, 169)
		Me.Button11.Name = "Button11"
		Me.Button11.Size = New System.Drawing.Size(33, 26)
		Me.Button11.TabIndex = 45
		Me.ToolTip1.SetToolTip(Me.Button11, "Back Song")
		Me.Button11.UseVisualStyleBackColor = False
		'
		'Button10
		'
		Me.Button10.BackColor = System.Drawing.Color.Transparent
		Me.Button10.BackgroundImage = CType(resources.GetObject("Button10.BackgroundImage"), System.Drawing.Image)
		Me.Button10.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
		Me.Button10.FlatAppearance.BorderSize = 0
		Me.Button10.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Black
		Me.Button10.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
		Me.Button10.FlatStyle = System.Windows.Forms.FlatStyle.Flat
		Me.Button10.ForeColor = System.Drawing.Color.White
		Me.Button10.Location = New System.Drawing.Point(185, 169)
		Me.Button10.Name = "Button10"
		Me.Button10.Size = New System.Drawing.Size(33, 26)
		Me.Button10.TabIndex = 44
		Me.ToolTip1.SetToolTip(Me.Button10, "Forward Song")
		Me.Button10.UseVisualStyleBackColor = False
		'
		'Button2
		'
		Me.Button2.BackColor = System.Drawing.Color.Transparent
		Me.Button2.BackgroundImage = CType(resources.GetObject("Button2.BackgroundImage"), System.Drawing.Image)
		Me.Button2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
		Me.Button2.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(150, Byte), Integer), CType(CType(70, Byte), Integer))
		Me.Button2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
		Me.Button2.ForeColor = System.Drawing.Color.White
		Me.Button2.Location = New System.Drawing.Point(548, 163)
		Me.Button2.Name = "Button2"
		Me.Button2.Size = New System.Drawing.Size(44, 41)
		Me.Button2.TabIndex = 53
		Me.ToolTip1.SetToolTip(Me.Button2, "Play (Jingle Player)")
		Me.Button2.UseVisualStyleBackColor = False
		'
		'Button5
		'
		Me.Button5.BackColor = System.Drawing.Color.Transparent
		Me.Button5.BackgroundImage = CType(resources.GetObject("Button5.BackgroundImage"), System.Drawing.Image)
		Me.Button5.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
		Me.Button5.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(150, Byte), Integer), CType(CType(70, Byte), Integer))
		Me.Button5.FlatStyle = System.Windows.Forms.FlatStyle.Flat
		Me.Button5.ForeColor = System.Drawing.Color.White
		Me.Button5.Location = New System.Drawing.Point(634, 163)
		Me.Button5.Name = "Button5"
		Me.Button5.Size = New System.Drawing.Size(44, 41)
		Me.Button5.TabIndex = 54
		Me.ToolTip1.SetToolTip(Me.Button5, "Stop (Jingle Player)")
		Me.Button5.UseVisualStyleBackColor = False
		'
		'Button16
		'
		Me.Button16.BackColor = System.Drawing.Color.Transparent
		Me.Button16.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
		Me.Button16.FlatAppearance.BorderSize = 0
		Me.Button16.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
		Me.Button16.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
		Me.Button16.FlatStyle = System.Windows.Forms.FlatStyle.Flat
		Me.Button16.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Button16.ForeColor = System.Drawing.Color.White
		Me.Button16.Location = New System.Drawing.Point(678, 164)
		Me.Button16.Name = "Button16"
		Me.Button16.Size = New System.Drawing.Size(43, 39)
		Me.Button16.TabIndex = 57
		Me.Button16.Text = "Add"
		Me.ToolTip1.SetToolTip(Me.Button16, "Add to Jingle Player from File")
		Me.Button16.UseVisualStyleBackColor = False
		'
		'Button4
		'
		Me.Button4.BackColor = System.Drawing.Color.Transparent
		Me.Button4.BackgroundImage = CType(resources.GetObject("Button4.BackgroundImage"), System.Drawing.Image)
		Me.Button4.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
		Me.Button4.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(150, Byte), Integer), CType(CType(70, Byte), Integer))
		Me.Button4.FlatStyle = System.Windows.Forms.FlatStyle.Flat
		Me.Button4.ForeColor = System.Drawing.Color.White
		Me.Button4.Location = New System.Drawing.Point(591, 163)
		Me.Button4.Name = "Button4"
		Me.Button4.Size = New System.Drawing.Size(44, 41)
		Me.Button4.TabIndex = 55
		Me.ToolTip1.SetToolTip(Me.Button4, "Pause (Jingle Player)")
		Me.Button4.UseVisualStyleBackColor = False
		'
		'Button6
		'
		Me.Button6.BackColor = System.Drawing.Color.Transparent
		Me.Button6.FlatAppearance.BorderColor = System.Drawing.Color.White
		Me.Button6.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Black
		Me.Button6.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(150, Byte), Integer), CType(CType(70, Byte), Integer))
		Me.Button6.FlatStyle = System.Windows.Forms.FlatStyle.Flat
		Me.Button6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Button6.ForeColor = System.Drawing.Color.White
		Me.Button6.Location = New System.Drawing.Point(389, 175)
		Me.Button6.Name = "Button6"
		Me.Button6.Size = New System.Drawing.Size(152, 29)
		Me.Button6.TabIndex = 60
		Me.Button6.Text = "Clear Playlist"
		Me.ToolTip1.SetToolTip(Me.Button6, "Clear all items in the Playlist")
		Me.Button6.UseVisualStyleBackColor = False
		'
		'Timer2
		'
		Me.Timer2.Enabled = True
		'
		'CheckBox1
		'
		Me.CheckBox1.AutoSize = True
		Me.CheckBox1.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
		Me.CheckBox1.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(150, Byte), Integer), CType(CType(70, Byte), Integer))
		Me.CheckBox1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
		Me.CheckBox1.ForeColor = System.Drawing.Color.White
		Me.CheckBox1.Location = New System.Drawing.Point(889, 175)
		Me.CheckBox1.Name = "CheckBox1"
		Me.CheckBox1.Size = New System.Drawing.Size(47, 17)
		Me.CheckBox1.TabIndex = 59
		Me.CheckBox1.Text = "Mute"
		Me.CheckBox1.UseVisualStyleBackColor = False
		'
		'Label12
		'
		Me.Label12.BackColor = System.Drawing.Color.Transparent
		Me.Label12.Font = New System.Drawing.Font("Trebuchet MS", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label12.ForeColor = System.Drawing.Color.White
		Me.Label12.Location = New System.Drawing.Point(552, 54)
		Me.Label12.Name = "Label12"
		Me.Label12.Size = New System.Drawing.Size(250, 61)
		Me.Label12.TabIndex = 25
		Me.Label12.Text = "Add a Jingle"
		'
		'Duration3
		'
		Me.Duration3.AutoSize = True
		Me.Duration3.BackColor = System.Drawing.Color.Transparent
		Me.Duration3.Font = New System.Drawing.Font("Trebuchet MS", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Duration3.ForeColor = System.Drawing.Color.White
		Me.Duration3.Location = New System.Drawing.Point(780, 123)
		Me.Duration3.Name = "Duration3"
		Me.Duration3.Size = New System.Drawing.Size(74, 29)
		Me.Duration3.TabIndex = 25
		Me.Duration3.Text = "00:00"
		'
		'Label2
		'
		Me.Label2.AutoSize = True
		Me.Label2.BackColor = System.Drawing.Color.Transparent
		Me.Label2.FlatStyle = System.Windows.Forms.FlatStyle.Popup
		Me.Label2.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label2.ForeColor = System.Drawing.Color.White
		Me.Label2.Location = New System.Drawing.Point(426, 117)
		Me.Label2.Name = "Label2"
		Me.Label2.Size = New System.Drawing.Size(74, 16)
		Me.Label2.TabIndex = 56
		Me.Label2.Text = "00/00/0000"
		'
		'Label3
		'
		Me.Label3.AutoSize = True
		Me.Label3.BackColor = System.Drawing.Color.Transparent
		Me.Label3.Font = New System.Drawing.Font("Tahoma", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label3.ForeColor = System.Drawing.Color.White
		Me.Label3.Location = New System.Drawing.Point(411, 83)
		Me.Label3.Name = "Label3"
		Me.Label3.Size = New System.Drawing.Size(107, 29)
		Me.Label3.TabIndex = 54
		Me.Label3.Text = "00:00:00"
		Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		'
		'ToolStripStatusLabel1
		'
		Me.ToolStripStatusLabel1.Name = "ToolStripStatusLabel1"
		Me.ToolStripStatusLabel1.Size = New System.Drawing.Size(23, 23)
		Me.ToolStripStatusLabel1.Text = "ToolStripStatusLabel1"
		'
		'PlayerControl3
		'
		Me.PlayerControl3.Enabled = True
		Me.PlayerControl3.Location = New System.Drawing.Point(796, 421)
		Me.PlayerControl3.Name = "PlayerControl3"
		Me.PlayerControl3.OcxState = CType(resources.GetObject("PlayerControl3.OcxState"), System.Windows.Forms.AxHost.State)
		Me.PlayerControl3.Size = New System.Drawing.Size(75, 23)
		Me.PlayerControl3.TabIndex = 27
		'
		'OpenFileDialog1
		'
		Me.OpenFileDialog1.Title = "Add File to Jingle Player"
		'
		'Panel7
		'
		Me.Panel7.BackgroundImage = CType(resources.GetObject("Panel7.BackgroundImage"), System.Drawing.Image)
		Me.Panel7.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
		Me.Panel7.Controls.Add(Me.PictureBox2)
		Me.Panel7.Controls.Add(Me.PictureBox1)
		Me.Panel7.Controls.Add(Me.lstMediaList)
		Me.Panel7.Controls.Add(Me.PlayerControl3)
		Me.Panel7.Controls.Add(Me.lblVolume)
		Me.Panel7.Controls.Add(Me.mnuMain)
		Me.Panel7.Controls.Add(Me.traVolume)
		Me.Panel7.Controls.Add(Me.Label12)
		Me.Panel7.Controls.Add(Me.Duration3)
		Me.Panel7.Controls.Add(Me.Button16)
		Me.Panel7.Controls.Add(Me.Button5)
		Me.Panel7.Controls.Add(Me.Button4)
		Me.Panel7.Controls.Add(Me.Button2)
		Me.Panel7.Controls.Add(Me.Label3)
		Me.Panel7.Controls.Add(Me.Label2)
		Me.Panel7.Controls.Add(Me.btnOpen)
		Me.Panel7.Controls.Add(Me.btnSave)
		Me.Panel7.Controls.Add(Me.CheckBox1)
		Me.Panel7.Controls.Add(Me.Button6)
		Me.Panel7.Controls.Add(Me.lblTimer)
		Me.Panel7.Controls.Add(Me.lblTrackInfo)
		Me.Panel7.Controls.Add(Me.Label1)
		Me.Panel7.Controls.Add(Me.button1)
		Me.Panel7.Controls.Add(Me.traTimer)
		Me.Panel7.Controls.Add(Me.lblRandom)
		Me.Panel7.Controls.Add(Me.Button10)
		Me.Panel7.Controls.Add(Me.Button11)
		Me.Panel7.Controls.Add(Me.StopBtn)
		Me.Panel7.Controls.Add(Me.PlayBtn)
		Me.Panel7.Controls.Add(Me.Button3)
		Me.Panel7.Controls.Add(Me.lblInfo)
		Me.Panel7.Controls.Add(Me.ShapeContainer1)
		Me.Panel7.Location = New System.Drawing.Point(0, -3)
		Me.Panel7.Name = "Panel7"
		Me.Panel7.Size = New System.Drawing.Size(963, 686)
		Me.Panel7.TabIndex = 55
		'
		'PictureBox2
		'
		Me.PictureBox2.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(38, Byte), Integer), CType(CType(38, Byte), Integer))
		Me.PictureBox2.Location = New System.Drawing.Point(24, 139)
		Me.PictureBox2.Name = "PictureBox2"
		Me.PictureBox2.Size = New System.Drawing.Size(353, 15)
		Me.PictureBox2.TabIndex = 63
		Me.PictureBox2.TabStop = False
		'
		'PictureBox1
		'
		Me.PictureBox1.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(38, Byte), Integer), CType(CType(38, Byte), Integer))
		Me.PictureBox1.Location = New System.Drawing.Point(24, 95)
		Me.PictureBox1.Name = "PictureBox1"
		Me.PictureBox1.Size = New System.Drawing.Size(353, 21)
		Me.PictureBox1.TabIndex = 62
		Me.PictureBox1.TabStop = False
		'
		'ShapeContainer1
		'
		Me.ShapeContainer1.Location = New System.Drawing.Point(0, 0)
		Me.ShapeContainer1.Margin = New System.Windows.Forms.Padding(0)
		Me.ShapeContainer1.Name = "ShapeContainer1"
		Me.ShapeContainer1.Shapes.AddRange(New Microsoft.VisualBasic.PowerPacks.Shape() {Me.LineShape1})
		Me.ShapeContainer1.Size = New System.Drawing.Size(963, 686)
		Me.ShapeContainer1.TabIndex = 61
		Me.ShapeContainer1.TabStop = False
		'
		'LineShape1
		'
		Me.LineShape1.BorderColor = System.Drawing.Color.White
		Me.LineShape1.Name = "LineShape1"
		Me.LineShape1.X1 = 390
		Me.LineShape1.X2 = 539
		Me.LineShape1.Y1 = 72
		Me.LineShape1.Y2 = 72
		'
		'MainForm
		'
		Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.ClientSize = New System.Drawing.Size(960, 671)
		Me.Controls.Add(Me.Panel7)
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
		Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
		Me.MaximizeBox = False
		Me.Name = "MainForm"
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
		Me.Text = "Aero Playlist Player"
		Me.mnuSongOption.ResumeLayout(False)
		Me.mnuMain.ResumeLayout(False)
		Me.mnuMain.PerformLayout()
		CType(Me.traTimer, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.traVolume, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.PlayerControl3, System.ComponentModel.ISupportInitialize).EndInit()
		Me.Panel7.ResumeLayout(False)
		Me.Panel7.PerformLayout()
		CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
		Me.ResumeLayout(False)

	End Sub
	
End Class
