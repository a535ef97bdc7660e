' Stand-in for the media player's type library (WMPLib), a Windows-only COM library that can't be
' had here. The library is the audio and video files under the user's My Music folder, one for the
' whole process; their attributes come from the files' own tags, read and written with TagLibSharp.
' It plays no sound.
Namespace WMPLib

    Public Interface WindowsMediaPlayer
        ReadOnly Property mediaCollection As IWMPMediaCollection
        ReadOnly Property controls As IWMPControls
        Function newMedia(ByVal bstrURL As String) As IWMPMedia
    End Interface

    Public Interface IWMPMediaCollection
        Function add(ByVal bstrURL As String) As IWMPMedia
        Sub remove(ByVal pItem As IWMPMedia, ByVal varfDeleteFile As Boolean)
        Function getAttributeStringCollection(ByVal bstrAttribute As String, ByVal bstrMediaType As String) As IWMPStringCollection
        Function getByAttribute(ByVal bstrAttribute As String, ByVal bstrValue As String) As IWMPPlaylist
    End Interface

    Public Interface IWMPStringCollection
        ReadOnly Property count As Integer
        Function Item(ByVal lIndex As Integer) As String
    End Interface

    Public Interface IWMPPlaylist
        ReadOnly Property count As Integer
        Function Item(ByVal lIndex As Integer) As IWMPMedia
        Sub setItemInfo(ByVal bstrName As String, ByVal bstrValue As String)
        Sub clear()
    End Interface

    Public Interface IWMPMedia
        ReadOnly Property sourceURL As String
        ReadOnly Property durationString As String
        Function getItemInfo(ByVal bstrItemName As String) As String
        Sub setItemInfo(ByVal bstrItemName As String, ByVal bstrVal As String)
    End Interface

    Public Interface IWMPControls
        ReadOnly Property currentItem As IWMPMedia
        Sub playItem(ByVal pIWMPMedia As IWMPMedia)
        Sub [stop]()
        Sub [next]()
    End Interface

    ''' <summary>
    ''' The library of the process: the media files under My Music, read on first use and again
    ''' when My Music names another folder.
    ''' </summary>
    Friend Module Library
        Private sFolder As String
        Private colItems As List(Of Media)

        Friend Function Items() As List(Of Media)
            Dim sMusic As String = Environment.GetFolderPath(Environment.SpecialFolder.MyMusic)
            If colItems Is Nothing OrElse sMusic <> sFolder Then
                sFolder = sMusic
                colItems = New List(Of Media)
                If IO.Directory.Exists(sMusic) Then
                    ' Added in path order, the order a scan of the folders finds them on Windows.
                    For Each sFile As String In IO.Directory.GetFiles(sMusic, "*", IO.SearchOption.AllDirectories).OrderBy(Function(s) s, StringComparer.Ordinal)
                        Try
                            colItems.Add(New Media(sFile))
                        Catch ex As Exception
                            ' Not an audio or video file.
                        End Try
                    Next
                End If
            End If
            Return colItems
        End Function

        Friend Function Find(ByVal sPath As String) As Media
            Return Items().Find(Function(m) m.sourceURL = sPath)
        End Function
    End Module

    Friend Class Media
        Implements IWMPMedia

        Private Shared ReadOnly TagNames As String() = {"Title", "Artist", "Album", "WM/AlbumArtist", "OriginalIndex"}
        Private ReadOnly sPath As String
        Private ReadOnly sDuration As String
        Private ReadOnly colInfo As New Dictionary(Of String, String)

        ''' <summary>Reads the file's tags; throws for a file that is not audio or video.</summary>
        Friend Sub New(ByVal sFile As String)
            Using f As TagLib.File = TagLib.File.Create(sFile)
                If (f.Properties.MediaTypes And (TagLib.MediaTypes.Audio Or TagLib.MediaTypes.Video)) = 0 Then
                    Throw New TagLib.UnsupportedFormatException(sFile)
                End If
                sPath = sFile
                Dim d As TimeSpan = f.Properties.Duration
                sDuration = String.Format("{0:00}:{1:00}", Math.Floor(d.TotalMinutes), d.Seconds)
                colInfo("Title") = If(f.Tag.Title, "")
                colInfo("Artist") = If(f.Tag.FirstPerformer, "")
                colInfo("Album") = If(f.Tag.Album, "")
                colInfo("WM/AlbumArtist") = If(f.Tag.FirstAlbumArtist, "")
                colInfo("OriginalIndex") = f.Tag.Track.ToString
                colInfo("MediaType") = If((f.Properties.MediaTypes And TagLib.MediaTypes.Video) <> 0, "video", "audio")
                colInfo("WM/WMCollectionID") = ""
                ' The player keeps the collection id of an MP3 in an ID3v2 PRIV frame of 16 bytes.
                Dim id3 As TagLib.Id3v2.Tag = TryCast(f.GetTag(TagLib.TagTypes.Id3v2), TagLib.Id3v2.Tag)
                If id3 IsNot Nothing Then
                    Dim priv As TagLib.Id3v2.PrivateFrame = TagLib.Id3v2.PrivateFrame.Get(id3, "WM/WMCollectionID", False)
                    If priv IsNot Nothing AndAlso priv.PrivateData.Count = 16 Then
                        colInfo("WM/WMCollectionID") = New Guid(priv.PrivateData.Data).ToString("B").ToUpper
                    End If
                End If
            End Using
        End Sub

        Public ReadOnly Property sourceURL As String Implements IWMPMedia.sourceURL
            Get
                Return sPath
            End Get
        End Property

        Public ReadOnly Property durationString As String Implements IWMPMedia.durationString
            Get
                Return sDuration
            End Get
        End Property

        Public Function getItemInfo(ByVal bstrItemName As String) As String Implements IWMPMedia.getItemInfo
            Select Case bstrItemName
                Case "SourceURL"
                    Return sPath
                Case "AlbumID"
                    Return colInfo("Album") & colInfo("WM/AlbumArtist")
            End Select
            Dim sValue As String = Nothing
            colInfo.TryGetValue(bstrItemName, sValue)
            Return If(sValue, "")
        End Function

        ''' <summary>A tag attribute is written to the file at once; any other is kept in memory.</summary>
        Public Sub setItemInfo(ByVal bstrItemName As String, ByVal bstrVal As String) Implements IWMPMedia.setItemInfo
            colInfo(bstrItemName) = bstrVal
            If Array.IndexOf(TagNames, bstrItemName) < 0 Then Return
            Using f As TagLib.File = TagLib.File.Create(sPath)
                Select Case bstrItemName
                    Case "Title"
                        f.Tag.Title = bstrVal
                    Case "Artist"
                        f.Tag.Performers = New String() {bstrVal}
                    Case "Album"
                        f.Tag.Album = bstrVal
                    Case "WM/AlbumArtist"
                        f.Tag.AlbumArtists = New String() {bstrVal}
                    Case "OriginalIndex"
                        f.Tag.Track = CUInt(bstrVal)
                End Select
                f.Save()
            End Using
        End Sub
    End Class

    Friend Class StringCollection
        Implements IWMPStringCollection

        Private ReadOnly colValues As List(Of String)

        Friend Sub New(ByVal values As IEnumerable(Of String))
            colValues = values.ToList()
        End Sub

        Public ReadOnly Property count As Integer Implements IWMPStringCollection.count
            Get
                Return colValues.Count
            End Get
        End Property

        Public Function Item(ByVal lIndex As Integer) As String Implements IWMPStringCollection.Item
            Return colValues(lIndex)
        End Function
    End Class

    Friend Class Playlist
        Implements IWMPPlaylist

        Private colItems As List(Of IWMPMedia)

        Friend Sub New(ByVal items As IEnumerable(Of IWMPMedia))
            colItems = items.ToList()
        End Sub

        Public ReadOnly Property count As Integer Implements IWMPPlaylist.count
            Get
                Return colItems.Count
            End Get
        End Property

        Public Function Item(ByVal lIndex As Integer) As IWMPMedia Implements IWMPPlaylist.Item
            Return colItems(lIndex)
        End Function

        ''' <summary>"SortAttribute" sorts the items by that attribute, numbers as numbers.</summary>
        Public Sub setItemInfo(ByVal bstrName As String, ByVal bstrValue As String) Implements IWMPPlaylist.setItemInfo
            If bstrName = "SortAttribute" Then
                colItems = colItems.OrderBy(Function(m) SortKey(m.getItemInfo(bstrValue)), StringComparer.Ordinal).ToList()
            End If
        End Sub

        Private Shared Function SortKey(ByVal sValue As String) As String
            Dim n As Long
            If Long.TryParse(sValue, n) Then Return n.ToString("D20")
            Return sValue
        End Function

        Public Sub clear() Implements IWMPPlaylist.clear
            colItems.Clear()
        End Sub
    End Class

    Friend Class MediaCollection
        Implements IWMPMediaCollection

        Public Function add(ByVal bstrURL As String) As IWMPMedia Implements IWMPMediaCollection.add
            Dim m As Media = Find(bstrURL)
            If m Is Nothing Then
                m = New Media(bstrURL)
                Items().Add(m)
            End If
            Return m
        End Function

        ''' <summary>Drops the item from the library; the file stays on disk.</summary>
        Public Sub remove(ByVal pItem As IWMPMedia, ByVal varfDeleteFile As Boolean) Implements IWMPMediaCollection.remove
            Items().RemoveAll(Function(m) m.sourceURL = pItem.sourceURL)
        End Sub

        Public Function getAttributeStringCollection(ByVal bstrAttribute As String, ByVal bstrMediaType As String) As IWMPStringCollection Implements IWMPMediaCollection.getAttributeStringCollection
            Return New StringCollection(Items().Where(Function(m) m.getItemInfo("MediaType") = bstrMediaType).Select(Function(m) m.getItemInfo(bstrAttribute)).Distinct().OrderBy(Function(s) s, StringComparer.Ordinal))
        End Function

        Public Function getByAttribute(ByVal bstrAttribute As String, ByVal bstrValue As String) As IWMPPlaylist Implements IWMPMediaCollection.getByAttribute
            Return New Playlist(Items().Where(Function(m) m.getItemInfo(bstrAttribute) = bstrValue))
        End Function
    End Class

    Public Class WindowsMediaPlayerClass
        Implements WindowsMediaPlayer

        Private ReadOnly oControls As New Controls(Me)
        ''' <summary>
        ''' Friend here, unlike the public property of the real class, so only code in the same
        ''' assembly can read or set the playlist.
        ''' </summary>
        Friend Property currentPlaylist As IWMPPlaylist = New Playlist(New IWMPMedia() {})
        Friend Property playing As Boolean
        ''' <summary>Raised when playback starts, stops or moves to another item.</summary>
        Friend Event PlayChange(ByVal bItemChanged As Boolean)

        Public ReadOnly Property mediaCollection As IWMPMediaCollection Implements WindowsMediaPlayer.mediaCollection
            Get
                Return New MediaCollection
            End Get
        End Property

        Public ReadOnly Property controls As IWMPControls Implements WindowsMediaPlayer.controls
            Get
                Return oControls
            End Get
        End Property

        Public Function newMedia(ByVal bstrURL As String) As IWMPMedia Implements WindowsMediaPlayer.newMedia
            Return If(Find(bstrURL), New Media(bstrURL))
        End Function

        Friend Sub OnPlayChange(ByVal bItemChanged As Boolean)
            RaiseEvent PlayChange(bItemChanged)
        End Sub
    End Class

    Friend Class Controls
        Implements IWMPControls

        Private ReadOnly oPlayer As WindowsMediaPlayerClass
        Private mCurrent As IWMPMedia

        Friend Sub New(ByVal player As WindowsMediaPlayerClass)
            oPlayer = player
        End Sub

        Public ReadOnly Property currentItem As IWMPMedia Implements IWMPControls.currentItem
            Get
                Return mCurrent
            End Get
        End Property

        Public Sub playItem(ByVal pIWMPMedia As IWMPMedia) Implements IWMPControls.playItem
            mCurrent = pIWMPMedia
            oPlayer.playing = True
            oPlayer.OnPlayChange(True)
        End Sub

        Public Sub [stop]() Implements IWMPControls.stop
            oPlayer.playing = False
            oPlayer.OnPlayChange(False)
        End Sub

        ''' <summary>Plays the item after the current one in the current playlist.</summary>
        Public Sub [next]() Implements IWMPControls.next
            Dim pl As IWMPPlaylist = oPlayer.currentPlaylist
            For i As Integer = 0 To pl.count - 2
                If pl.Item(i) Is mCurrent Then
                    playItem(pl.Item(i + 1))
                    Return
                End If
            Next
        End Sub
    End Class

End Namespace
