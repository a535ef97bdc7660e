<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class frmMain
    Inherits System.Windows.Forms.Form

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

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

    Friend WithEvents ColumnHeader5 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader6 As System.Windows.Forms.ColumnHeader
    Friend WithEvents lstTracks As System.Windows.Forms.ListView
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lblTrackInfo As System.Windows.Forms.Label
    Friend WithEvents ColumnHeader4 As System.Windows.Forms.ColumnHeader
    Friend WithEvents contextTracklist As System.Windows.Forms.ContextMenu
    Friend WithEvents mnuTrackListPlayinWMP As System.Windows.Forms.MenuItem
    Friend WithEvents ColumnHeader2 As System.Windows.Forms.ColumnHeader
    Friend WithEvents cmbAlbums As System.Windows.Forms.ComboBox
    Friend WithEvents groupInfo As System.Windows.Forms.GroupBox
    Friend WithEvents lblAlbumArtist As System.Windows.Forms.Label
    Friend WithEvents picNoAlbum As System.Windows.Forms.PictureBox
    Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents mnuTrackListDelete As System.Windows.Forms.MenuItem
    Friend WithEvents btnNextAlbum As System.Windows.Forms.Button
    Friend WithEvents btnNext As System.Windows.Forms.Button
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents MainMenu1 As System.Windows.Forms.MainMenu
    Friend WithEvents MenuItem1 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuFileCheckNow As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem3 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuFileQuit As System.Windows.Forms.MenuItem
    Friend WithEvents lblProblems As System.Windows.Forms.Label
    Friend WithEvents WMP As AxWMPLib.AxWindowsMediaPlayer
    Friend WithEvents mnuAbout As System.Windows.Forms.MenuItem
    Friend WithEvents picAlbum As System.Windows.Forms.PictureBox
    Friend WithEvents progress As System.Windows.Forms.ProgressBar
    Friend WithEvents mnuToolsOptions As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem5 As System.Windows.Forms.MenuItem
    Friend WithEvents ColumnHeader3 As System.Windows.Forms.ColumnHeader
    Friend WithEvents lblAlbumNum As System.Windows.Forms.Label
    Friend WithEvents lnkWebsite As System.Windows.Forms.LinkLabel
    Friend WithEvents btnRefresh As System.Windows.Forms.Button
    Friend WithEvents btnFix As System.Windows.Forms.Button
    Friend WithEvents btnPrevious As System.Windows.Forms.Button
    Friend WithEvents btnDonate As System.Windows.Forms.Button
    Friend WithEvents lblVersion As System.Windows.Forms.Label
    Friend WithEvents btnOpenFolder As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim ListViewItem2 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem("afdsdsfafds")
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmMain))
        Me.picAlbum = New System.Windows.Forms.PictureBox
        Me.lstTracks = New System.Windows.Forms.ListView
        Me.ColumnHeader1 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader2 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader3 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader4 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader5 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader6 = New System.Windows.Forms.ColumnHeader
        Me.contextTracklist = New System.Windows.Forms.ContextMenu
        Me.mnuTrackListPlayinWMP = New System.Windows.Forms.MenuItem
        Me.mnuTrackListDelete = New System.Windows.Forms.MenuItem
        Me.cmbAlbums = New System.Windows.Forms.ComboBox
        Me.groupInfo = New System.Windows.Forms.GroupBox
        Me.progress = New System.Windows.Forms.ProgressBar
        Me.btnFix = New System.Windows.Forms.Button
        Me.lblProblems = New System.Windows.Forms.Label
        Me.btnNext = New System.Windows.Forms.Button
        Me.btnDonate = New System.Windows.Forms.Button
        Me.lblVersion = New System.Windows.Forms.Label
        Me.lnkWebsite = New System.Windows.Forms.LinkLabel
        Me.btnOpenFolder = New System.Windows.Forms.Button
        Me.lblAlbumArtist = New System.Windows.Forms.Label
        Me.picNoAlbum = New System.Windows.Forms.PictureBox
        Me.lblAlbumNum = New System.Windows.Forms.Label
        Me.btnPrevious = New System.Windows.Forms.Button
        Me.btnRefresh = New System.Windows.Forms.Button
        Me.btnNextAlbum = New System.Windows.Forms.Button
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.lblTrackInfo = New System.Windows.Forms.Label
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.MainMenu1 = New System.Windows.Forms.MainMenu
        Me.MenuItem1 = New System.Windows.Forms.MenuItem
        Me.mnuFileCheckNow = New System.Windows.Forms.MenuItem
        Me.MenuItem3 = New System.Windows.Forms.MenuItem
        Me.mnuFileQuit = New System.Windows.Forms.MenuItem
        Me.MenuItem5 = New System.Windows.Forms.MenuItem
        Me.mnuToolsOptions = New System.Windows.Forms.MenuItem
        Me.mnuAbout = New System.Windows.Forms.MenuItem
        Me.WMP = New AxWMPLib.AxWindowsMediaPlayer
        Me.groupInfo.SuspendLayout()
        CType(Me.WMP, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'picAlbum
        '
        Me.picAlbum.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.picAlbum.Location = New System.Drawing.Point(480, 24)
        Me.picAlbum.Name = "picAlbum"
        Me.picAlbum.Size = New System.Drawing.Size(200, 200)
        Me.picAlbum.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.picAlbum.TabIndex = 0
        Me.picAlbum.TabStop = False
        Me.ToolTip1.SetToolTip(Me.picAlbum, "Click to change album settings")
        '
        'lstTracks
        '
        Me.lstTracks.AllowDrop = True
        Me.lstTracks.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.lstTracks.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1, Me.ColumnHeader2, Me.ColumnHeader3, Me.ColumnHeader4, Me.ColumnHeader5, Me.ColumnHeader6})
        Me.lstTracks.ContextMenu = Me.contextTracklist
        Me.lstTracks.FullRowSelect = True
        Me.lstTracks.Items.AddRange(New System.Windows.Forms.ListViewItem() {ListViewItem2})
        Me.lstTracks.LabelEdit = True
        Me.lstTracks.Location = New System.Drawing.Point(8, 72)
        Me.lstTracks.Name = "lstTracks"
        Me.lstTracks.Size = New System.Drawing.Size(440, 213)
        Me.lstTracks.TabIndex = 4
        Me.lstTracks.View = System.Windows.Forms.View.Details
        '
        'contextTracklist
        '
        Me.contextTracklist.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuTrackListPlayinWMP, Me.mnuTrackListDelete})
        '
        'mnuTrackListPlayinWMP
        '
        Me.mnuTrackListPlayinWMP.Index = 0
        Me.mnuTrackListPlayinWMP.Text = "Play Item in Media Player"
        '
        'mnuTrackListDelete
        '
        Me.mnuTrackListDelete.Index = 1
        Me.mnuTrackListDelete.Text = "Delete Item from Computer and Library"
        '
        'cmbAlbums
        '
        Me.cmbAlbums.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbAlbums.Location = New System.Drawing.Point(8, 24)
        Me.cmbAlbums.MaxDropDownItems = 15
        Me.cmbAlbums.Name = "cmbAlbums"
        Me.cmbAlbums.Size = New System.Drawing.Size(272, 21)
        Me.cmbAlbums.TabIndex = 13
        '
        'groupInfo
        '
        Me.groupInfo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.groupInfo.Controls.Add(Me.progress)
        Me.groupInfo.Controls.Add(Me.btnFix)
        Me.groupInfo.Controls.Add(Me.lblProblems)
        Me.groupInfo.Controls.Add(Me.btnNext)
        Me.groupInfo.Location = New System.Drawing.Point(8, 313)
        Me.groupInfo.Name = "groupInfo"
        Me.groupInfo.Size = New System.Drawing.Size(688, 104)
        Me.groupInfo.TabIndex = 6
        Me.groupInfo.TabStop = False
        Me.groupInfo.Text = "Info"
        '
        'progress
        '
        Me.progress.Location = New System.Drawing.Point(8, 64)
        Me.progress.Name = "progress"
        Me.progress.Size = New System.Drawing.Size(456, 32)
        Me.progress.TabIndex = 5
        Me.progress.Visible = False
        '
        'btnFix
        '
        Me.btnFix.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnFix.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnFix.Location = New System.Drawing.Point(472, 16)
        Me.btnFix.Name = "btnFix"
        Me.btnFix.Size = New System.Drawing.Size(96, 80)
        Me.btnFix.TabIndex = 2
        Me.btnFix.Text = "F&ix"
        Me.ToolTip1.SetToolTip(Me.btnFix, "Opens up the fix dialog")
        Me.btnFix.Visible = False
        '
        'lblProblems
        '
        Me.lblProblems.Location = New System.Drawing.Point(8, 16)
        Me.lblProblems.Name = "lblProblems"
        Me.lblProblems.Size = New System.Drawing.Size(456, 72)
        Me.lblProblems.TabIndex = 0
        Me.lblProblems.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'btnNext
        '
        Me.btnNext.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnNext.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnNext.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnNext.Location = New System.Drawing.Point(576, 16)
        Me.btnNext.Name = "btnNext"
        Me.btnNext.Size = New System.Drawing.Size(96, 80)
        Me.btnNext.TabIndex = 1
        Me.btnNext.Text = "C&heck Albums"
        Me.ToolTip1.SetToolTip(Me.btnNext, "Click to search for the next problematic album")
        '
        'btnDonate
        '
        Me.btnDonate.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnDonate.BackgroundImage = CType(resources.GetObject("btnDonate.BackgroundImage"), System.Drawing.Image)
        Me.btnDonate.ForeColor = System.Drawing.Color.White
        Me.btnDonate.Location = New System.Drawing.Point(616, 280)
        Me.btnDonate.Name = "btnDonate"
        Me.btnDonate.Size = New System.Drawing.Size(64, 32)
        Me.btnDonate.TabIndex = 22
        '
        'lblVersion
        '
        Me.lblVersion.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblVersion.Location = New System.Drawing.Point(480, 296)
        Me.lblVersion.Name = "lblVersion"
        Me.lblVersion.Size = New System.Drawing.Size(128, 16)
        Me.lblVersion.TabIndex = 21
        '
        'lnkWebsite
        '
        Me.lnkWebsite.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lnkWebsite.Location = New System.Drawing.Point(480, 280)
        Me.lnkWebsite.Name = "lnkWebsite"
        Me.lnkWebsite.Size = New System.Drawing.Size(104, 16)
        Me.lnkWebsite.TabIndex = 20
        Me.lnkWebsite.TabStop = True
        Me.lnkWebsite.Text = "http://www.albenor.example"
        '
        'btnOpenFolder
        '
        Me.btnOpenFolder.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnOpenFolder.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnOpenFolder.Location = New System.Drawing.Point(368, 289)
        Me.btnOpenFolder.Name = "btnOpenFolder"
        Me.btnOpenFolder.Size = New System.Drawing.Size(80, 24)
        Me.btnOpenFolder.TabIndex = 4
        Me.btnOpenFolder.Text = "&Open Folder"
        Me.ToolTip1.SetToolTip(Me.btnOpenFolder, "Open the folder that contains these files")
        '
        'lblAlbumArtist
        '
        Me.lblAlbumArtist.Location = New System.Drawing.Point(72, 56)
        Me.lblAlbumArtist.Name = "lblAlbumArtist"
        Me.lblAlbumArtist.Size = New System.Drawing.Size(272, 16)
        Me.lblAlbumArtist.TabIndex = 7
        '
        'picNoAlbum
        '
        Me.picNoAlbum.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.picNoAlbum.Image = CType(resources.GetObject("picNoAlbum.Image"), System.Drawing.Image)
        Me.picNoAlbum.Location = New System.Drawing.Point(480, 16)
        Me.picNoAlbum.Name = "picNoAlbum"
        Me.picNoAlbum.Size = New System.Drawing.Size(200, 200)
        Me.picNoAlbum.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.picNoAlbum.TabIndex = 8
        Me.picNoAlbum.TabStop = False
        Me.picNoAlbum.Visible = False
        '
        'lblAlbumNum
        '
        Me.lblAlbumNum.Location = New System.Drawing.Point(336, 28)
        Me.lblAlbumNum.Name = "lblAlbumNum"
        Me.lblAlbumNum.Size = New System.Drawing.Size(136, 16)
        Me.lblAlbumNum.TabIndex = 9
        Me.lblAlbumNum.Text = "Reading Albums"
        '
        'btnPrevious
        '
        Me.btnPrevious.Enabled = False
        Me.btnPrevious.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnPrevious.Location = New System.Drawing.Point(284, 24)
        Me.btnPrevious.Name = "btnPrevious"
        Me.btnPrevious.Size = New System.Drawing.Size(24, 21)
        Me.btnPrevious.TabIndex = 3
        Me.btnPrevious.Text = "&<"
        '
        'btnRefresh
        '
        Me.btnRefresh.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnRefresh.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnRefresh.Location = New System.Drawing.Point(280, 289)
        Me.btnRefresh.Name = "btnRefresh"
        Me.btnRefresh.Size = New System.Drawing.Size(80, 24)
        Me.btnRefresh.TabIndex = 10
        Me.btnRefresh.Text = "&Refresh List"
        Me.ToolTip1.SetToolTip(Me.btnRefresh, "Refreshes the tracklist")
        '
        'btnNextAlbum
        '
        Me.btnNextAlbum.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnNextAlbum.Location = New System.Drawing.Point(312, 24)
        Me.btnNextAlbum.Name = "btnNextAlbum"
        Me.btnNextAlbum.Size = New System.Drawing.Size(24, 21)
        Me.btnNextAlbum.TabIndex = 11
        Me.btnNextAlbum.Text = "&>"
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(8, 8)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(48, 16)
        Me.Label1.TabIndex = 12
        Me.Label1.Text = "&Album:"
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(8, 56)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(72, 16)
        Me.Label2.TabIndex = 13
        Me.Label2.Text = "Album Artist:"
        '
        'lblTrackInfo
        '
        Me.lblTrackInfo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblTrackInfo.Location = New System.Drawing.Point(8, 289)
        Me.lblTrackInfo.Name = "lblTrackInfo"
        Me.lblTrackInfo.Size = New System.Drawing.Size(160, 16)
        Me.lblTrackInfo.TabIndex = 14
        '
        'MainMenu1
        '
        Me.MainMenu1.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItem1, Me.MenuItem5, Me.mnuAbout})
        '
        'MenuItem1
        '
        Me.MenuItem1.Index = 0
        Me.MenuItem1.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuFileCheckNow, Me.MenuItem3, Me.mnuFileQuit})
        Me.MenuItem1.Text = "&File"
        '
        'mnuFileCheckNow
        '
        Me.mnuFileCheckNow.Index = 0
        Me.mnuFileCheckNow.Shortcut = System.Windows.Forms.Shortcut.F10
        Me.mnuFileCheckNow.Text = "C&heck Now"
        '
        'MenuItem3
        '
        Me.MenuItem3.Index = 1
        Me.MenuItem3.Text = "-"
        '
        'mnuFileQuit
        '
        Me.mnuFileQuit.Index = 2
        Me.mnuFileQuit.Text = "&Quit"
        '
        'MenuItem5
        '
        Me.MenuItem5.Index = 1
        Me.MenuItem5.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuToolsOptions})
        Me.MenuItem5.Text = "&Tools"
        '
        'mnuToolsOptions
        '
        Me.mnuToolsOptions.Index = 0
        Me.mnuToolsOptions.Text = "&Options..."
        '
        'mnuAbout
        '
        Me.mnuAbout.Index = 2
        Me.mnuAbout.Text = "A&bout"
        '
        'WMP
        '
        Me.WMP.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.WMP.Enabled = True
        Me.WMP.Location = New System.Drawing.Point(480, 224)
        Me.WMP.Name = "WMP"
        Me.WMP.OcxState = CType(resources.GetObject("WMP.OcxState"), System.Windows.Forms.AxHost.State)
        Me.WMP.Size = New System.Drawing.Size(200, 44)
        Me.WMP.TabIndex = 20
        '
        'frmMain
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(704, 426)
        Me.Controls.Add(Me.WMP)
        Me.Controls.Add(Me.lblTrackInfo)
        Me.Controls.Add(Me.lblAlbumArtist)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.btnNextAlbum)
        Me.Controls.Add(Me.btnRefresh)
        Me.Controls.Add(Me.groupInfo)
        Me.Controls.Add(Me.cmbAlbums)
        Me.Controls.Add(Me.lstTracks)
        Me.Controls.Add(Me.picAlbum)
        Me.Controls.Add(Me.lblAlbumNum)
        Me.Controls.Add(Me.picNoAlbum)
        Me.Controls.Add(Me.btnPrevious)
        Me.Controls.Add(Me.btnOpenFolder)
        Me.Controls.Add(Me.btnDonate)
        Me.Controls.Add(Me.lblVersion)
        Me.Controls.Add(Me.lnkWebsite)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Menu = Me.MainMenu1
        Me.Name = "frmMain"
        Me.Text = "AV Soft Album Art Checker (WMP/MCE)"
        Me.groupInfo.ResumeLayout(False)
        CType(Me.WMP, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
