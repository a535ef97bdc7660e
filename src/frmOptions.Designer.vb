Partial Class frmOptions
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

    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents chkMissingAlbumArtist As System.Windows.Forms.CheckBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents chkMissingAlbumArt As System.Windows.Forms.CheckBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents chkGenericAlbumArt As System.Windows.Forms.CheckBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtGenericFileSize As System.Windows.Forms.TextBox
    Friend WithEvents lblGenericFileSize As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents chkCorrectLocation As System.Windows.Forms.CheckBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents chkFalseAlbumArtist As System.Windows.Forms.CheckBox
    Friend WithEvents txtLocation As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents chkTrackNumbers As System.Windows.Forms.CheckBox
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents btnbrowseFolder As System.Windows.Forms.Button
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents chkUseBuiltinBrowser As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents txtIEName1 As System.Windows.Forms.TextBox
    Friend WithEvents txtIEURL1 As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents txtIEURL2 As System.Windows.Forms.TextBox
    Friend WithEvents txtIEName2 As System.Windows.Forms.TextBox
    Friend WithEvents txtIEURL5 As System.Windows.Forms.TextBox
    Friend WithEvents txtIEName5 As System.Windows.Forms.TextBox
    Friend WithEvents txtIEURL3 As System.Windows.Forms.TextBox
    Friend WithEvents txtIEName3 As System.Windows.Forms.TextBox
    Friend WithEvents txtIEURL4 As System.Windows.Forms.TextBox
    Friend WithEvents txtIEName4 As System.Windows.Forms.TextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmOptions))
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.btnbrowseFolder = New System.Windows.Forms.Button
        Me.Label8 = New System.Windows.Forms.Label
        Me.chkTrackNumbers = New System.Windows.Forms.CheckBox
        Me.txtLocation = New System.Windows.Forms.TextBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.chkFalseAlbumArtist = New System.Windows.Forms.CheckBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.chkCorrectLocation = New System.Windows.Forms.CheckBox
        Me.lblGenericFileSize = New System.Windows.Forms.Label
        Me.txtGenericFileSize = New System.Windows.Forms.TextBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.chkGenericAlbumArt = New System.Windows.Forms.CheckBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.chkMissingAlbumArt = New System.Windows.Forms.CheckBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.chkMissingAlbumArtist = New System.Windows.Forms.CheckBox
        Me.btnOK = New System.Windows.Forms.Button
        Me.btnCancel = New System.Windows.Forms.Button
        Me.TabControl1 = New System.Windows.Forms.TabControl
        Me.TabPage1 = New System.Windows.Forms.TabPage
        Me.TabPage2 = New System.Windows.Forms.TabPage
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.chkUseBuiltinBrowser = New System.Windows.Forms.CheckBox
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.txtIEName1 = New System.Windows.Forms.TextBox
        Me.txtIEURL1 = New System.Windows.Forms.TextBox
        Me.Label10 = New System.Windows.Forms.Label
        Me.txtIEURL2 = New System.Windows.Forms.TextBox
        Me.txtIEName2 = New System.Windows.Forms.TextBox
        Me.txtIEURL5 = New System.Windows.Forms.TextBox
        Me.txtIEName5 = New System.Windows.Forms.TextBox
        Me.txtIEURL3 = New System.Windows.Forms.TextBox
        Me.txtIEName3 = New System.Windows.Forms.TextBox
        Me.txtIEURL4 = New System.Windows.Forms.TextBox
        Me.txtIEName4 = New System.Windows.Forms.TextBox
        Me.Label11 = New System.Windows.Forms.Label
        Me.GroupBox1.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.btnbrowseFolder)
        Me.GroupBox1.Controls.Add(Me.Label8)
        Me.GroupBox1.Controls.Add(Me.chkTrackNumbers)
        Me.GroupBox1.Controls.Add(Me.txtLocation)
        Me.GroupBox1.Controls.Add(Me.Label9)
        Me.GroupBox1.Controls.Add(Me.Label7)
        Me.GroupBox1.Controls.Add(Me.chkFalseAlbumArtist)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.chkCorrectLocation)
        Me.GroupBox1.Controls.Add(Me.lblGenericFileSize)
        Me.GroupBox1.Controls.Add(Me.txtGenericFileSize)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.chkGenericAlbumArt)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.chkMissingAlbumArt)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.chkMissingAlbumArtist)
        Me.GroupBox1.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.GroupBox1.Location = New System.Drawing.Point(8, 8)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(632, 272)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Check for these problems only"
        '
        'btnbrowseFolder
        '
        Me.btnbrowseFolder.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnbrowseFolder.Location = New System.Drawing.Point(592, 240)
        Me.btnbrowseFolder.Name = "btnbrowseFolder"
        Me.btnbrowseFolder.Size = New System.Drawing.Size(24, 20)
        Me.btnbrowseFolder.TabIndex = 30
        Me.btnbrowseFolder.Text = "..."
        Me.btnbrowseFolder.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label8
        '
        Me.Label8.Location = New System.Drawing.Point(144, 168)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(480, 32)
        Me.Label8.TabIndex = 18
        Me.Label8.Text = "Checks for missing track number, or track numbers that contain 0, or unsequential" & _
        " track numbers."
        '
        'chkTrackNumbers
        '
        Me.chkTrackNumbers.CheckAlign = System.Drawing.ContentAlignment.TopLeft
        Me.chkTrackNumbers.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.chkTrackNumbers.Location = New System.Drawing.Point(8, 168)
        Me.chkTrackNumbers.Name = "chkTrackNumbers"
        Me.chkTrackNumbers.Size = New System.Drawing.Size(136, 40)
        Me.chkTrackNumbers.TabIndex = 17
        Me.chkTrackNumbers.Text = "Incorrect Track Numbering"
        Me.chkTrackNumbers.TextAlign = System.Drawing.ContentAlignment.TopLeft
        '
        'txtLocation
        '
        Me.txtLocation.Location = New System.Drawing.Point(232, 240)
        Me.txtLocation.Name = "txtLocation"
        Me.txtLocation.Size = New System.Drawing.Size(360, 20)
        Me.txtLocation.TabIndex = 16
        Me.txtLocation.Text = ""
        '
        'Label9
        '
        Me.Label9.Location = New System.Drawing.Point(144, 240)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(88, 16)
        Me.Label9.TabIndex = 15
        Me.Label9.Text = "Music Location:"
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(144, 56)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(480, 32)
        Me.Label7.TabIndex = 14
        Me.Label7.Text = "If an album contains tracks from more than one artist and its album artist is not" & _
        " set to ""Various Artists"" this option will give you the possibility to fix this."
        '
        'chkFalseAlbumArtist
        '
        Me.chkFalseAlbumArtist.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.chkFalseAlbumArtist.Location = New System.Drawing.Point(8, 56)
        Me.chkFalseAlbumArtist.Name = "chkFalseAlbumArtist"
        Me.chkFalseAlbumArtist.Size = New System.Drawing.Size(136, 16)
        Me.chkFalseAlbumArtist.TabIndex = 13
        Me.chkFalseAlbumArtist.Text = "Incorrect Album Artist"
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(144, 200)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(480, 40)
        Me.Label6.TabIndex = 12
        Me.Label6.Text = "Checks the folder where a tracks resides. It is not the same folder as the rest " & _
        "of the album, the files can be moved to the right location. Fill in the root loc" & _
        "ation of your music files where items should be moved to."
        '
        'chkCorrectLocation
        '
        Me.chkCorrectLocation.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.chkCorrectLocation.Location = New System.Drawing.Point(8, 208)
        Me.chkCorrectLocation.Name = "chkCorrectLocation"
        Me.chkCorrectLocation.Size = New System.Drawing.Size(136, 16)
        Me.chkCorrectLocation.TabIndex = 11
        Me.chkCorrectLocation.Text = "Correct Locations"
        '
        'lblGenericFileSize
        '
        Me.lblGenericFileSize.Location = New System.Drawing.Point(296, 144)
        Me.lblGenericFileSize.Name = "lblGenericFileSize"
        Me.lblGenericFileSize.Size = New System.Drawing.Size(320, 16)
        Me.lblGenericFileSize.TabIndex = 10
        Me.lblGenericFileSize.Text = "19460 is the filesize for Generic Art"
        '
        'txtGenericFileSize
        '
        Me.txtGenericFileSize.Location = New System.Drawing.Point(200, 144)
        Me.txtGenericFileSize.Name = "txtGenericFileSize"
        Me.txtGenericFileSize.Size = New System.Drawing.Size(88, 20)
        Me.txtGenericFileSize.TabIndex = 9
        Me.txtGenericFileSize.Text = ""
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(144, 144)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(56, 16)
        Me.Label5.TabIndex = 8
        Me.Label5.Text = "File size:"
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(144, 120)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(480, 16)
        Me.Label4.TabIndex = 7
        Me.Label4.Text = "Check for generic album art (the musical note) by looking at the filesize of the" & _
        " album art."
        '
        'chkGenericAlbumArt
        '
        Me.chkGenericAlbumArt.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.chkGenericAlbumArt.Location = New System.Drawing.Point(8, 120)
        Me.chkGenericAlbumArt.Name = "chkGenericAlbumArt"
        Me.chkGenericAlbumArt.Size = New System.Drawing.Size(136, 16)
        Me.chkGenericAlbumArt.TabIndex = 6
        Me.chkGenericAlbumArt.Text = "Generic Album Art"
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(144, 88)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(480, 32)
        Me.Label3.TabIndex = 5
        Me.Label3.Text = "Check for the existance of a folder.jpg in the album's folder (Art Fixer will allo" & _
        "w you to look up an image and it will copy this image to the correct location wi" & _
        "th the appropriate filenames)."
        '
        'chkMissingAlbumArt
        '
        Me.chkMissingAlbumArt.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.chkMissingAlbumArt.Location = New System.Drawing.Point(8, 88)
        Me.chkMissingAlbumArt.Name = "chkMissingAlbumArt"
        Me.chkMissingAlbumArt.Size = New System.Drawing.Size(136, 16)
        Me.chkMissingAlbumArt.TabIndex = 4
        Me.chkMissingAlbumArt.Text = "No Album Art"
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(144, 24)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(480, 32)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "If an album does not contain an album artist, Art Fixer will allow you to enter a" & _
        " new one. This is important for the WMP 'Find Album' function to work."
        '
        'chkMissingAlbumArtist
        '
        Me.chkMissingAlbumArtist.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.chkMissingAlbumArtist.Location = New System.Drawing.Point(8, 24)
        Me.chkMissingAlbumArtist.Name = "chkMissingAlbumArtist"
        Me.chkMissingAlbumArtist.Size = New System.Drawing.Size(136, 16)
        Me.chkMissingAlbumArtist.TabIndex = 0
        Me.chkMissingAlbumArtist.Text = "Missing Album Artist"
        '
        'btnOK
        '
        Me.btnOK.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.btnOK.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnOK.Location = New System.Drawing.Point(480, 328)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(88, 23)
        Me.btnOK.TabIndex = 19
        Me.btnOK.Text = "OK"
        '
        'btnCancel
        '
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnCancel.Location = New System.Drawing.Point(576, 328)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(88, 23)
        Me.btnCancel.TabIndex = 20
        Me.btnCancel.Text = "Cancel"
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Location = New System.Drawing.Point(8, 8)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(656, 312)
        Me.TabControl1.TabIndex = 22
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.GroupBox1)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Size = New System.Drawing.Size(648, 286)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Tag Checks"
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.GroupBox3)
        Me.TabPage2.Controls.Add(Me.GroupBox2)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Size = New System.Drawing.Size(648, 286)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Internet Options"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.Label2)
        Me.GroupBox2.Controls.Add(Me.chkUseBuiltinBrowser)
        Me.GroupBox2.Location = New System.Drawing.Point(8, 8)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(632, 56)
        Me.GroupBox2.TabIndex = 22
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Browser"
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(144, 24)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(480, 16)
        Me.Label2.TabIndex = 13
        Me.Label2.Text = "Uncheck if you want to use your preferred browser (Firefox or Opera users may wan" & _
        "t this)."
        '
        'chkUseBuiltinBrowser
        '
        Me.chkUseBuiltinBrowser.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.chkUseBuiltinBrowser.Location = New System.Drawing.Point(8, 24)
        Me.chkUseBuiltinBrowser.Name = "chkUseBuiltinBrowser"
        Me.chkUseBuiltinBrowser.Size = New System.Drawing.Size(136, 16)
        Me.chkUseBuiltinBrowser.TabIndex = 12
        Me.chkUseBuiltinBrowser.Text = "Use built-in Browser"
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.Label11)
        Me.GroupBox3.Controls.Add(Me.txtIEURL4)
        Me.GroupBox3.Controls.Add(Me.txtIEName4)
        Me.GroupBox3.Controls.Add(Me.txtIEURL3)
        Me.GroupBox3.Controls.Add(Me.txtIEName3)
        Me.GroupBox3.Controls.Add(Me.txtIEURL5)
        Me.GroupBox3.Controls.Add(Me.txtIEName5)
        Me.GroupBox3.Controls.Add(Me.txtIEURL2)
        Me.GroupBox3.Controls.Add(Me.txtIEName2)
        Me.GroupBox3.Controls.Add(Me.Label10)
        Me.GroupBox3.Controls.Add(Me.txtIEURL1)
        Me.GroupBox3.Controls.Add(Me.txtIEName1)
        Me.GroupBox3.Location = New System.Drawing.Point(8, 72)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(632, 208)
        Me.GroupBox3.TabIndex = 23
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Album Art Sites"
        '
        'txtIEName1
        '
        Me.txtIEName1.Location = New System.Drawing.Point(8, 56)
        Me.txtIEName1.Name = "txtIEName1"
        Me.txtIEName1.TabIndex = 0
        Me.txtIEName1.Text = "Google"
        '
        'txtIEURL1
        '
        Me.txtIEURL1.Location = New System.Drawing.Point(120, 56)
        Me.txtIEURL1.Name = "txtIEURL1"
        Me.txtIEURL1.Size = New System.Drawing.Size(504, 20)
        Me.txtIEURL1.TabIndex = 1
        Me.txtIEURL1.Text = ""
        '
        'Label10
        '
        Me.Label10.Location = New System.Drawing.Point(16, 16)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(608, 32)
        Me.Label10.TabIndex = 2
        Me.Label10.Text = "You can use other sites to search album art as well. Just give a name to the site" & _
        " in the first column and enter the search URL into the second column."
        '
        'txtIEURL2
        '
        Me.txtIEURL2.Location = New System.Drawing.Point(120, 80)
        Me.txtIEURL2.Name = "txtIEURL2"
        Me.txtIEURL2.Size = New System.Drawing.Size(504, 20)
        Me.txtIEURL2.TabIndex = 4
        Me.txtIEURL2.Text = ""
        '
        'txtIEName2
        '
        Me.txtIEName2.Location = New System.Drawing.Point(8, 80)
        Me.txtIEName2.Name = "txtIEName2"
        Me.txtIEName2.TabIndex = 3
        Me.txtIEName2.Text = "Google"
        '
        'txtIEURL5
        '
        Me.txtIEURL5.Location = New System.Drawing.Point(120, 152)
        Me.txtIEURL5.Name = "txtIEURL5"
        Me.txtIEURL5.Size = New System.Drawing.Size(504, 20)
        Me.txtIEURL5.TabIndex = 6
        Me.txtIEURL5.Text = ""
        '
        'txtIEName5
        '
        Me.txtIEName5.Location = New System.Drawing.Point(8, 152)
        Me.txtIEName5.Name = "txtIEName5"
        Me.txtIEName5.TabIndex = 5
        Me.txtIEName5.Text = "Google"
        '
        'txtIEURL3
        '
        Me.txtIEURL3.Location = New System.Drawing.Point(120, 104)
        Me.txtIEURL3.Name = "txtIEURL3"
        Me.txtIEURL3.Size = New System.Drawing.Size(504, 20)
        Me.txtIEURL3.TabIndex = 8
        Me.txtIEURL3.Text = ""
        '
        'txtIEName3
        '
        Me.txtIEName3.Location = New System.Drawing.Point(8, 104)
        Me.txtIEName3.Name = "txtIEName3"
        Me.txtIEName3.TabIndex = 7
        Me.txtIEName3.Text = "Google"
        '
        'txtIEURL4
        '
        Me.txtIEURL4.Location = New System.Drawing.Point(120, 128)
        Me.txtIEURL4.Name = "txtIEURL4"
        Me.txtIEURL4.Size = New System.Drawing.Size(504, 20)
        Me.txtIEURL4.TabIndex = 10
        Me.txtIEURL4.Text = ""
        '
        'txtIEName4
        '
        Me.txtIEName4.Location = New System.Drawing.Point(8, 128)
        Me.txtIEName4.Name = "txtIEName4"
        Me.txtIEName4.TabIndex = 9
        Me.txtIEName4.Text = "Google"
        '
        'Label11
        '
        Me.Label11.Location = New System.Drawing.Point(296, 176)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(328, 16)
        Me.Label11.TabIndex = 11
        Me.Label11.Text = "(use %SEARCHTEXT% as a placeholder for the tag information)"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'frmOptions
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(666, 357)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnOK)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmOptions"
        Me.ShowInTaskbar = False
        Me.Text = "Options"
        Me.GroupBox1.ResumeLayout(False)
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage2.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox3.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
