Imports System.IO

Partial Public Class frmAlbumArt

    Public MyWatcher As FileSystemWatcher
    Public MyWatcher2 As FileSystemWatcher

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

    Private Sub btnBrowse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBrowse.Click
        Dim odlg As New OpenFileDialog()
        odlg.CheckFileExists = True
        odlg.DefaultExt = ".jpg"
        odlg.Filter = "Album Art Files (*.jpg)|*.jpg|All files (*.*)|*.*"
        If odlg.ShowDialog() = DialogResult.OK Then
            ' Recorded before the load is tried, so "Same Art" reuses this file even if it fails
            ' to load.
            sPreviousArtFile = odlg.FileName
            Try
                picAlbum.Image = GetBitMap(odlg.FileName)
                Me.picAlbum.Tag = odlg.FileName
            Catch ex As Exception
                MsgBox(ex.GetBaseException.Message, MsgBoxStyle.Exclamation + MsgBoxStyle.OKOnly, "Error reading file")
            End Try
        End If
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        ' If at the end of the process it is determined we will move the files to another disk raise a warning
        If chkFixLocation.Checked AndAlso Path.GetPathRoot(currentAlbumLocation).ToLower <> Path.GetPathRoot(Me.txtLocation.Text).ToLower Then
            Dim messageboxtext As String = "The location of the tracks is on another disk than the location you have set in File Locations. Do you really want to move all the files to new location?"
            If MsgBox(messageboxtext, MsgBoxStyle.YesNo + MsgBoxStyle.Exclamation, "WARNING") = MsgBoxResult.No Then
                Me.txtLocation.Focus()
                Exit Sub
            End If
        End If
        ' Close alone looks the same as Cancel or the close box. The Tag is what marks that the
        ' user confirmed.
        Me.btnOK.Tag = "OK"
        Me.Close()
    End Sub

    Private Sub frmAlbumArt_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'Instanciate the FileSystemWatcher
        Try
            'Instanciate the watcher
            MyWatcher = New FileSystemWatcher()

            'Path = folder to track
            MyWatcher.Path = System.Environment.GetFolderPath(Environment.SpecialFolder.Desktop)

            'IncludeSubdirectories = including subdirectories, default false, optional
            MyWatcher.IncludeSubdirectories = False

            'Add eventhandlers, which kind off actions you want to handle
            AddHandler MyWatcher.Created, AddressOf FileMonitorFileAdded
            ' Changed is routed here as well, so a file written in several steps can be loaded
            ' more than once. The last load wins.
            AddHandler MyWatcher.Changed, AddressOf FileMonitorFileAdded

            ' Events arrive on this form's thread, where the picture box may be touched.
            MyWatcher.SynchronizingObject = Me
            'EnableRaisingEvents = Start monitoring
            MyWatcher.EnableRaisingEvents = True

            'Instanciate the watcher
            MyWatcher2 = New FileSystemWatcher()

            'Path = folder to track
            MyWatcher2.Path = System.Environment.GetFolderPath(Environment.SpecialFolder.MyPictures)

            'IncludeSubdirectories = including subdirectories, default false, optional
            MyWatcher2.IncludeSubdirectories = False

            'Add eventhandlers, which kind off actions you want to handle
            AddHandler MyWatcher2.Created, AddressOf FileMonitorFileAdded
            AddHandler MyWatcher2.Changed, AddressOf FileMonitorFileAdded

            MyWatcher2.SynchronizingObject = Me
            'EnableRaisingEvents = Start monitoring
            MyWatcher2.EnableRaisingEvents = True

        Catch ex As Exception
        End Try

        'Fill the combobox
        Me.cmbIESearches.Items.Clear()
        If strIEName1 <> "" And strIEURL1 <> "" Then
            Me.cmbIESearches.Items.Add(strIEName1)
        End If
        If strIEName2 <> "" And strIEURL2 <> "" Then
            Me.cmbIESearches.Items.Add(strIEName2)
        End If
        If strIEName3 <> "" And strIEURL3 <> "" Then
            Me.cmbIESearches.Items.Add(strIEName3)
        End If
        If strIEName4 <> "" And strIEURL4 <> "" Then
            Me.cmbIESearches.Items.Add(strIEName4)
        End If
        If strIEName5 <> "" And strIEURL5 <> "" Then
            Me.cmbIESearches.Items.Add(strIEName5)
        End If
        ' With no search that has both a name and a URL, the list stays empty and nothing is
        ' selected.
        If Me.cmbIESearches.Items.Count > 0 Then Me.cmbIESearches.SelectedIndex = 0


        Me.AcceptButton = Me.btnOK
        ' Starts the art search as soon as the dialog opens when art is to be fixed.
        If Me.chkChangeAlbumArt.Checked Then
            Me.IeNow()
        End If
    End Sub

    Private Sub FileMonitorFileAdded(ByVal sender As System.Object, ByVal e As System.IO.FileSystemEventArgs)
        Dim i As Short
        Dim bLoadSuccessful As Boolean

        i = 0
        bLoadSuccessful = False

        Dim sFile As String = e.FullPath
        ' Any path containing ".jpg" in any case passes, not only ones ending in it, so a file
        ' like "x.jpg.tmp" is also tried.
        If InStr(sFile, ".jpg", CompareMethod.Text) > 0 Then
            Application.DoEvents()
            Application.DoEvents()
            Application.DoEvents()
            Application.DoEvents()
            Application.DoEvents()
            ' Tries the read up to 5 times with no pause, stopping at the first success. If all 5
            ' fail, the picture is left as it was.
            Do
                Try
                    ' Read the artwork into the picturebox
                    picAlbum.Image = GetBitMap(sFile)
                    Me.picAlbum.Tag = sFile
                    bLoadSuccessful = True
                    ' Tell main screen where we got the art from
                    sPreviousArtFile = sFile
                    Me.Activate()
                    Console.WriteLine("Active form")
                    Me.BringToFront()
                Catch ex As Exception
                    i = i + 1
                End Try
            Loop Until bLoadSuccessful = True Or i = 5
        End If
    End Sub

    Private Sub btnSameAlbumArt_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSameAlbumArt.Click
        ' A missing or unset previous file makes the button do nothing.
        If File.Exists(sPreviousArtFile) = False Then
            Exit Sub
        End If
        Try
            picAlbum.Image = GetBitMap(sPreviousArtFile)
            Me.picAlbum.Tag = sPreviousArtFile
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation + MsgBoxStyle.OKOnly, "Error reading file")
        End Try
    End Sub

    Private Sub chkFixAlbumArtist_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkFixAlbumArtist.CheckedChanged
        If chkFixAlbumArtist.Checked = True Then
            ' Any fix turns this box on. Unchecking the fix does not turn it off again.
            chkNewGUID.Checked = True
        End If
    End Sub

    Private Sub chkFixAlbumTitle_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkFixAlbumTitle.CheckedChanged
        If chkFixAlbumTitle.Checked = True Then
            chkNewGUID.Checked = True
        End If
    End Sub

    Private Sub chkChangeAlbumArt_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkChangeAlbumArt.CheckedChanged
        If chkChangeAlbumArt.Checked = True Then
            chkNewGUID.Checked = True
        End If
    End Sub

    Private Sub btnbrowseFolder_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnbrowseFolder.Click
        Dim oDlg As New FolderBrowserDialog
        Try
            With oDlg
                .Description = "Select the root path where all your media tracks should be stored. Your files will be stored in %YOURSELECTEDROOTPATH%\ARTISTS\ALBUM."
                .SelectedPath = txtLocation.Text
                If .ShowDialog = DialogResult.OK Then
                    Me.txtLocation.Text = .SelectedPath
                End If
            End With
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub lblProblems_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblProblems.Click
        ' Undocumented feature: increase the height of this form
        If Me.Height = 240 Then
            Me.lblProblems.Text = "Right-click the image (preferably 200 by 200 pixels and of the .JPG filetype) and save it to your desktop"
            Me.Height = 600
        End If
    End Sub


    Private Sub txtAlbum_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtAlbum.TextChanged
        ' TextChanged also fires when the text is set from code, so filling in a different value
        ' checks these boxes.
        Me.chkFixAlbumTitle.Checked = True
        Me.chkFixLocation.Checked = True ' of course when changing the title, we also should change the location
    End Sub

    Private Sub txtAlbumArtist_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtAlbumArtist.TextChanged
        Me.chkFixAlbumArtist.Checked = True
        Me.chkFixLocation.Checked = True ' of course when changing the album artist, we also should change the location
    End Sub

    Private Sub btnSearchIE_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSearchIE.Click
        Me.IeNow()
    End Sub

    Public Sub IeNow()
        Dim iIndex As Integer
        Dim sURL As String
        Dim sSearch As String

        Select Case cmbIESearches.SelectedIndex
            Case 0
                sURL = strIEURL1

            Case 1
                sURL = strIEURL2

            Case 2
                sURL = strIEURL3

            Case 3
                sURL = strIEURL4

            Case 4
                sURL = strIEURL5

            Case Else
                ' No search is set up, so there is nothing to search with.
                Exit Sub
        End Select

        ' Cut from first ( and do not include it and what follows
        ' Cut from first [ and do not include it and what follows
        ' Cut from first { and do not include it and what follows
        sSearch = Me.txtAlbum.Text
        ' InStr is 1-based, so iIndex - 1 is the length kept. Example: "Abbey Road (Remastered)
        ' [Disc 1]" becomes "Abbey Road".
        iIndex = InStr(sSearch, "(")
        If iIndex > 0 Then
            sSearch = sSearch.Substring(0, iIndex - 1).Trim
        End If
        iIndex = InStr(sSearch, "[")
        If iIndex > 0 Then
            sSearch = sSearch.Substring(0, iIndex - 1).Trim
        End If
        iIndex = InStr(sSearch, "{")
        If iIndex > 0 Then
            sSearch = sSearch.Substring(0, iIndex - 1).Trim
        End If


        ' "Various Artists" is left out of the search. Example: "Abbey Road" with artist "The
        ' Beatles" gives "Abbey Road The Beatles". An empty or omitted artist leaves a trailing
        ' space.
        sSearch = (sSearch & " ") & IIf(Me.txtAlbumArtist.Text = "Various Artists", "", Me.txtAlbumArtist.Text)

        Dim sNew As String
        ' The search text goes into the URL escaped, so "&" or "#" in a name stays in the search.
        sNew = sURL.Replace("%SEARCHTEXT%", Uri.EscapeDataString(sSearch))

        If bBuiltInBrowser = True Then
            Me.IE.Navigate(sNew)
        Else
            Dim objProcess As New Process()
            ' Starting a URL as FileName opens it with the shell's default handler.
            objProcess.StartInfo.FileName = sNew
            objProcess.Start()
        End If
    End Sub
End Class
