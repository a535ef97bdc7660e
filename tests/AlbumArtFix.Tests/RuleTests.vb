''' <summary>The rules that the jobs rest on: diagnosis, art lookup and art copying.</summary>
Public Class RuleTests
    Inherits FormTest

    ''' <summary>
    ''' Creates one MP3 per entry of artists, named by its index and numbered from tracks at the
    ''' same index, so tracks must be at least as long as artists; a red Folder.jpg is added unless
    ''' bArt is False.
    ''' </summary>
    Private Sub Album(ByVal sAlbum As String, ByVal sAlbumArtist As String, ByVal artists As String(), ByVal tracks As Integer(), Optional ByVal bArt As Boolean = True)
        For i As Integer = 0 To artists.Length - 1
            Mp3(sAlbum & "/" & i & ".mp3", "Song" & i, artists(i), sAlbum, sAlbumArtist, tracks(i))
        Next
        If bArt Then Jpeg(Path.Combine(Music, sAlbum, "Folder.jpg"), Color.Red)
    End Sub

    <Fact>
    Public Sub FindTracksFlagsEachProblemWhoseCheckIsOn()
        Album("Missing", "Band", {"Band"}, {1})
        Album("Mix", "Band", {"A", "B", "C"}, {1, 2, 3})
        Album("Va", "Various Artists", {"A", "B"}, {1, 2})
        Album("Ost", "Original Soundtrack", {"A", "B"}, {1, 2})
        Album("Repeat", "Band", {"A", "A", "A", "B"}, {1, 2, 3, 4})
        Album("NoAa", "", {"Band"}, {1})
        Album("NoArt", "Band", {"Band"}, {1}, False)
        Album("Generic", "Band", {"Band"}, {1})
        ' Appending text changes the file's length, and storing that length in iGenericValue makes
        ' the diagnosis report this album's art as generic.
        File.AppendAllText(Path.Combine(Music, "Generic", "Folder.jpg"), "generic")
        iGenericValue = New FileInfo(Path.Combine(Music, "Generic", "Folder.jpg")).Length
        Album("Split", "Band", {"Band"}, {1})
        ' A second track in the cd2 subfolder, numbered 2, makes the album's tracks span two
        ' folders.
        Mp3("Split/cd2/1.mp3", "Song1", "Band", "Split", "Band", 2)
        ' Track numbers 1, 2, 4 leave a gap at 3.
        Album("Gap", "Band", {"Band", "Band", "Band"}, {1, 2, 4})
        Album("Zero", "Band", {"Band", "Band", "Band"}, {1, 0, 2})
        ' An empty artist plus a "Band - Title" style title checks that the artist is taken from
        ' the title: the grid's column 3 gets "Some Band" and column 1 gets "Intro", and no
        ' problem is reported.
        Album("Named", "Band", {""}, {1})
        Using f As TagLib.File = TagLib.File.Create(Path.Combine(Music, "Named", "0.mp3"))
            f.Tag.Title = "Some Band - Intro"
            f.Save()
        End Using
        Dim frm As frmMain = ShowMain()
        ' The file is deleted only after the main form has loaded, so the album is still listed
        ' but its track is gone.
        File.Delete(Path.Combine(Music, "Missing", "0.mp3"))
        ' Selects the combo entry "Album (AlbumArtist)", refreshes, and returns the problem text
        ' shown for it.
        Dim show As Func(Of String, String) = Function(sAlbum)
                                                   frm.cmbAlbums.SelectedItem = sAlbum
                                                   frm.btnRefresh.PerformClick()
                                                   Return frm.lblProblems.Text
                                               End Function

        Assert.Contains("tracks do not seem to exist", show("Missing (Band)"))
        Assert.StartsWith("This album contains more than 1 artists, but", show("Mix (Band)"))
        ' Compilation artists allow several track artists, and "Repeat" (A three times, B once)
        ' also passes, unlike "Mix" with three different artists.
        Assert.Equal("This album seems to be OK.", show("Va (Various Artists)"))
        Assert.Equal("This album seems to be OK.", show("Ost (Original Soundtrack)"))
        Assert.Equal("This album seems to be OK.", show("Repeat (Band)"))
        ' Each single-problem message ends with one vbCrLf.
        Assert.Equal("This album contains no Album Artist." & vbCrLf, show("NoAa ()"))
        Assert.Equal("This album contains no Album Art." & vbCrLf, show("NoArt (Band)"))
        Assert.Equal("This album probably contains generic Album Art." & vbCrLf, show("Generic (Band)"))
        Assert.Equal("This album's tracks are not residing in 1 folder." & vbCrLf, show("Split (Band)"))
        Assert.Equal("This album's track numbers are not sequential." & vbCrLf, show("Gap (Band)"))
        Assert.StartsWith("This album contains track numbers with invalid values.", show("Zero (Band)"))
        Assert.Equal("This album seems to be OK.", show("Named (Band)"))
        Assert.Equal({"Some Band"}, Rows(frm, 3))
        Assert.Equal({"Intro"}, Rows(frm, 1))
        ' With this check off, the same album is no longer flagged.
        bCheckNoAlbumArtist = False
        Assert.Equal("This album seems to be OK.", show("NoAa ()"))
    End Sub

    <Fact>
    Public Sub AlbumArtIsTheCollectionsLargeArtThenFolderJpgThenNone()
        Const ID As String = "{0D5E1C3A-7B2F-4C11-9E0A-2B3C4D5E6F70}"
        ' The ID is passed into the track's tag, and the form later exposes it as currentGUID.
        Dim sTrack As String = Mp3("Band/01.mp3", "One", "Band", "Good", "Band", 1, ID)
        Dim sLarge As String = Jpeg(Path.Combine(Music, "Band", "AlbumArt_" & ID & "_Large.jpg"), Color.Red)
        Dim sFolder As String = Jpeg(Path.Combine(Music, "Band", "Folder.jpg"), Color.Blue)
        Dim frm As frmMain = ShowMain()

        Assert.Equal(ID, currentGUID)
        ' Lookup order is AlbumArt_{GUID}_Large.jpg, then Folder.jpg, then an empty string when
        ' neither exists.
        Assert.Equal(sLarge, frm.GetAlbumArt(sTrack, currentGUID))
        File.Delete(sLarge)
        Assert.Equal(sFolder, frm.GetAlbumArt(sTrack, currentGUID))
        File.Delete(sFolder)
        Assert.Equal("", frm.GetAlbumArt(sTrack, currentGUID))
    End Sub

    <Fact>
    Public Sub GenericArtIsReplacedWithoutAskingAndOtherArtKeptWhenTheUserSaysNo()
        Album("Generic", "Band", {"Band"}, {1})
        File.AppendAllText(Path.Combine(Music, "Generic", "Folder.jpg"), "generic")
        iGenericValue = New FileInfo(Path.Combine(Music, "Generic", "Folder.jpg")).Length
        Album("Kept", "Band", {"Band"}, {1})
        For Each sAlbum As String In {"Generic", "Kept"}
            ' AlbumArtSmall.jpg gets the same bytes as Folder.jpg, so both art files of each album
            ' are checked afterwards.
            File.Copy(Path.Combine(Music, sAlbum, "Folder.jpg"), Path.Combine(Music, sAlbum, "AlbumArtSmall.jpg"))
        Next
        ' The new blue image becomes the previously used art file that the dialog's same-art
        ' button reuses.
        sPreviousArtFile = Jpeg(Path.Combine(Root, "new.jpg"), Color.Blue)
        Dim newArt As Byte() = File.ReadAllBytes(sPreviousArtFile)
        Dim keptArt As Byte() = File.ReadAllBytes(Path.Combine(Music, "Kept", "Folder.jpg"))
        Dim frm As frmMain = ShowMain()
        ' Queues answers for the art dialog before FixAlbum opens it, then waits until the album
        ' is reported OK.
        Dim fix As Action = Sub()
                                Answer(Of frmAlbumArt)(Sub(f)
                                                           f.chkChangeAlbumArt.Checked = True
                                                           f.btnSameAlbumArt.PerformClick()
                                                           f.btnOK.PerformClick()
                                                       End Sub)
                                frm.FixAlbum()
                                WaitFor(Function() frm.lblProblems.Text = "This album seems to be OK.")
                            End Sub

        ' Fixes the generic album, which needs no message box.
        fix()
        frm.btnNextAlbum.PerformClick()
        ' The No answer is queued for the second album, whose art is not generic, so its existing
        ' art is kept.
        AnswerMsgBox(DialogResult.No)
        fix()

        ' The generic album's two art files hold the new image, while the kept album's files are
        ' unchanged.
        For Each sFile As String In {"Folder.jpg", "AlbumArtSmall.jpg"}
            Assert.Equal(newArt, File.ReadAllBytes(Path.Combine(Music, "Generic", sFile)))
            Assert.Equal(keptArt, File.ReadAllBytes(Path.Combine(Music, "Kept", sFile)))
        Next
    End Sub
End Class
