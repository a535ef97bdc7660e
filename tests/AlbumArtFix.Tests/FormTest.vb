''' <summary>
''' Each test gets its own music, desktop, pictures and target folders, the settings that Main
''' loads by default, and helpers that answer the program's dialogs as a user would.
''' </summary>
Public MustInherit Class FormTest
    Implements IDisposable

    Protected ReadOnly Root As String = Path.Combine(Path.GetTempPath(), "aaf" & Guid.NewGuid().ToString("N"))
    Protected ReadOnly Music As String = Path.Combine(Root, "Music")
    Protected ReadOnly Desktop As String = Path.Combine(Root, "Desktop")
    Protected ReadOnly Target As String = Path.Combine(Root, "Target")

    Protected Sub New()
        For Each sName As String In {"Music", "Desktop", "Pictures"}
            Directory.CreateDirectory(Path.Combine(Root, sName))
            ' Mono reads My Music, Desktop and My Pictures from these at every call.
            Environment.SetEnvironmentVariable("XDG_" & sName.ToUpper & "_DIR", Path.Combine(Root, sName))
        Next
        ' A control touched from a thread other than its own throws, so such a fault shows.
        Control.CheckForIllegalCrossThreadCalls = True
        bBuiltInBrowser = True
        sdefaultLocation = Target
        bCheckWrongAlbumArtist = True
        bCheckNoAlbumArtist = True
        bCheckNoAlbumArt = True
        bCheckSuspiciousAlbumArt = True
        bcheckNoTrackNum = True
        bCheckFalseTrackNum = True
        bcheckWrongAlbumLocation = True
        iGenericValue = 19460
        strIEName1 = "Google"
        strIEURL1 = "http://images.google.com/images?q=%SEARCHTEXT%&as_filetype=jpg"
        strIEName2 = "" : strIEName3 = "" : strIEName4 = "" : strIEName5 = ""
        iHowMany = 0
        sPreviousArtFile = Nothing
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
            f.Dispose()
        Next
        Directory.Delete(Root, True)
    End Sub

    ''' <summary>Writes a 5-second MP3 with these tags under the music folder.</summary>
    Protected Function Mp3(ByVal sRelative As String, ByVal sTitle As String, ByVal sArtist As String, ByVal sAlbum As String, ByVal sAlbumArtist As String, ByVal iTrack As Integer, Optional ByVal sCollectionID As String = Nothing) As String
        Dim sPath As String = Path.Combine(Music, sRelative)
        Directory.CreateDirectory(Path.GetDirectoryName(sPath))
        Dim frame(416) As Byte
        frame(0) = &HFF : frame(1) = &HFB : frame(2) = &H90 : frame(3) = &H64
        Using s As New FileStream(sPath, FileMode.Create)
            For i As Integer = 1 To 200
                s.Write(frame, 0, frame.Length)
            Next
        End Using
        Using f As TagLib.File = TagLib.File.Create(sPath)
            f.Tag.Title = sTitle
            If sArtist <> "" Then f.Tag.Performers = {sArtist}
            f.Tag.Album = sAlbum
            If sAlbumArtist <> "" Then f.Tag.AlbumArtists = {sAlbumArtist}
            f.Tag.Track = CUInt(iTrack)
            If sCollectionID IsNot Nothing Then
                Dim id3 As TagLib.Id3v2.Tag = CType(f.GetTag(TagLib.TagTypes.Id3v2, True), TagLib.Id3v2.Tag)
                TagLib.Id3v2.PrivateFrame.Get(id3, "WM/WMCollectionID", True).PrivateData = New TagLib.ByteVector(New Guid(sCollectionID).ToByteArray())
            End If
            f.Save()
        End Using
        Return sPath
    End Function

    Protected Shared Function Tags(ByVal sPath As String) As TagLib.Tag
        Using f As TagLib.File = TagLib.File.Create(sPath)
            Return f.Tag
        End Using
    End Function

    ''' <summary>Writes a small JPEG of one colour.</summary>
    Protected Shared Function Jpeg(ByVal sPath As String, ByVal c As Color) As String
        Directory.CreateDirectory(Path.GetDirectoryName(sPath))
        Using bmp As New Bitmap(20, 20)
            Using g As Graphics = Graphics.FromImage(bmp)
                g.Clear(c)
            End Using
            bmp.Save(sPath, Imaging.ImageFormat.Jpeg)
        End Using
        Return sPath
    End Function

    ''' <summary>The main window, created and shown as Main does.</summary>
    Protected Shared Function ShowMain() As frmMain
        Dim frm As New frmMain()
        frm.Show()
        Return frm
    End Function

    ''' <summary>
    ''' Once a form of type T (that match accepts) is open, runs the action on it from inside the
    ''' loop that shows it, as a user's click would.
    ''' </summary>
    Protected Shared Sub Answer(Of T As Form)(ByVal action As Action(Of T), Optional ByVal match As Func(Of T, Boolean) = Nothing)
        Dim tmr As New Timer With {.Interval = 50}
        AddHandler tmr.Tick, Sub()
                                 For Each f As Form In Application.OpenForms
                                     Dim frm As T = TryCast(f, T)
                                     If frm IsNot Nothing AndAlso frm.Visible AndAlso (match Is Nothing OrElse match(frm)) Then
                                         tmr.Dispose()
                                         action(frm)
                                         Return
                                     End If
                                 Next
                             End Sub
        tmr.Start()
    End Sub

    ''' <summary>Answers the next message box with this button.</summary>
    Protected Shared Sub AnswerMsgBox(ByVal result As DialogResult)
        Answer(Of Form)(Sub(f) f.DialogResult = result, Function(f) f.GetType().Name = "MessageBoxForm")
    End Sub

    Protected Shared Sub WaitFor(ByVal condition As Func(Of Boolean))
        Dim until As Date = Now.AddSeconds(10)
        Do Until condition() OrElse Now > until
            Application.DoEvents()
            Threading.Thread.Sleep(20)
        Loop
        Assert.True(condition())
    End Sub

    Protected Shared Function Rows(ByVal frm As frmMain, ByVal iColumn As Integer) As String()
        Return frm.lstTracks.Items.Cast(Of ListViewItem).Select(Function(i) i.SubItems(iColumn).Text).ToArray()
    End Function
End Class
