Partial Public Class frmAlbumArt
    Inherits System.Windows.Forms.Form

    Friend WithEvents picAlbum As System.Windows.Forms.PictureBox
    Friend WithEvents txtAlbum As System.Windows.Forms.TextBox
    Friend WithEvents IE As AxSHDocVw.AxWebBrowser
    Friend WithEvents chkFixLocation As System.Windows.Forms.CheckBox
    Friend WithEvents lblProblems As System.Windows.Forms.Label
    Friend WithEvents btnBrowse As System.Windows.Forms.Button
    Friend WithEvents txtAlbumArtist As System.Windows.Forms.TextBox
    Friend WithEvents chkChangeAlbumArt As System.Windows.Forms.CheckBox
    Friend WithEvents chkFixAlbumArtist As System.Windows.Forms.CheckBox
    Friend WithEvents chkFixAlbumTitle As System.Windows.Forms.CheckBox
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents txtLocation As System.Windows.Forms.TextBox
    Friend WithEvents btnSameAlbumArt As System.Windows.Forms.Button
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents chkNewGUID As System.Windows.Forms.CheckBox
    Friend WithEvents chkFixTrackNums As System.Windows.Forms.CheckBox
    Friend WithEvents btnbrowseFolder As System.Windows.Forms.Button
    Friend WithEvents cmbIESearches As System.Windows.Forms.ComboBox
    Friend WithEvents btnSearchIE As System.Windows.Forms.Button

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
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmAlbumArt))
        Me.picAlbum = New System.Windows.Forms.PictureBox
        Me.btnBrowse = New System.Windows.Forms.Button
        Me.txtAlbum = New System.Windows.Forms.TextBox
        Me.IE = New AxSHDocVw.AxWebBrowser
        Me.lblProblems = New System.Windows.Forms.Label
        Me.txtAlbumArtist = New System.Windows.Forms.TextBox
        Me.chkChangeAlbumArt = New System.Windows.Forms.CheckBox
        Me.chkFixAlbumArtist = New System.Windows.Forms.CheckBox
        Me.chkFixAlbumTitle = New System.Windows.Forms.CheckBox
        Me.chkFixLocation = New System.Windows.Forms.CheckBox
        Me.btnOK = New System.Windows.Forms.Button
        Me.btnCancel = New System.Windows.Forms.Button
        Me.txtLocation = New System.Windows.Forms.TextBox
        Me.btnSameAlbumArt = New System.Windows.Forms.Button
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.chkNewGUID = New System.Windows.Forms.CheckBox
        Me.chkFixTrackNums = New System.Windows.Forms.CheckBox
        Me.btnbrowseFolder = New System.Windows.Forms.Button
        Me.cmbIESearches = New System.Windows.Forms.ComboBox
        Me.btnSearchIE = New System.Windows.Forms.Button
        CType(Me.IE, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'picAlbum
        '
        Me.picAlbum.Location = New System.Drawing.Point(416, 8)
        Me.picAlbum.Name = "picAlbum"
        Me.picAlbum.Size = New System.Drawing.Size(160, 160)
        Me.picAlbum.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.picAlbum.TabIndex = 8
        Me.picAlbum.TabStop = False
        '
        'btnBrowse
        '
        Me.btnBrowse.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnBrowse.Location = New System.Drawing.Point(128, 88)
        Me.btnBrowse.Name = "btnBrowse"
        Me.btnBrowse.Size = New System.Drawing.Size(112, 24)
        Me.btnBrowse.TabIndex = 26
        Me.btnBrowse.Text = "&Browse..."
        Me.ToolTip1.SetToolTip(Me.btnBrowse, "Browse your harddisk for Album Art. The file should be JPG and the ideal size sho" & _
                "uld be 200 by 200 pixels.")
        '
        'txtAlbum
        '
        Me.txtAlbum.Location = New System.Drawing.Point(128, 8)
        Me.txtAlbum.Name = "txtAlbum"
        Me.txtAlbum.Size = New System.Drawing.Size(248, 20)
        Me.txtAlbum.TabIndex = 19
        Me.txtAlbum.Text = ""
        '
        'IE
        '
        Me.IE.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.IE.Enabled = True
        Me.IE.Location = New System.Drawing.Point(0, 232)
        Me.IE.OcxState = CType(resources.GetObject("IE.OcxState"), System.Windows.Forms.AxHost.State)
        Me.IE.Size = New System.Drawing.Size(600, 283)
        Me.IE.TabIndex = 13
        Me.ToolTip1.SetToolTip(Me.IE, "Browse the internet for your album art. If you have found the correct album art i" & _
                "mage, right-click that image and save it to your desktop or my pictures folder.")
        '
        'lblProblems
        '
        Me.lblProblems.Location = New System.Drawing.Point(0, 216)
        Me.lblProblems.Name = "lblProblems"
        Me.lblProblems.Size = New System.Drawing.Size(648, 16)
        Me.lblProblems.TabIndex = 0
        Me.lblProblems.Text = "Right-click the image (preferably 200 by 200 pixels and of the .JPG filetype) and" & _
            " save it to your desktop"
        '
        'txtAlbumArtist
        '
        Me.txtAlbumArtist.Location = New System.Drawing.Point(128, 32)
        Me.txtAlbumArtist.Name = "txtAlbumArtist"
        Me.txtAlbumArtist.Size = New System.Drawing.Size(248, 20)
        Me.txtAlbumArtist.TabIndex = 21
        Me.txtAlbumArtist.Text = ""
        Me.ToolTip1.SetToolTip(Me.txtAlbumArtist, "Changing the album artist makes sure that WMP and MCE will find track information" & _
                " for this CD. You should also check the 'Fix Locations' checkbox, since changing" & _
                " the album artist will lead to a change by WMP of these locations.")
        '
        'chkChangeAlbumArt
        '
        Me.chkChangeAlbumArt.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.chkChangeAlbumArt.Location = New System.Drawing.Point(16, 56)
        Me.chkChangeAlbumArt.Name = "chkChangeAlbumArt"
        Me.chkChangeAlbumArt.Size = New System.Drawing.Size(96, 16)
        Me.chkChangeAlbumArt.TabIndex = 23
        Me.chkChangeAlbumArt.Text = "Fix Albu&m Art"
        '
        'chkFixAlbumArtist
        '
        Me.chkFixAlbumArtist.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.chkFixAlbumArtist.Location = New System.Drawing.Point(16, 32)
        Me.chkFixAlbumArtist.Name = "chkFixAlbumArtist"
        Me.chkFixAlbumArtist.Size = New System.Drawing.Size(112, 16)
        Me.chkFixAlbumArtist.TabIndex = 20
        Me.chkFixAlbumArtist.Text = "Fix Album &Artist:"
        '
        'chkFixAlbumTitle
        '
        Me.chkFixAlbumTitle.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.chkFixAlbumTitle.Location = New System.Drawing.Point(16, 8)
        Me.chkFixAlbumTitle.Name = "chkFixAlbumTitle"
        Me.chkFixAlbumTitle.Size = New System.Drawing.Size(104, 16)
        Me.chkFixAlbumTitle.TabIndex = 18
        Me.chkFixAlbumTitle.Text = "Fix Album &Title:"
        '
        'chkFixLocation
        '
        Me.chkFixLocation.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.chkFixLocation.Location = New System.Drawing.Point(16, 120)
        Me.chkFixLocation.Name = "chkFixLocation"
        Me.chkFixLocation.Size = New System.Drawing.Size(104, 16)
        Me.chkFixLocation.TabIndex = 28
        Me.chkFixLocation.Text = "Fix &Locations to:"
        '
        'btnOK
        '
        Me.btnOK.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnOK.Location = New System.Drawing.Point(416, 184)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(80, 24)
        Me.btnOK.TabIndex = 33
        Me.btnOK.Text = "&OK"
        Me.ToolTip1.SetToolTip(Me.btnOK, "Commit the changes")
        '
        'btnCancel
        '
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnCancel.Location = New System.Drawing.Point(504, 184)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(80, 24)
        Me.btnCancel.TabIndex = 34
        Me.btnCancel.Text = "Cancel"
        '
        'txtLocation
        '
        Me.txtLocation.Location = New System.Drawing.Point(128, 120)
        Me.txtLocation.Name = "txtLocation"
        Me.txtLocation.Size = New System.Drawing.Size(224, 20)
        Me.txtLocation.TabIndex = 29
        Me.txtLocation.Text = ""
        Me.ToolTip1.SetToolTip(Me.txtLocation, "This is the main location for your music files. Your files will be moved (if sele" & _
                "cted) to this folder. In this folder a subfolder with the artist name will be cr" & _
                "eated. In that folder a subfolder with the album name is created. In that last f" & _
                "older your files will be moved.")
        '
        'btnSameAlbumArt
        '
        Me.btnSameAlbumArt.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnSameAlbumArt.Location = New System.Drawing.Point(248, 88)
        Me.btnSameAlbumArt.Name = "btnSameAlbumArt"
        Me.btnSameAlbumArt.Size = New System.Drawing.Size(112, 24)
        Me.btnSameAlbumArt.TabIndex = 27
        Me.btnSameAlbumArt.Text = "Same &Art"
        Me.ToolTip1.SetToolTip(Me.btnSameAlbumArt, "Click this button to use the same album art that you used previously. Ideal for C" & _
                "D collections with more CDs")
        '
        'chkNewGUID
        '
        Me.chkNewGUID.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.chkNewGUID.Location = New System.Drawing.Point(16, 144)
        Me.chkNewGUID.Name = "chkNewGUID"
        Me.chkNewGUID.Size = New System.Drawing.Size(360, 32)
        Me.chkNewGUID.TabIndex = 31
        Me.chkNewGUID.Text = "Set &RequestState to 'Found' so that WMP will not automatically retrieve informati" & _
            "on again (and thereby resetting your album art again)."
        Me.ToolTip1.SetToolTip(Me.chkNewGUID, "Use if WMP or MCE persistently change this album to something it isn't.")
        '
        'chkFixTrackNums
        '
        Me.chkFixTrackNums.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.chkFixTrackNums.Location = New System.Drawing.Point(16, 176)
        Me.chkFixTrackNums.Name = "chkFixTrackNums"
        Me.chkFixTrackNums.Size = New System.Drawing.Size(368, 32)
        Me.chkFixTrackNums.TabIndex = 32
        Me.chkFixTrackNums.Text = "Fix Track &Numbers (track numbers will be updated according to its location in the" & _
            " tracklist)"
        Me.ToolTip1.SetToolTip(Me.chkFixTrackNums, "If checked the track numbers (i.e. 1, 2, 3, etc. will be fixed according to the la" & _
                "yout in the tracklist as shown in the main screen.")
        '
        'btnbrowseFolder
        '
        Me.btnbrowseFolder.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnbrowseFolder.Location = New System.Drawing.Point(352, 120)
        Me.btnbrowseFolder.Name = "btnbrowseFolder"
        Me.btnbrowseFolder.Size = New System.Drawing.Size(24, 20)
        Me.btnbrowseFolder.TabIndex = 30
        Me.btnbrowseFolder.Text = "..."
        Me.btnbrowseFolder.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ToolTip1.SetToolTip(Me.btnbrowseFolder, "Click this button to use the same album art that you used previously. Ideal for C" & _
                "D collections with more CDs")
        '
        'cmbIESearches
        '
        Me.cmbIESearches.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbIESearches.Location = New System.Drawing.Point(128, 56)
        Me.cmbIESearches.Name = "cmbIESearches"
        Me.cmbIESearches.Size = New System.Drawing.Size(152, 21)
        Me.cmbIESearches.TabIndex = 35
        '
        'btnSearchIE
        '
        Me.btnSearchIE.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnSearchIE.Location = New System.Drawing.Point(288, 56)
        Me.btnSearchIE.Name = "btnSearchIE"
        Me.btnSearchIE.Size = New System.Drawing.Size(72, 24)
        Me.btnSearchIE.TabIndex = 36
        Me.btnSearchIE.Text = "Search"
        '
        'frmAlbumArt
        '
        Me.AcceptButton = Me.btnOK
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.CancelButton = Me.btnCancel
        Me.ClientSize = New System.Drawing.Size(600, 515)
        Me.Controls.Add(Me.btnSearchIE)
        Me.Controls.Add(Me.cmbIESearches)
        Me.Controls.Add(Me.btnbrowseFolder)
        Me.Controls.Add(Me.IE)
        Me.Controls.Add(Me.chkFixTrackNums)
        Me.Controls.Add(Me.chkNewGUID)
        Me.Controls.Add(Me.btnSameAlbumArt)
        Me.Controls.Add(Me.txtLocation)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.chkFixLocation)
        Me.Controls.Add(Me.chkFixAlbumTitle)
        Me.Controls.Add(Me.chkFixAlbumArtist)
        Me.Controls.Add(Me.chkChangeAlbumArt)
        Me.Controls.Add(Me.txtAlbumArtist)
        Me.Controls.Add(Me.txtAlbum)
        Me.Controls.Add(Me.btnBrowse)
        Me.Controls.Add(Me.picAlbum)
        Me.Controls.Add(Me.lblProblems)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MinimizeBox = False
        Me.Name = "frmAlbumArt"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Fix Tags"
        CType(Me.IE, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
