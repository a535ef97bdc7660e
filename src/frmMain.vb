' Main window of a tool that walks the media library album by album, reports tagging and
' file-layout problems, and applies fixes. CheckAlbums fills the album combo box with an "Album
' (Album Artist)" label for each library AlbumID. FindTracks parses such a label back into a
' query, lists the tracks, and sets the shared problem flags and current-album fields that
' CheckNext, FixAlbum and CopyAlbumArt read. FixAlbum takes the user's choices from a dialog,
' moves files, rewrites tags and copies art, then starts a one-shot timer whose RefreshInfo
' handler runs FindTracks again. Library queries go through the Player object's collection, while
' playback and FixAlbum's edits go through the WMP control.
Imports Microsoft.Win32
Imports WMPLib
Public Class frmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' A separate, non-visual player created with the form. Its collection serves the queries in
    ''' CheckAlbums and FindTracks and the deletions in mnuTrackListDelete.
    ''' </summary>
    Public Player As WMPLib.WindowsMediaPlayer = New WMPLib.WindowsMediaPlayerClass
    Public MC As IWMPMediaCollection = Player.mediaCollection

    Private Sub frmMain_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Application.DoEvents()
        PrepareListView()
        Application.DoEvents()
        lblVersion.Text = "Version " & Application.ProductVersion
        lblProblems.Text = "Please wait while your albums are retrieved from your library..."
        ' The DoEvents calls around Show let pending paint messages run, so the window and its
        ' wait message appear before the long CheckAlbums scan holds the thread.
        Me.Show()
        Application.DoEvents()
        Application.DoEvents()
        Application.DoEvents()
        CheckAlbums()
        Application.DoEvents()
        Try

            ' With an empty combo box, setting index 0 throws. That lands in the Catch below,
            ' which disables every control that needs an album; this is how an empty library is
            ' reported.
            cmbAlbums.SelectedIndex = 0
            FindTracks(cmbAlbums.SelectedItem)

        Catch ex As Exception
            lblProblems.Text = "No albums were found. Please start Windows Media Player and hit F3 to search your hard disks."
            btnNext.Enabled = False
            btnFix.Enabled = False
            btnNextAlbum.Enabled = False
            mnuFileCheckNow.Enabled = False
            lblAlbumNum.Text = "No Albums Found"
            Return
        End Try
        ' Enter now triggers Next. CheckNext and FindTracks switch the default button to Fix when
        ' a problem is found.
        AcceptButton = btnNext
        lblProblems.Text = "Click 'Check Albums' to find problematic album entries."
        lblProblems.ForeColor = Color.Green

        ' The handler runs once per fix, because FixAlbum enables the timer and RefreshInfo
        ' disables it before re-reading.
        AddHandler tRefreshInfo.Elapsed, AddressOf RefreshInfo
        ' The re-read after a fix runs on this form's thread, where its controls may be touched.
        tRefreshInfo.SynchronizingObject = Me
        Try
            ' Loads the album FindTracks just identified into the embedded player, so that
            ' double-clicking a row can play it. A failure here is only shown.
            WMP.currentPlaylist.clear()
            WMP.currentPlaylist = WMP.mediaCollection.getByAttribute("AlbumID", currentAlbumID)
        Catch exj As Exception
            MsgBox(exj.Message)
        End Try
    End Sub

    ''' <summary>
    ''' A half-second timer, started only by FixAlbum and stopped by RefreshInfo, so each completed
    ''' fix leads to one re-read of the album 500 ms later.
    ''' </summary>
    Dim tRefreshInfo As New System.Timers.Timer(500)
    Sub ToolTipFill()
        Dim sTT As String
        sTT = "No Album Art" & vbCrLf
        sTT = sTT & "Click fix to find the right album art and Art Fixer will copy the files to the right location."
        sTT = sTT & "It is also important that all files are residing in the same folder, since" & vbCrLf

    End Sub

    Private Sub PrepareListView()
        ' Clear removes the columns as well as the rows, so calling this again does not duplicate
        ' them. The columns must stay in the order in which MakeLvItem adds its sub-items: Track,
        ' Title, Time, Artist, Album, Location.
        lstTracks.Clear()

        Dim col As New ColumnHeader
        col.Text = "Track"
        col.Width = 40
        lstTracks.Columns.Add(col)
        col = New ColumnHeader
        col.Text = "Title"
        col.Width = 150
        lstTracks.Columns.Add(col)
        col = New ColumnHeader
        col.Text = "Time"
        col.Width = 40
        lstTracks.Columns.Add(col)
        col = New ColumnHeader
        col.Text = "Artist"
        col.Width = 100
        lstTracks.Columns.Add(col)
        col = New ColumnHeader
        col.Text = "Album"
        col.Width = 100
        lstTracks.Columns.Add(col)
        col = New ColumnHeader
        col.Text = "Location"
        col.Width = 200
        lstTracks.Columns.Add(col)
    End Sub

    Private Sub mnuFileCheckLibrary_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        CheckNext()
    End Sub

    ''' <summary>
    ''' Scans forward from the selected album, running FindTracks on each, and stops at the first
    ''' one whose problems set bCheck. That album is loaded into the player and Fix becomes the
    ''' default button. If none qualifies, the loop ends on the last album with its results shown.
    ''' The scan includes the current album itself, so callers that want to move on advance the
    ''' selection first, as btnNext_Click does.
    ''' </summary>
    Private Sub CheckNext()
        ' When nothing is selected (index -1), the scan starts from the first album.
        If cmbAlbums.SelectedIndex = -1 Then
            cmbAlbums.SelectedIndex = 0

        End If

        Me.Cursor = Cursors.AppStarting
        Dim i As Integer
        ' Index changes made in code do not raise SelectionChangeCommitted, so FindTracks runs
        ' once per album, from this loop only.
        For i = cmbAlbums.SelectedIndex To cmbAlbums.Items.Count - 1
            lblProblems.Text = "Please wait while your library is being searched for ambiguous albums..."
            lblProblems.ForeColor = Color.Black
            ' DoEvents keeps the window painting during the scan. Callers disable Next so that a
            ' click cannot start a second scan inside this one.
            Application.DoEvents()
            cmbAlbums.SelectedIndex = i
            ' Shows the zero-based index against the last index, for example "4 of 9" for the
            ' fifth of ten albums.
            lblAlbumNum.Text = i & " of " & (cmbAlbums.Items.Count - 1)
            currentAlbum = CType(cmbAlbums.SelectedItem, String)
            FindTracks(currentAlbum)
            If bCheck Then
                Try

                    WMP.currentPlaylist.clear()
                    WMP.currentPlaylist = WMP.mediaCollection.getByAttribute("AlbumID", currentAlbumID)

                Catch ex As Exception
                    MsgBox(ex.Message)
                End Try
                btnFix.Visible = True
                AcceptButton = btnFix
                btnNext.Text = "&Next Album"
                Exit For
            End If

        Next
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Asks the library for every distinct AlbumID among audio items and adds one combo entry for
    ''' each non-empty ID. The entry is labelled "Album (Album Artist)" from the first item with
    ''' that ID, or shows the raw ID when the query returns nothing. FindTracks parses this label
    ''' back, so the format must stay in step with its "(" parsing. BeginUpdate and EndUpdate stop
    ''' the combo from redrawing after each add.
    ''' </summary>
    Private Sub CheckAlbums()
        Dim i As Short
        Dim l As Short
        Dim sAlbumID As String
        Me.Cursor = Cursors.WaitCursor


        cmbAlbums.BeginUpdate()
        Dim s As WMPLib.IWMPStringCollection = MC.getAttributeStringCollection("AlbumID", "audio")
        i = s.count
        progress.Minimum = 0
        ' The bar advances by 10 on every tenth ID, so its value runs ahead of the IDs processed
        ' and is clamped at Maximum. For 25 IDs it steps at l = 0, 10 and 20, giving 10, 20 and
        ' then 25.
        progress.Step = 10
        progress.Maximum = s.count
        progress.Value = 0
        progress.Visible = True
        If i > 0 Then
            For l = 0 To i - 1
                sAlbumID = s.Item(l)
                ' Items with an empty AlbumID get no entry, so the combo can end up shorter than
                ' the ID count.
                If Not sAlbumID = "" Then
                    Dim pl As WMPLib.IWMPPlaylist = MC.getByAttribute("AlbumID", sAlbumID)
                    If pl.count > 0 Then
                        cmbAlbums.Items.Add(pl.Item(0).getItemInfo("Album") & " (" & pl.Item(0).getItemInfo("WM/AlbumArtist") & ")")
                    Else
                        ' An entry without "(" makes FindTracks fall back to a query on the Album
                        ' attribute using this text.
                        cmbAlbums.Items.Add(sAlbumID)
                    End If
                End If

                lblAlbumNum.Text = l + 1 & " of " & i - 1
                If l Mod 10 = 0 Then
                    progress.PerformStep()
                End If
                ' DoEvents after each ID lets the label and the bar repaint during a long scan.
                Application.DoEvents()
            Next
            lblAlbumNum.Text = "Albums: " & cmbAlbums.Items.Count
        Else
            MsgBox("No Albums found!")
        End If
        Me.Cursor = Cursors.Default
        cmbAlbums.EndUpdate()
        progress.Visible = False
    End Sub
    ''' <summary>
    ''' Loads one album into the track list and recomputes every problem flag from scratch, which is
    ''' why all flags and bCheck are reset first. It also sets the shared current-album fields (ID,
    ''' title, album artist, location, GUID) that FixAlbum, CopyAlbumArt and the playlist loaders
    ''' read. Each problem appends a line to lblProblems, but only the problems enabled in Options
    ''' set bCheck. Missing files always set it.
    ''' </summary>
    Public Sub FindTracks(ByVal strAlbumName As String)
        Dim intArtistPos As Integer
        Console.WriteLine(strAlbumName)
        Dim firstArtist As String
        Dim l As Short
        Dim item As ListViewItem
        Dim m1 As WMPLib.IWMPMedia
        Dim curArtist As String
        Dim songCount As Integer
        Dim pl As WMPLib.IWMPPlaylist
        Dim lastArtist As String = ""
        bWrongAlbumArtist = False
        bNoAlbumArtist = False
        bNoAlbumArt = False
        bSuspiciousAlbumArt = False
        bWrongAlbumLocation = False
        bShowStopper = False
        bNoTrackNum = False
        bFalseTrackOrder = False
        lblProblems.Text = ""
        bCheck = False
        ' InStrRev gives the 1-based position of the last "(", which as a 0-based index is the
        ' first character of the artist. For "Songs (Band)" (12 chars) the position is 7. The
        ' artist is Substring(7, 12-7-1) = "Band", which drops the closing ")". The title is
        ' Substring(0, 6), trimmed to "Songs". The AlbumID queried is "SongsBand", so a label
        ' whose AlbumID is not title plus artist yields an empty playlist.
        intArtistPos = InStrRev(strAlbumName, "(")
        If intArtistPos > 0 Then
            Dim sArtist, sTitle As String

            sArtist = strAlbumName.Substring(intArtistPos, strAlbumName.Length - intArtistPos - 1).Trim
            sTitle = strAlbumName.Substring(0, intArtistPos - 1).Trim
            currentAlbumID = sTitle & sArtist
            currentAlbumTitle = sTitle
            pl = MC.getByAttribute("AlbumID", sTitle & sArtist)
        Else
            pl = MC.getByAttribute("Album", strAlbumName)
        End If
        ' Sorting by OriginalIndex makes the rows, and the sequence check below, follow the track
        ' numbers.
        pl.setItemInfo("SortAttribute", "OriginalIndex")
        Dim numTracks As Short
        numTracks = pl.count
        lstTracks.Items.Clear()
        ' When the query returns nothing, no flag is set and the album is reported as OK below,
        ' while the previous cover stays on screen.
        If numTracks > 0 Then
            Dim prevTrack As String
            For l = 0 To numTracks - 1
                m1 = pl.Item(l)


                item = MakeLvItem(m1)
                ' A track whose file is missing is shown in red and always makes the album count
                ' as problematic.
                If Not System.IO.File.Exists(m1.sourceURL) Then
                    bShowStopper = True
                    item.ForeColor = Color.Red
                End If

                lstTracks.Items.Add(item)
                ' The art, album artist and reference folder are read from the first row only,
                ' which is the lowest-numbered track after the sort.
                If l = 0 Then
                    Dim strArt As String
                    strArt = GetAlbumArt(m1.sourceURL, m1.getItemInfo("WM/WMCollectionID"))
                    If Not strArt = "" Then
                        picAlbum.Image = GetBitMap(strArt)
                        picAlbum.Show()
                        Application.DoEvents()
                        Dim artFile As New IO.FileInfo(strArt)
                        ' Art whose byte size exactly equals the generic size set in Options is
                        ' flagged as generic.
                        If artFile.Length = iGenericValue Then
                            bSuspiciousAlbumArt = True
                        End If
                        ' Set only when art was found. For an album without art, currentGUID keeps
                        ' its earlier value.
                        currentGUID = m1.getItemInfo("WM/WMCollectionID")

                    Else
                        bNoAlbumArt = True
                        picAlbum.Image = picNoAlbum.Image
                    End If
                    picAlbum.Tag = m1.getItemInfo("Album")
                End If

                curArtist = m1.getItemInfo("Artist")
                If l = 0 Then
                    firstArtist = curArtist
                    lblAlbumArtist.Text = m1.getItemInfo("WM/AlbumArtist")

                    currentAlbumArtist = lblAlbumArtist.Text

                    ' The first track's folder is the reference. Any later track in a different
                    ' folder, compared case-insensitively, sets bWrongAlbumLocation.
                    currentAlbumLocation = IO.Path.GetDirectoryName(m1.sourceURL)


                    If m1.getItemInfo("WM/AlbumArtist") = "" Then
                        'No Album Artist
                        bNoAlbumArtist = True

                    End If


                End If
                ' A track whose artist differs, case-insensitively, from the first track's artist
                ' flags a wrong album artist unless the album artist is already "Various Artists".
                ' "Original Soundtrack" is accepted as it is. In every other case, "Various
                ' Artists" becomes the suggestion for the fix dialog.
                If Not curArtist.ToLower = firstArtist.ToLower And Not lblAlbumArtist.Text = "Various Artists" Then
                    If lblAlbumArtist.Text = "Original Soundtrack" Then
                        bWrongAlbumArtist = False
                        currentAlbumArtist = "Original Soundtrack"

                    Else
                        bWrongAlbumArtist = True
                        currentAlbumArtist = "Various Artists"
                    End If
                End If


                ' songCount counts the tracks that repeat the artist of the track before them, and
                ' lastArtist changes only when the artist changes. For nine tracks, eight by A
                ' followed by one by B, songCount is 7.
                If curArtist.ToLower = lastArtist.ToLower Then
                    songCount += 1
                Else
                    lastArtist = m1.getItemInfo("Artist")
                End If
                If IO.Path.GetDirectoryName(m1.sourceURL).ToLower <> currentAlbumLocation.ToLower Then
                    bWrongAlbumLocation = True
                End If
                Application.DoEvents()
                Dim currentTrack As String
                currentTrack = m1.getItemInfo("OriginalIndex")
                ' An empty or "0" number flags bNoTrackNum and is skipped by the sequence check,
                ' so prevTrack keeps the last valid number. Every other number must be exactly one
                ' more than the previous valid one: 1, 2, 4 sets bFalseTrackOrder. Numbering may
                ' start anywhere, so 3, 4, 5 passes.
                If currentTrack = "" Or currentTrack = "0" Then
                    bNoTrackNum = True
                Else
                    If Not prevTrack = "" And Not CInt(currentTrack) = CInt(prevTrack) + 1 Then
                        bFalseTrackOrder = True
                    End If
                    prevTrack = currentTrack
                End If

            Next

            ' Mixed artists are forgiven when more than a third of the tracks repeat the artist
            ' before them. In the example above, 7 > 9/3, so the flag is cleared.
            If bWrongAlbumArtist And songCount > lstTracks.Items.Count / 3 Then
                bWrongAlbumArtist = False
            End If
            lblTrackInfo.Text = "Album contains " & lstTracks.Items.Count & " tracks"
            If bShowStopper Then
                lblProblems.Text &= "This album's tracks do not seem to exist. In this case open up Windows Media Player and find the album. Then try to play the items." & vbCrLf
                bCheck = True
            End If
            If bWrongAlbumArtist Then
                If songCount > 1 Then
                    lblProblems.Text &= "This album contains more than 1 artists (" & songCount.ToString & " are the same though), but the Album Artist is not set to Various Artists (NOTE: this is not a big problem)." & vbCrLf
                Else
                    lblProblems.Text &= "This album contains more than 1 artists, but the Album Artist is not set to Various Artists (NOTE: this is not a big problem)." & vbCrLf
                End If
                If bCheckWrongAlbumArtist = True Then
                    bCheck = True
                End If
            End If
            If bNoAlbumArtist Then
                lblProblems.Text &= "This album contains no Album Artist." & vbCrLf
                ' With no album artist, the first track's artist becomes the suggestion that
                ' FixAlbum offers.
                currentAlbumArtist = firstArtist
                If bCheckNoAlbumArtist = True Then
                    bCheck = True
                End If

            End If

            If bNoAlbumArt Then
                lblProblems.Text &= "This album contains no Album Art." & vbCrLf
                If bCheckNoAlbumArt Then
                    bCheck = True
                End If
            End If
            If bSuspiciousAlbumArt Then
                lblProblems.Text &= "This album probably contains generic Album Art." & vbCrLf
                If bCheckSuspiciousAlbumArt = True Then
                    bCheck = True
                End If
            End If
            If bWrongAlbumLocation Then
                lblProblems.Text &= "This album's tracks are not residing in 1 folder." & vbCrLf
                If bcheckWrongAlbumLocation = True Then
                    bCheck = True
                End If

            End If
            If bFalseTrackOrder Then
                lblProblems.Text &= "This album's track numbers are not sequential." & vbCrLf
                If bCheckFalseTrackNum = True Then
                    bCheck = True
                End If
            End If
            If bNoTrackNum Then
                lblProblems.Text &= "This album contains track numbers with invalid values. Move the tracks to the desired order before fixing this." & vbCrLf
                If bcheckNoTrackNum = True Then
                    bCheck = True
                End If
            End If
        End If
        ' When no enabled problem was found, the text of any disabled problems is replaced by the
        ' OK message.
        If bCheck Then
            lblProblems.ForeColor = Color.OrangeRed
            btnFix.Visible = True
            AcceptButton = btnFix
            btnNext.Text = "&Next Album"
        Else
            lblProblems.ForeColor = Color.Green
            lblProblems.Text = "This album seems to be OK."
            btnFix.Visible = False
        End If
    End Sub


    ''' <summary>
    ''' Looks in the track's folder first for the large image named from sID, then for Folder.jpg,
    ''' and then falls back to AlbumCover.jpg in the program's folder. It returns "" when none
    ''' exists or a path operation throws. CopyAlbumArt writes the first two names, so art copied by
    ''' a fix is found here on the next read.
    ''' </summary>
    Public Function GetAlbumArt(ByVal sURL As String, ByVal sID As String) As String
        Try
            Dim s1 As String
            Dim s2 As String
            s1 = IO.Path.GetDirectoryName(sURL)
            s2 = IO.Path.Combine(s1, "AlbumArt_" & sID & "_Large.jpg")

            If System.IO.File.Exists(s2) Then
                Return s2
            ElseIf IO.File.Exists(IO.Path.Combine(s1, "Folder.jpg")) Then
                s2 = IO.Path.Combine(s1, "Folder.jpg")
                Return s2
            ElseIf IO.File.Exists(IO.Path.Combine(Application.StartupPath, "AlbumCover.jpg")) Then
                s2 = IO.Path.Combine(Application.StartupPath, "AlbumCover.jpg")
                Return s2
            Else
                Return ""
            End If
        Catch ex As Exception
            Return ""
        End Try
    End Function


    ''' <summary>
    ''' Builds a row whose sub-items follow the column order of PrepareListView and whose Tag holds
    ''' the source URL. FixAlbum, playback, deletion and the now-playing highlight all find the file
    ''' through that Tag.
    ''' </summary>
    Public Function MakeLvItem(ByVal mMedia As WMPLib.IWMPMedia) As ListViewItem

        Dim sTrack As Short
        Dim item As New ListViewItem
        Dim sAlbum As String
        Dim sArtist As String = mMedia.getItemInfo("Artist")
        Dim sTitle As String = mMedia.getItemInfo("Title")
        ' With no artist, a title such as "Band - Song" is split at its first "-" into artist
        ' "Band" and title "Song". Without a "-", the artist becomes "[Untitled]".
        If sArtist = "" Then
            If InStr(sTitle, "-") > 0 Then
                sArtist = sTitle.Substring(0, InStr(sTitle, "-") - 1).Trim

                sTitle = sTitle.Substring((InStr(sTitle, "-"))).Trim
            Else
                sArtist = "[Untitled]"
            End If
        End If
        ' For video items album and track are not read, so the album stays unset and the track
        ' shows 0.
        If mMedia.getItemInfo("MediaType") <> "video" Then
            sAlbum = mMedia.getItemInfo("Album")
            If sAlbum = "" Then sAlbum = "[Untitled]"
            If mMedia.getItemInfo("OriginalIndex") <> "" Then
                sTrack = CType(mMedia.getItemInfo("OriginalIndex"), Short)
            Else
                sTrack = 0
            End If
        End If
        item.Text = sTrack

        item.SubItems.Add(sTitle)
        item.Tag = mMedia.getItemInfo("SourceURL")
        item.SubItems.Add(mMedia.durationString)
        item.SubItems.Add(sArtist)
        item.SubItems.Add(sAlbum)

        item.SubItems.Add(mMedia.sourceURL)

        Return item
    End Function
    ''' <summary>
    ''' Raised only for selections the user makes, not for index changes made in code. It reloads
    ''' the album and the player's playlist, and re-enables Previous once away from the first album.
    ''' </summary>
    Private Sub cmbAlbums_SelectionChangeCommitted(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbAlbums.SelectionChangeCommitted

        currentAlbum = CType(cmbAlbums.SelectedItem, String)
        lblAlbumNum.Text = cmbAlbums.SelectedIndex & " of " & cmbAlbums.Items.Count - 1
        If cmbAlbums.SelectedIndex > 0 Then
            btnPrevious.Enabled = True
        End If
        FindTracks(currentAlbum)
        Try
            WMP.currentPlaylist.clear()
            WMP.currentPlaylist = WMP.mediaCollection.getByAttribute("AlbumID", currentAlbumID)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Clicking the cover opens the same fix dialog as the Fix button.
    ''' </summary>
    Private Sub picAlbum_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles picAlbum.Click

        FixAlbum()

    End Sub

    ''' <summary>
    ''' Moves one album on and then scans forward with CheckNext. Next stays disabled during the
    ''' scan because CheckNext and FindTracks call DoEvents, which could otherwise let a second
    ''' click start a nested scan.
    ''' </summary>
    Private Sub btnNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNext.Click
        btnPrevious.Enabled = True
        btnNext.Enabled = False
        If cmbAlbums.SelectedIndex < cmbAlbums.Items.Count - 1 Then
            cmbAlbums.SelectedIndex += 1
        End If

        CheckNext()

        btnNext.Enabled = True
        btnNext.Focus()
    End Sub
    ''' <summary>
    ''' Presets the fix dialog from the flags of the last FindTracks run and shows it modally. If
    ''' the dialog is accepted, the chosen fixes are applied track by track in row order. Track
    ''' numbers are written from the row position, so reordering rows by drag and drop sets the new
    ''' numbering. Afterwards the combo entry is rewritten to the new "Album (Artist)" label, so
    ''' that FindTracks can rebuild the new AlbumID, and the timer triggers a re-read.
    ''' </summary>
    Public Sub FixAlbum()
        Dim frm As frmAlbumArt
        Dim iTrackNum As Integer = 0
        Dim sAlbumArt As String
        Dim sGUID As String


        Me.Cursor = Cursors.AppStarting
        frm = New frmAlbumArt
        frm.txtLocation.Text = sdefaultLocation
        ' The Tag is cleared here and read back after the dialog closes. Only "OK" applies the
        ' fixes, so any other way of closing the dialog changes nothing.
        frm.btnOK.Tag = ""
        frm.txtAlbum.Text = currentAlbumTitle
        frm.chkFixAlbumTitle.Checked = False
        frm.picAlbum.Image = Me.picAlbum.Image
        ' An empty picAlbum Tag means no new art was chosen. After the dialog, a non-empty Tag is
        ' used as the path of the new image.
        frm.picAlbum.Tag = ""
        If bWrongAlbumArtist = True Or bNoAlbumArtist = True Then
            frm.chkFixAlbumArtist.Checked = True
        Else
            frm.chkFixAlbumArtist.Checked = False
        End If
        If bWrongAlbumArtist Then
            frm.txtAlbumArtist.Text = "Various Artists"
        Else
            frm.txtAlbumArtist.Text = currentAlbumArtist
        End If
        ' Missing or generic art ticks the art change and chkNewGUID. The taller dialog opens only
        ' when the built-in browser is enabled in Options.
        If bNoAlbumArt = True Or bSuspiciousAlbumArt Then
            frm.chkChangeAlbumArt.Checked = True
            frm.chkNewGUID.Checked = True
            If bBuiltInBrowser Then
                frm.Height = 600
            Else
                frm.Height = 240
            End If

        Else
            frm.Height = 240
            frm.chkChangeAlbumArt.Checked = False
            frm.chkNewGUID.Checked = False
        End If

        ' A location problem, or either album-artist problem, ticks both the move and the
        ' album-artist fix. The target folder path is built from the album artist and album
        ' fields.
        If bWrongAlbumLocation = True Or bWrongAlbumArtist Or bNoAlbumArtist Then
            frm.chkFixLocation.Checked = True
            frm.chkFixAlbumArtist.Checked = True
        Else
            frm.chkFixLocation.Checked = False
        End If

        If bNoTrackNum Or bFalseTrackOrder Then
            frm.chkFixTrackNums.Checked = True
            frm.chkNewGUID.Checked = True
        Else
            frm.chkFixTrackNums.Checked = False
        End If

        Me.Cursor = Cursors.Default

        frm.AcceptButton = frm.btnOK
        frm.ShowDialog()
        If frm.btnOK.Tag = "OK" Then
            ' Playback is stopped before any file is moved or retagged.
            WMP.Ctlcontrols.stop()
            Me.Focus()
            Me.BringToFront()
            ' The accepted location becomes the default root for later fixes.
            sdefaultLocation = frm.txtLocation.Text
            progress.Minimum = 0
            progress.Maximum = (lstTracks.Items.Count)
            progress.Step = 1
            progress.Value = 0
            progress.Visible = True
            lblProblems.Text = "Fixing album. Please wait..."
            ' Rows whose file no longer exists are skipped. The outer Catch swallows any other
            ' error, so one bad track does not stop the rest.
            For Each item As ListViewItem In lstTracks.Items
                iTrackNum += 1
                ' Counts every row processed, across all fixes.
                iHowMany = iHowMany + 1


                Dim m As WMPLib.IWMPMedia
                m = WMP.newMedia(CStr(item.Tag))
                progress.PerformStep()
                Application.DoEvents()
                Try
                    If System.IO.File.Exists(m.sourceURL) Then
                        Try
                            ' sAlbumArt ends as the Folder.jpg path in the folder of the last
                            ' existing track, taken before that track is moved, and it drives the
                            ' art move after the loop. sGUID comes from the first row, and only if
                            ' that row's file exists.
                            sAlbumArt = IO.Path.Combine(IO.Path.GetDirectoryName(m.sourceURL), "Folder.jpg")
                            If iTrackNum = 1 Then
                                sGUID = m.getItemInfo("WM/WMCollectionID")
                                'REM could be multiple GUIDs here!!!
                            End If
                        Catch exa As Exception
                            MsgBox(exa.Message)
                        End Try


                        If frm.chkFixLocation.Checked Then
                            'Correct location
                            Try

                                Dim sFile As String
                                ' The target is the default location, then the album artist, then
                                ' the album, then the file name, cleaned by RemoveInvalidChars. A
                                ' track already in that folder is left where it is.
                                sFile = System.IO.Path.Combine(sdefaultLocation, frm.txtAlbumArtist.Text)
                                sFile = IO.Path.Combine(sFile, frm.txtAlbum.Text)
                                sFile = System.IO.Path.Combine(sFile, System.IO.Path.GetFileName(m.sourceURL))
                                If System.IO.Path.GetDirectoryName(sFile) <> System.IO.Path.GetDirectoryName(m.sourceURL) Then
                                    currentAlbumLocation = System.IO.Path.GetDirectoryName(RemoveInvalidChars(sFile))
                                    ' The item is removed from the library before the move and
                                    ' added back from its new path, so the library entry follows
                                    ' the file and later tag writes go to the re-added item.
                                    WMP.mediaCollection.remove(m, True)
                                    sFile = RemoveInvalidChars(sFile)
                                    sFile = DoRelocate(sFile, m.sourceURL)

                                    ' A failed move leaves the file where it was, so it goes back in
                                    ' from there.
                                    m = WMP.mediaCollection.add(If(sFile, m.sourceURL))
                                End If
                            Catch exl As Exception
                                MsgBox(exl.Message)
                            End Try
                        End If
                        Try

                            If frm.chkFixAlbumArtist.Checked Then
                                m.setItemInfo("WM/AlbumArtist", frm.txtAlbumArtist.Text)
                            End If

                            If frm.chkFixAlbumTitle.Checked Then
                                m.setItemInfo("Album", frm.txtAlbum.Text)
                            End If
                            If frm.chkNewGUID.Checked Then

                                m.setItemInfo("RequestState", 3)

                            End If
                            If frm.chkFixTrackNums.Checked Then
                                ' Numbers become 1, 2, 3 and so on in row order, whatever the old
                                ' values were.
                                m.setItemInfo("OriginalIndex", iTrackNum.ToString)
                                Application.DoEvents()
                            End If
                        Catch exw As Exception
                            MsgBox(exw.Message, MsgBoxStyle.Critical, "Could not write tags")
                        End Try

                        Application.DoEvents()
                    End If
                Catch
                End Try

            Next
            ' After all tracks are done, Folder.jpg is moved into the target folder. It is not
            ' moved when a Folder.jpg already exists there or when it is already in that folder.
            If frm.chkFixLocation.Checked Then
                If System.IO.File.Exists(sAlbumArt) Then
                    'Correct location
                    Try
                        Dim sFile As String
                        sFile = System.IO.Path.Combine(sdefaultLocation, frm.txtAlbumArtist.Text)
                        sFile = IO.Path.Combine(sFile, frm.txtAlbum.Text)
                        sFile = System.IO.Path.Combine(sFile, System.IO.Path.GetFileName(sAlbumArt))

                        If Not System.IO.File.Exists(sFile) Then
                            If System.IO.Path.GetDirectoryName(sFile) <> System.IO.Path.GetDirectoryName(sAlbumArt) Then
                                currentAlbumLocation = System.IO.Path.GetDirectoryName(RemoveInvalidChars(sFile))
                                sFile = DoRelocate(sFile, sAlbumArt)

                            End If
                        End If
                    Catch ex As Exception
                        MsgBox(ex.Message)
                    End Try
                End If


            End If

            ' A new image chosen in the dialog is copied under every art name into
            ' currentAlbumLocation. When tracks were moved, that field now points at the target
            ' folder.
            If frm.chkChangeAlbumArt.Checked And Not frm.picAlbum.Tag = "" Then
                sAlbumArt = CStr(frm.picAlbum.Tag)
                frm.picAlbum.Image = Nothing
                frm.picAlbum.Refresh()
                CopyAlbumArt(sAlbumArt, sGUID)

            ElseIf frm.chkFixLocation.Checked Then

            End If
            progress.Hide()
            ' The entry is replaced rather than edited because combo items are plain strings.
            ' Selecting it again in code does not raise SelectionChangeCommitted.
            If frm.chkFixAlbumTitle.Checked Or frm.chkFixAlbumArtist.Checked Then
                Dim iIndex As Integer
                iIndex = cmbAlbums.SelectedIndex
                cmbAlbums.Items.RemoveAt(iIndex)
                cmbAlbums.Items.Insert(iIndex, frm.txtAlbum.Text & " (" & frm.txtAlbumArtist.Text & ")")
                cmbAlbums.SelectedIndex = iIndex
                currentAlbum = frm.txtAlbum.Text & " (" & frm.txtAlbumArtist.Text & ")"
            Else
                currentAlbum = CType(cmbAlbums.SelectedItem, String)
            End If
            Application.DoEvents()
            Application.DoEvents()
            Application.DoEvents()
            Application.DoEvents()
            Application.DoEvents()
            Application.DoEvents()
            btnFix.Visible = False
            AcceptButton = btnNext
            ' The re-read runs 500 ms later on this thread, through RefreshInfo.
            tRefreshInfo.Enabled = True
        End If
        ' A dialog shown modally is not disposed when it closes; left to the finalizer, Mono
        ' crashes laying out its owner at exit.
        frm.Dispose()
    End Sub
    ''' <summary>
    ''' Replaces characters that are not allowed in file names with "-", and double quotes with
    ''' single quotes. The original path is kept so that a changed path can be logged.
    ''' </summary>
    Private Function RemoveInvalidChars(ByVal sPath As String) As String
        Dim s As String


        s = sPath
        If IO.Path.DirectorySeparatorChar <> "/"c Then sPath = sPath.Replace("/", "-")
        sPath = sPath.Replace("""", "'")
        sPath = sPath.Replace("<", "-")
        sPath = sPath.Replace(">", "-")
        ' The search starts at position 3 so that a drive colon such as "D:" is kept.
        ' "D:\Music\Live: 1999\a.mp3" becomes "D:\Music\Live- 1999\a.mp3". Backslashes are kept as
        ' separators, while "/" in names becomes "-" on Windows.
        If InStr(3, sPath, ":", CompareMethod.Text) <> 0 Then
            sPath = sPath.Substring(0, 2) & sPath.Substring(2).Replace(":", "-")

        End If
        sPath = sPath.Replace("*", "-")
        sPath = sPath.Replace("?", "-")
        sPath = sPath.Replace("|", "-")
        If Not s = sPath Then
            Console.WriteLine(sPath)
        End If
        Return sPath
    End Function
    Private Sub RefreshInfo(ByVal sender As Object, ByVal e As System.Timers.ElapsedEventArgs)
        ' Stopping the timer first makes this a single run. currentAlbum is the label FixAlbum
        ' just set, so the album is found under its new tags.
        tRefreshInfo.Enabled = False
        FindTracks(currentAlbum)
        Try
            WMP.currentPlaylist.clear()
            WMP.currentPlaylist = WMP.mediaCollection.getByAttribute("AlbumID", currentAlbumID)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Cleans the target path, creates its folder if needed and moves sFile there. It returns the
    ''' new path, or Nothing after showing the error when the move fails. The folder stays created
    ''' even when the move fails.
    ''' </summary>
    Private Function DoRelocate(ByVal sPath, ByVal sFile) As String
        sPath = RemoveInvalidChars(sPath)
        Dim dirToCreate As New IO.DirectoryInfo(IO.Path.GetDirectoryName(sPath))
        If Not dirToCreate.Exists Then dirToCreate.Create()
        Dim output As String
        Try
            Me.Cursor = Cursors.AppStarting
            System.IO.File.Move(sFile, sPath)
            output = sPath
        Catch exd As Exception
            MsgBox(exd.Message)
        End Try
        Me.Cursor = Cursors.Default
        Return output
    End Function

    Private Sub btnFix_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFix.Click

        FixAlbum()

    End Sub


    ''' <summary>
    ''' Writes the source image as Folder.jpg and AlbumArtSmall.jpg in currentAlbumLocation, and
    ''' also under the two names built from sGUID when there is one. An existing Folder.jpg is
    ''' replaced after asking, or without asking when the current art was flagged as generic. The
    ''' answer, kept in replace, decides whether the other existing files are replaced too. Files
    ''' that do not exist yet are always created, even after a No.
    ''' </summary>
    Private Sub CopyAlbumArt(ByVal sSource As String, ByVal sGUID As String)
        Dim replace As Boolean = False
        picAlbum.Image = Nothing
        picAlbum.Refresh()

        Try
            If System.IO.File.Exists(System.IO.Path.Combine(currentAlbumLocation, "Folder.jpg")) Then
                If Not bSuspiciousAlbumArt Then
                    If MsgBox("This folder already contains Album Art. Do you want to overwrite the current Album Art?", MsgBoxStyle.YesNo Or MsgBoxStyle.Question, "Overwrite current art") = MsgBoxResult.Yes Then
                        replace = True
                        System.IO.File.Delete(System.IO.Path.Combine(currentAlbumLocation, "Folder.jpg"))
                        System.IO.File.Copy(sSource, System.IO.Path.Combine(currentAlbumLocation, "Folder.jpg"))
                    End If
                Else
                    replace = True
                    System.IO.File.Delete(System.IO.Path.Combine(currentAlbumLocation, "Folder.jpg"))
                    System.IO.File.Copy(sSource, System.IO.Path.Combine(currentAlbumLocation, "Folder.jpg"))

                End If
            Else
                System.IO.File.Copy(sSource, System.IO.Path.Combine(currentAlbumLocation, "Folder.jpg"))
            End If
            If System.IO.File.Exists(System.IO.Path.Combine(currentAlbumLocation, "AlbumArtSmall.jpg")) Then
                If replace Then
                    System.IO.File.Delete(System.IO.Path.Combine(currentAlbumLocation, "AlbumArtSmall.jpg"))
                    System.IO.File.Copy(sSource, System.IO.Path.Combine(currentAlbumLocation, "AlbumArtSmall.jpg"))
                End If

            Else
                System.IO.File.Copy(sSource, System.IO.Path.Combine(currentAlbumLocation, "AlbumArtSmall.jpg"))
            End If
            ' The GUID-based names are written only for a GUID longer than 10 characters. These
            ' are the names GetAlbumArt looks for first.
            If sGUID.Length > 10 Then
                If System.IO.File.Exists(System.IO.Path.Combine(currentAlbumLocation, "AlbumArt_" & sGUID & "_Large.jpg")) Then
                    If replace Then
                        System.IO.File.Delete(System.IO.Path.Combine(currentAlbumLocation, "AlbumArt_" & sGUID & "_Large.jpg"))
                        System.IO.File.Copy(sSource, System.IO.Path.Combine(currentAlbumLocation, "AlbumArt_" & sGUID & "_Large.jpg"))
                    End If

                Else
                    System.IO.File.Copy(sSource, System.IO.Path.Combine(currentAlbumLocation, "AlbumArt_" & sGUID & "_Large.jpg"))
                End If
                If System.IO.File.Exists(System.IO.Path.Combine(currentAlbumLocation, "AlbumArt_" & sGUID & "_Small.jpg")) Then
                    If replace Then
                        System.IO.File.Delete(System.IO.Path.Combine(currentAlbumLocation, "AlbumArt_" & sGUID & "_Small.jpg"))
                        System.IO.File.Copy(sSource, System.IO.Path.Combine(currentAlbumLocation, "AlbumArt_" & sGUID & "_Small.jpg"))
                    End If

                Else
                    System.IO.File.Copy(sSource, System.IO.Path.Combine(currentAlbumLocation, "AlbumArt_" & sGUID & "_Small.jpg"))
                End If
            End If
        Catch ex As Exception
            ' Any failed delete or copy shows its message and skips the remaining files.
            MsgBox(ex.Message, MsgBoxStyle.Information, "Copy Album Art")
        End Try
    End Sub

    Private Sub btnPrevious_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrevious.Click
        ' At the first album the button disables itself instead of moving.
        If cmbAlbums.SelectedIndex > 0 Then
            cmbAlbums.SelectedIndex -= 1
            currentAlbum = CType(cmbAlbums.SelectedItem, String)
            lblAlbumNum.Text = cmbAlbums.SelectedIndex & " of " & cmbAlbums.Items.Count - 1
            FindTracks(currentAlbum)
            btnNextAlbum.Enabled = True
            Try
                WMP.currentPlaylist.clear()
                WMP.currentPlaylist = WMP.mediaCollection.getByAttribute("AlbumID", currentAlbumID)
            Catch ex As Exception
                MsgBox(ex.Message)
            End Try
        Else
            btnPrevious.Enabled = False
        End If
    End Sub

    Private Sub btnOpenFolder_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOpenFolder.Click
        Try
            ' Opens the album folder through the shell. Errors, such as a folder that does not
            ' exist, are shown.
            Process.Start(currentAlbumLocation)
        Catch exz As Exception
            MsgBox(exz.Message)
        End Try
    End Sub


    Private Sub btnRefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRefresh.Click
        ' Re-reads the selected album without reloading the player's playlist.
        currentAlbum = CType(cmbAlbums.SelectedItem, String)
        lblAlbumNum.Text = cmbAlbums.SelectedIndex & " of " & cmbAlbums.Items.Count - 1
        FindTracks(currentAlbum)
    End Sub

    Private Sub btnNextAlbum_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNextAlbum.Click
        ' Steps one album on without scanning for problems. At the last album the button disables
        ' itself instead.
        If cmbAlbums.SelectedIndex < cmbAlbums.Items.Count - 1 Then
            btnPrevious.Enabled = True
            cmbAlbums.SelectedIndex += 1
            currentAlbum = CType(cmbAlbums.SelectedItem, String)
            lblAlbumNum.Text = cmbAlbums.SelectedIndex & " of " & cmbAlbums.Items.Count - 1
            FindTracks(currentAlbum)
            Try
                WMP.currentPlaylist.clear()
                WMP.currentPlaylist = WMP.mediaCollection.getByAttribute("AlbumID", currentAlbumID)
            Catch ex As Exception
                MsgBox(ex.Message)
            End Try
        Else
            btnNextAlbum.Enabled = False
        End If

    End Sub

    Private Sub lstTracks_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstTracks.DoubleClick
        ' The row index is used when no playlist entry matches the row's file.
        Dim iPlayIndex As Integer = Me.lstTracks.SelectedItems.Item(0).Index
        Dim clicked As ListViewItem = lstTracks.SelectedItems.Item(0)
        Try
            ' The player's playlist is not in the list's order, so the clicked row's file is looked
            ' up in it.
            For j As Integer = 0 To WMP.currentPlaylist.count - 1
                If WMP.currentPlaylist.Item(j).sourceURL = clicked.Tag Then iPlayIndex = j
            Next
            WMP.Ctlcontrols.playItem(WMP.currentPlaylist.Item(iPlayIndex))
            Application.DoEvents()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

    End Sub

    Private Sub SkipNow()

        Player.controls.next()
    End Sub

    Private Sub lnkWebsite_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkWebsite.LinkClicked
        Process.Start("http://www.albenor.example")
    End Sub

    Private Sub btnDonate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDonate.Click
        Process.Start("https://www.paypal.com/xclick/business=donations%40avsoft.example&item_name=AV+Album+Art+Fixer&no_shipping=0&no_note=1&tax=0&currency_code=EUR")
    End Sub

    Private Sub lstTracks_ItemDrag(ByVal sender As Object, ByVal e As System.Windows.Forms.ItemDragEventArgs) Handles lstTracks.ItemDrag
        ' Starts a move drag that carries the row itself. The drop handler reorders the rows, and
        ' FixAlbum numbers tracks in that order.
        lstTracks.DoDragDrop(e.Item, DragDropEffects.Move)
    End Sub

    Private Sub lstTracks_DragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles lstTracks.DragEnter
        ' Only rows from a list view are accepted.
        If e.Data.GetDataPresent(GetType(ListViewItem)) Then
            e.Effect = DragDropEffects.Move
        Else
            e.Effect = DragDropEffects.None
        End If
    End Sub

    Private Sub lstTracks_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles lstTracks.DragDrop
        Dim InsertionIndex As Integer = 0

        Try


            lstTracks.BeginUpdate()

            Dim item As ListViewItem = e.Data.GetData(GetType(ListViewItem))

            ' The drop point arrives in screen coordinates and is converted to list coordinates to
            ' find the row under it.
            Dim DestinationItem As ListViewItem = Me.lstTracks.GetItemAt(Me.lstTracks.PointToClient(New Point(e.X, e.Y)).X, Me.lstTracks.PointToClient(New Point(e.X, e.Y)).Y)

            If DestinationItem Is Nothing Then

                ' Dropping below the last row appends clones of every selected row in selection
                ' order and removes the originals, so the rows move to the end. Each row is cloned
                ' before it is removed, so its data is kept.
                For Each item In item.ListView.SelectedItems
                    Me.lstTracks.Items.Add(item.Clone)

                    If item.ListView Is Me.lstTracks Then

                        item.Remove()

                    End If

                Next

                Exit Sub

            End If

            ' Rows are inserted before the target row, and the index is advanced after each insert
            ' to keep their selection order.
            InsertionIndex = DestinationItem.Index

            For Each item In item.ListView.SelectedItems

                Me.lstTracks.Items.Insert(InsertionIndex, item.Clone)

                If item.ListView Is Me.lstTracks Then item.Remove()

                InsertionIndex += 1

            Next

        Catch exDragDrop As Exception

        Finally

            ' EndUpdate sits in Finally, so redrawing resumes after the early Exit Sub and after a
            ' swallowed error.
            lstTracks.EndUpdate()

        End Try

    End Sub

    Private Sub mnuTrackListPlayinWMP_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuTrackListPlayinWMP.Click
        ' Same lookup as the double-click, but an empty selection does nothing here.
        If lstTracks.SelectedItems.Count = 0 Then Exit Sub
        Dim iPlayIndex As Integer = Me.lstTracks.SelectedItems.Item(0).Index
        Dim clicked As ListViewItem = lstTracks.SelectedItems.Item(0)
        Try
            For j As Integer = 0 To WMP.currentPlaylist.count - 1
                If WMP.currentPlaylist.Item(j).sourceURL = clicked.Tag Then iPlayIndex = j
            Next
            WMP.Ctlcontrols.playItem(WMP.currentPlaylist.Item(iPlayIndex))
            Application.DoEvents()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub mnuTrackListDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuTrackListDelete.Click

        Dim msong As WMPLib.IWMPMedia
        If lstTracks.SelectedItems.Count > 0 Then
            Try

                ' This permanently deletes the file from disk as well as removing it from the
                ' library. Rows whose file is already missing stay. A file that can't be deleted
                ' stays in the library, and the error is shown and ends the loop.
                For Each i As ListViewItem In lstTracks.SelectedItems
                    msong = Player.newMedia(CStr(i.Tag))
                    If IO.File.Exists(msong.sourceURL) Then
                        IO.File.Delete(msong.sourceURL)
                        Player.mediaCollection.remove(msong, False)
                        i.Remove()
                    End If
                Next
            Catch ex As Exception
                MsgBox(ex.Message)
            End Try
        End If


    End Sub

    Private Sub mnuFileQuit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuFileQuit.Click
        Me.Close()
    End Sub

    Private Sub mnuFileCheckNow_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuFileCheckNow.Click
        ' Does the same as the Next button.
        btnPrevious.Enabled = True
        btnNext.Enabled = False
        If cmbAlbums.SelectedIndex < cmbAlbums.Items.Count - 1 Then
            cmbAlbums.SelectedIndex += 1
        End If

        CheckNext()

        btnNext.Enabled = True
        btnNext.Focus()
    End Sub

    Private Sub mnuAbout_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuAbout.Click
        ' The About dialog reuses frmGoodbye with a different caption.
        Dim frm As New frmGoodbye
        frm.Text = "About Album Art Fixer"
        frm.ShowDialog()
        frm.Dispose()
    End Sub

    ''' <summary>
    ''' Copies the option settings into the dialog and writes them back only when it returns OK, so
    ''' Cancel leaves every setting unchanged. The changes take effect on the next FindTracks run.
    ''' </summary>
    Private Sub mnuToolsOptions_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuToolsOptions.Click
        Dim frm As New frmOptions
        With frm
            .chkCorrectLocation.Checked = bcheckWrongAlbumLocation
            .chkFalseAlbumArtist.Checked = bCheckWrongAlbumArtist
            .chkGenericAlbumArt.Checked = bCheckSuspiciousAlbumArt
            .chkMissingAlbumArt.Checked = bCheckNoAlbumArt
            .chkMissingAlbumArtist.Checked = bCheckNoAlbumArtist
            .chkTrackNumbers.Checked = bcheckNoTrackNum
            .txtGenericFileSize.Text = iGenericValue.ToString
            .txtLocation.Text = sdefaultLocation
            .chkUseBuiltinBrowser.Checked = bBuiltInBrowser
            .txtIEName1.Text = strIEName1
            .txtIEName2.Text = strIEName2
            .txtIEName3.Text = strIEName3
            .txtIEName4.Text = strIEName4
            .txtIEName5.Text = strIEName5
            .txtIEURL1.Text = strIEURL1
            .txtIEURL2.Text = strIEURL2
            .txtIEURL3.Text = strIEURL3
            .txtIEURL4.Text = strIEURL4
            .txtIEURL5.Text = strIEURL5
        End With
        If frm.ShowDialog = Windows.Forms.DialogResult.OK Then
            With frm
                bBuiltInBrowser = .chkUseBuiltinBrowser.Checked
                bcheckWrongAlbumLocation = .chkCorrectLocation.Checked
                bCheckWrongAlbumArtist = .chkFalseAlbumArtist.Checked
                bCheckSuspiciousAlbumArt = .chkGenericAlbumArt.Checked
                bCheckNoAlbumArt = .chkMissingAlbumArt.Checked
                bCheckNoAlbumArtist = .chkMissingAlbumArtist.Checked
                bcheckNoTrackNum = .chkTrackNumbers.Checked
                ' The single track-number box drives both the missing-number check and the
                ' sequence check.
                bCheckFalseTrackNum = .chkTrackNumbers.Checked
                ' A size that is not a number keeps the one set before.
                If IsNumeric(.txtGenericFileSize.Text) Then iGenericValue = CLng(.txtGenericFileSize.Text)
                sdefaultLocation = .txtLocation.Text
                strIEName1 = .txtIEName1.Text
                strIEName2 = .txtIEName2.Text
                strIEName3 = .txtIEName3.Text
                strIEName4 = .txtIEName4.Text
                strIEName5 = .txtIEName5.Text
                strIEURL1 = .txtIEURL1.Text
                strIEURL2 = .txtIEURL2.Text
                strIEURL3 = .txtIEURL3.Text
                strIEURL4 = .txtIEURL4.Text
                strIEURL5 = .txtIEURL5.Text

            End With
        End If
        frm.Dispose()
    End Sub

    Private Sub lstTracks_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lstTracks.SelectedIndexChanged

    End Sub

    ''' <summary>
    ''' Highlights the row whose Tag matches the file now playing and resets every other row. Any
    ''' error while reading the current item is ignored.
    ''' </summary>
    Private Sub WMP_CurrentItemChange(ByVal sender As Object, ByVal e As AxWMPLib._WMPOCXEvents_CurrentItemChangeEvent) Handles WMP.CurrentItemChange
        Try
            For Each item As ListViewItem In lstTracks.Items
                If item.Tag = WMP.Ctlcontrols.currentItem.sourceURL Then
                    item.ForeColor = Color.Lime
                    item.BackColor = SystemColors.ActiveCaption
                Else
                    item.ForeColor = SystemColors.WindowText
                    item.BackColor = SystemColors.Window
                End If
            Next
        Catch ex As Exception

        End Try
    End Sub
End Class
