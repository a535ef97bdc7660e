''' <summary>One test a job of the program, driven through its forms.</summary>
Public Class JobTests
    Inherits FormTest

    ''' <summary>
    ''' Runs the program through Main.Main, whose message loop holds the test until both windows
    ''' close, so the answers below are queued first and run from timers ticking inside that loop.
    ''' </summary>
    <Fact>
    Public Sub StartListsAlbumsThenGoodbyeThenSavesSettings()
        Mp3("Band/Good/01.mp3", "One", "Band", "Good", "Band", 1)
        Mp3("Band/Good/02.mp3", "Two", "Band", "Good", "Band", 2)
        Mp3("Loose/a.mp3", "Alpha", "Other", "Loose", "", 1)
        Dim albums As String() = Nothing, count As String = Nothing, thanks As String = Nothing
        Dim loaded As Integer
        Answer(Of frmMain)(Sub(f)
                               albums = f.cmbAlbums.Items.Cast(Of String).ToArray()
                               count = f.lblAlbumNum.Text
                               ' Read before the bump below, so it holds the value Main loaded
                               ' from the Counter setting, 7.
                               loaded = iHowMany
                               ' Counts one edit, so the goodbye text and the saved counter are
                               ' expected to read 8, not the 7 loaded.
                               iHowMany += 1
                               f.mnuFileQuit.PerformClick()
                           End Sub, Function(f) f.lblProblems.Text.StartsWith("Click"))
        Answer(Of frmGoodbye)(Sub(f)
                                  thanks = f.lblAdvice.Text
                                  f.Button1.PerformClick()
                              End Sub)
        ' Written before Main.Main runs, so the counter Main loads is this 7 rather than a
        ' default.
        SaveSetting("AlbumArtFix", "Settings", "Counter", "7")

        Main.Main()

        ' Each entry is the album with its album artist in brackets; Loose has none, so its
        ' brackets are empty.
        Assert.Equal({"Good (Band)", "Loose ()"}, albums)
        Assert.Equal("Albums: 2", count)
        Assert.Equal(7, loaded)
        Assert.Contains("moved 8 tracks", thanks)
        Assert.Equal("8", GetSetting("AlbumArtFix", "Settings", "Counter"))
        ' Expected to be the music folder, not the Target folder the base class set, because Main
        ' loads its own settings.
        Assert.Equal(Music, GetSetting("AlbumArtFix", "Settings", "TargetLocation"))
    End Sub

    <Fact>
    Public Sub StartWithEmptyLibraryDisablesTheScan()
        ' Queued before ShowMain because the message box opens while the form is being shown, and
        ' the timer ticks inside the box's own modal loop.
        AnswerMsgBox(DialogResult.OK)
        Dim frm As frmMain = ShowMain()

        ' The music folder exists but holds no files, so the library is empty.
        Assert.StartsWith("No albums were found", frm.lblProblems.Text)
        Assert.False(frm.btnNext.Enabled)
        Assert.False(frm.mnuFileCheckNow.Enabled)
    End Sub

    <Fact>
    Public Sub CheckAlbumsPassesAnOkAlbumAndStopsOnTheNextProblem()
        Mp3("A/01.mp3", "One", "Band", "Aaa", "", 1)
        Mp3("B/01.mp3", "One", "Band", "Bbb", "Band", 1)
        Jpeg(Path.Combine(Music, "B/Folder.jpg"), Color.Red)
        Mp3("C/01.mp3", "One", "Band", "Ccc", "", 1)
        Mp3("D/01.mp3", "One", "Band", "Ddd", "", 1)
        Dim frm As frmMain = ShowMain()

        ' From the first album, Next should pass Bbb, the only album with both an album artist and
        ' a Folder.jpg, and stop on Ccc, so Ddd is never reached.
        frm.btnNext.PerformClick()

        Assert.Equal("Ccc ()", frm.cmbAlbums.SelectedItem)
        Assert.Contains("This album contains no Album Artist.", frm.lblProblems.Text)
        Assert.True(frm.btnFix.Visible)
    End Sub

    <Fact>
    Public Sub FixRetagsRenumbersInListOrderMovesAndCopiesArt()
        ' A colon, a question mark and an asterisk cannot stand in a folder name; the expected
        ' folder below has each replaced by a dash: Loose- Live--.
        Dim a As String = Mp3("Loose/a.mp3", "Alpha", "Other", "Loose: Live?*", "", 1)
        Mp3("Loose/b.mp3", "Beta", "Other", "Loose: Live?*", "", 2)
        Mp3("Loose/c.mp3", "Gamma", "Other", "Loose: Live?*", "", 4)
        ' Set as the last art used, so btnSameAlbumArt in the second answer has a picture to copy.
        sPreviousArtFile = Jpeg(Path.Combine(Root, "art.jpg"), Color.Blue)
        Dim frm As frmMain = ShowMain()
        ' No to the other-disk warning keeps the dialog open; Cancel changes nothing.
        Dim warned As Boolean
        Answer(Of frmAlbumArt)(Sub(f)
                                   f.txtLocation.Text = "elsewhere"
                                   ' Queued before btnOK is clicked, because the warning box
                                   ' blocks inside that click until it is answered.
                                   AnswerMsgBox(DialogResult.No)
                                   f.btnOK.PerformClick()
                                   warned = f.Visible
                                   f.btnCancel.PerformClick()
                               End Sub)
        frm.btnFix.PerformClick()
        Assert.True(warned)
        Assert.True(File.Exists(a))
        ' No track was moved or counted, since the first attempt ended in Cancel.
        Assert.Equal(0, iHowMany)
        ' Drag the last row onto the first.
        frm.lstTracks.Items(2).Selected = True
        ' A screen point 5 by 3 pixels inside the first row's top left corner, since DragEventArgs
        ' takes screen coordinates.
        Dim drop As Point = frm.lstTracks.PointToScreen(frm.lstTracks.Items(0).Bounds.Location + New Size(5, 3))
        Dim drag As New DragEventArgs(New DataObject(frm.lstTracks.Items(2)), 0, drop.X, drop.Y, DragDropEffects.Move, DragDropEffects.None)
        For Each sEvent As String In {"OnDragEnter", "OnDragDrop"}
            ' OnDragEnter and OnDragDrop are protected, so both are called through reflection with
            ' the same arguments, in the order a real drag raises them.
            GetType(Control).GetMethod(sEvent, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(frm.lstTracks, {drag})
        Next
        Assert.Equal(DragDropEffects.Move, drag.Effect)
        ' Column 1 holds the titles, and Gamma, dragged from last to first, now leads.
        Assert.Equal({"Gamma", "Alpha", "Beta"}, Rows(frm, 1))

        Answer(Of frmAlbumArt)(Sub(f)
                                   f.btnSameAlbumArt.PerformClick()
                                   f.btnOK.PerformClick()
                               End Sub)
        frm.btnFix.PerformClick()
        ' WaitFor pumps messages for up to ten seconds, because the label is expected to change
        ' only after the click has returned.
        WaitFor(Function() frm.lblProblems.Text = "This album seems to be OK.")

        Dim sFolder As String = Path.Combine(Target, "Other", "Loose- Live--")
        Assert.False(File.Exists(a))
        ' The empty album artist is filled from the artist, Other.
        Assert.Equal({"Other"}, Tags(Path.Combine(sFolder, "a.mp3")).AlbumArtists)
        ' Tracks numbered 1, 2 and 4 are renumbered by their new list order, so c, a and b become
        ' 1, 2 and 3.
        Assert.Equal({1UI, 2UI, 3UI}, {"c", "a", "b"}.Select(Function(n) Tags(Path.Combine(sFolder, n & ".mp3")).Track))
        Assert.True(File.Exists(Path.Combine(sFolder, "Folder.jpg")))
        Assert.True(File.Exists(Path.Combine(sFolder, "AlbumArtSmall.jpg")))
        Assert.Equal("Loose: Live?* (Other)", frm.cmbAlbums.SelectedItem)
        Assert.Equal(3, iHowMany)
    End Sub

    <Fact>
    Public Sub FixKeepsATrackThatCannotBeMovedInTheLibrary()
        Dim a As String = Mp3("Loose/a.mp3", "Alpha", "Other", "Loose", "", 1)
        ' A folder where the file would go makes the move fail.
        Directory.CreateDirectory(Path.Combine(Target, "Other", "Loose", "a.mp3"))
        Dim frm As frmMain = ShowMain()
        Dim messages As Integer
        ' A hand-made timer, because Answer disposes its timer after the first match and could not
        ' count every message box; the Using stops it when the block ends.
        Using tmr As New Timer With {.Interval = 50, .Enabled = True}
            AddHandler tmr.Tick, Sub()
                                     For Each f As Form In Application.OpenForms
                                         If f.GetType().Name = "MessageBoxForm" AndAlso f.Visible Then
                                             messages += 1
                                             f.DialogResult = DialogResult.OK
                                             Exit For
                                         End If
                                     Next
                                 End Sub
            Answer(Of frmAlbumArt)(Sub(f) f.btnOK.PerformClick())
            frm.btnFix.PerformClick()
            ' The album still has no art, since frmAlbumArt was closed with OK and no picture
            ' chosen.
            WaitFor(Function() frm.lblProblems.Text = "This album contains no Album Art." & vbCrLf)
        End Using

        ' Exactly one message box is expected, the one for the failed move.
        Assert.Equal(1, messages)
        Assert.True(File.Exists(a))
        Assert.Equal({"Alpha"}, Rows(frm, 1))
        ' The library's AlbumID is Album followed by album artist, here Loose and Other, so the
        ' track kept in the library was retagged with album artist Other even though it was not
        ' moved.
        Assert.Equal(1, frm.MC.getByAttribute("AlbumID", "LooseOther").count)
    End Sub

    <Fact>
    Public Sub PlayHighlightsThePlayingRow()
        ' The library lists 01.mp3 first, the track list "One" first.
        Mp3("Band/02.mp3", "One", "Band", "Good", "Band", 1)
        Mp3("Band/01.mp3", "Two", "Band", "Good", "Band", 2)
        Dim frm As frmMain = ShowMain()

        frm.lstTracks.Items(1).Selected = True
        ' playItem raises PlayChange at once, so the highlight is already set when the click
        ' returns.
        frm.mnuTrackListPlayinWMP.PerformClick()

        Assert.Equal(Color.Lime, frm.lstTracks.Items(1).ForeColor)
        Assert.Equal(SystemColors.WindowText, frm.lstTracks.Items(0).ForeColor)
        frm.lstTracks.Items(1).Selected = False
        frm.lstTracks.Items(0).Selected = True
        ' OnDoubleClick is protected, so it is invoked through reflection in place of a real
        ' double click.
        GetType(Control).GetMethod("OnDoubleClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(frm.lstTracks, {EventArgs.Empty})
        Assert.Equal(Color.Lime, frm.lstTracks.Items(0).ForeColor)
    End Sub

    <Fact>
    Public Sub DeleteRemovesFileRowAndLibraryItem()
        Mp3("Band/01.mp3", "One", "Band", "Good", "Band", 1)
        Dim two As String = Mp3("Band/02.mp3", "Two", "Band", "Good", "Band", 2)
        Dim frm As frmMain = ShowMain()

        frm.lstTracks.Items(1).Selected = True
        frm.mnuTrackListDelete.PerformClick()

        Assert.False(File.Exists(two))
        Assert.Equal({"One"}, Rows(frm, 1))
        ' GoodBand is the library's AlbumID for this album: Album Good followed by album artist
        ' Band.
        Assert.Equal(1, frm.MC.getByAttribute("AlbumID", "GoodBand").count)
    End Sub

    <Fact>
    Public Sub OptionsOkKeepsTheValuesAndCancelDropsThem()
        Mp3("Band/01.mp3", "One", "Band", "Good", "Band", 1)
        Dim frm As frmMain = ShowMain()
        Answer(Of frmOptions)(Sub(f)
                                  ' Unchecking this one box is expected to clear both track-number
                                  ' checks.
                                  f.chkTrackNumbers.Checked = False
                                  f.txtGenericFileSize.Text = "1234"
                                  f.txtLocation.Text = "/music"
                                  f.txtIEName2.Text = "Shop"
                                  f.btnOK.PerformClick()
                              End Sub)
        frm.mnuToolsOptions.PerformClick()
        Assert.False(bcheckNoTrackNum)
        Assert.False(bCheckFalseTrackNum)
        Assert.Equal(1234L, iGenericValue)
        Assert.Equal("/music", sdefaultLocation)
        Assert.Equal("Shop", strIEName2)

        Answer(Of frmOptions)(Sub(f)
                                  f.txtGenericFileSize.Text = "99"
                                  ' Cancel discards the 99 typed before it.
                                  f.btnCancel.PerformClick()
                              End Sub)
        frm.mnuToolsOptions.PerformClick()
        Assert.Equal(1234L, iGenericValue)

        ' An empty size keeps the old one, and the values after it are kept.
        Answer(Of frmOptions)(Sub(f)
                                  f.txtGenericFileSize.Text = ""
                                  f.txtIEName3.Text = "Other"
                                  f.btnOK.PerformClick()
                              End Sub)
        frm.mnuToolsOptions.PerformClick()
        Assert.Equal(1234L, iGenericValue)
        Assert.Equal("Other", strIEName3)
    End Sub

    <Fact>
    Public Sub WebSearchSendsTheCutTitleAndArtistToTheBrowser()
        ' The search text is expected to drop the braced, bracketed and parenthesised parts,
        ' leaving Best, and then add the album artist.
        Mp3("Band/01.mp3", "One", "Band", "Best {Deluxe} [Disc 1] (Live)", "Band", 1)
        Dim frm As frmMain = ShowMain()
        Dim urls As New List(Of String)
        Answer(Of frmAlbumArt)(Sub(f)
                                   ' The browser control shows the address it was sent as its
                                   ' text, so IE.Text is the search URL.
                                   urls.Add(f.IE.Text)
                                   ' With Various Artists as album artist no name is added, which
                                   ' leaves Best and a space, sent as %20.
                                   f.txtAlbumArtist.Text = "Various Artists"
                                   f.btnSearchIE.PerformClick()
                                   urls.Add(f.IE.Text)
                                   f.btnCancel.PerformClick()
                               End Sub)
        frm.btnFix.PerformClick()

        Assert.Equal({"http://images.google.com/images?q=Best%20Band&as_filetype=jpg", "http://images.google.com/images?q=Best%20&as_filetype=jpg"}, urls)
        ' With no search set up, the dialog still opens and searches for nothing.
        strIEName1 = ""
        Answer(Of frmAlbumArt)(Sub(f)
                                   ' The number of searches, then the browser text; "0" means no
                                   ' entries and an empty address.
                                   urls.Add(f.cmbIESearches.Items.Count & f.IE.Text)
                                   f.btnCancel.PerformClick()
                               End Sub)
        frm.btnFix.PerformClick()
        Assert.Equal("0", urls(2))
    End Sub

    <Fact>
    Public Sub JpegSavedOnTheDesktopBecomesTheArt()
        Mp3("Band/01.mp3", "One", "Band", "Good", "Band", 1)
        Dim frm As frmMain = ShowMain()
        Dim sArt As String = Path.Combine(Desktop, "cover.jpg")
        Dim sBad As String = Path.Combine(Root, "bad.jpg")
        File.WriteAllText(sBad, "no picture")
        Dim chosen As Object = Nothing
        ' Starts non-null so that the Null assert below fails if the answer never ran.
        Dim browseError As Exception = New Exception("Browse was not clicked")
        Answer(Of frmAlbumArt)(Sub(f)
                                   ' Browsing to a file that is no picture shows its error.
                                   Answer(Of Form)(Sub(d)
                                                       ' The match takes any visible form titled Open,
                                                       ' other than frmAlbumArt, as the file dialog; its
                                                       ' editable combo box is the file-name field.
                                                       d.Controls.OfType(Of ComboBox).First(Function(c) c.DropDownStyle = ComboBoxStyle.DropDown).Text = sBad
                                                       d.Controls.OfType(Of Button).First(Function(b) b.Text = "Open").PerformClick()
                                                   End Sub, Function(d) TypeOf d IsNot frmAlbumArt AndAlso d.Text = "Open")
                                   ' Queued for the error box that the file with no picture in it
                                   ' raises.
                                   AnswerMsgBox(DialogResult.OK)
                                   ' Record.Exception keeps anything the browse click throws, so
                                   ' browseError is null only if the bad file ended in the error
                                   ' box rather than an exception.
                                   browseError = Record.Exception(Sub() f.btnBrowse.PerformClick())
                                   Jpeg(sArt, Color.Green)
                                   ' The picture is written only after the dialog is open, and
                                   ' WaitFor pumps messages until its path shows up in
                                   ' picAlbum.Tag.
                                   WaitFor(Function() sArt.Equals(f.picAlbum.Tag))
                                   chosen = f.picAlbum.Tag
                                   f.btnCancel.PerformClick()
                               End Sub)
        frm.btnFix.PerformClick()

        Assert.Null(browseError)
        Assert.Equal(sArt, chosen)
        ' The chosen file also becomes the last art used.
        Assert.Equal(sArt, sPreviousArtFile)
    End Sub

    <Fact>
    Public Sub AboutShowsTheCountOfEditedTracks()
        Mp3("Band/01.mp3", "One", "Band", "Good", "Band", 1)
        Dim frm As frmMain = ShowMain()
        iHowMany = 5
        Dim text As String = Nothing
        Answer(Of frmGoodbye)(Sub(f)
                                  text = f.lblAdvice.Text
                                  f.Button1.PerformClick()
                              End Sub)
        ' About opens frmGoodbye, the same window shown on quitting, which is expected to report
        ' iHowMany.
        frm.mnuAbout.PerformClick()

        Assert.Contains("edited and/or moved 5 tracks", text)
    End Sub

    <Fact>
    Public Sub GoodbyeStartWmpStartsTheMediaPlayer()
        Dim err As Exception = New Exception("Start WMP was not clicked")
        Answer(Of frmGoodbye)(Sub(f)
                                  ' The error starts non-null as in the browse test;
                                  ' Record.Exception clears it only if the click does not throw.
                                  err = Record.Exception(Sub() f.btnWMP.PerformClick())
                                  f.Button1.PerformClick()
                              End Sub)
        Using frm As New frmGoodbye()
            ' ShowDialog runs the modal loop in which the answer's timer ticks.
            frm.ShowDialog()
        End Using

        Assert.Null(err)
    End Sub
End Class
