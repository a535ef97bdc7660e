' Loads the program's options from the Visual Basic per-user settings store into public module
' fields that the forms share, runs the main form and then a goodbye form, and afterwards writes
' those fields back under the same keys. GetBitMap returns an in-memory copy of an image file and
' releases the file itself. The save step runs only after both forms have closed, so changes made
' while the program runs are persisted only on a normal exit.
Option Strict On
Option Explicit On

Imports WMPLib

Friend Module Main

    ''' <summary>
    ''' Current-album details and the b-prefixed result flags are shared state for the forms; Main
    ''' neither reads nor writes them.
    ''' </summary>
    Public currentAlbum As String
    Public currentAlbumTitle As String
    Public currentAlbumLocation As String
    Public currentAlbumArtist As String
    Public currentGUID As String
    Public bWrongAlbumArtist As Boolean
    Public bNoAlbumArtist As Boolean
    Public bNoAlbumArt As Boolean
    Public bCheck As Boolean = False
    Public bSuspiciousAlbumArt As Boolean
    Public bWrongAlbumLocation As Boolean
    Public bShowStopper As Boolean
    Public bNoTrackNum As Boolean
    Public bFalseTrackOrder As Boolean
    Public bBuiltInBrowser As Boolean
    Public currentAlbumID As String
    ''' <summary>
    ''' The bCheck fields are the user's choice of which tests to run; Main loads them at start and
    ''' saves them at exit.
    ''' </summary>
    Public bCheckWrongAlbumArtist As Boolean
    Public bCheckNoAlbumArtist As Boolean
    Public bCheckNoAlbumArt As Boolean
    Public bCheckSuspiciousAlbumArt As Boolean
    Public bcheckNoTrackNum As Boolean
    Public bCheckFalseTrackNum As Boolean
    Public bcheckWrongAlbumLocation As Boolean
    Public iGenericValue As Long
    ''' <summary>
    ''' Five name and URL pairs of search slots, loaded and saved in matching order.
    ''' </summary>
    Public strIEName1 As String
    Public strIEName2 As String
    Public strIEName3 As String
    Public strIEName4 As String
    Public strIEName5 As String
    Public strIEURL1 As String
    Public strIEURL2 As String
    Public strIEURL3 As String
    Public strIEURL4 As String
    Public strIEURL5 As String
    Public sPreviousArtFile As String
    Public iHowMany As Integer
    Public sdefaultLocation As String
    
    ''' <summary>
    ''' Copying into a new Bitmap and disposing the original releases the lock that Image.FromFile
    ''' keeps on the file, so the file can be replaced or deleted while the copy is shown. A missing
    ''' or unreadable file makes FromFile throw, and nothing here catches it.
    ''' </summary>
    Public Function GetBitMap(ByVal sFileName As String) As System.Drawing.Image

        Dim newImage As System.Drawing.Image
        Dim newBitmap As System.Drawing.Bitmap

        newImage = Image.FromFile(sFileName)
        newBitmap = New Bitmap(newImage, newImage.Width, newImage.Height)
        newImage.Dispose()

        Return newBitmap

    End Function

    Public Sub Main()
        Dim mainForm As New AlbumArtFix.frmMain()
        Dim goodbyeBox As New AlbumArtFix.frmGoodbye()

        ' Defaults are passed as CStr(True), which is "True", so CBool reads them back; a stored
        ' value that is not a valid Boolean string makes CBool throw.
        bBuiltInBrowser = CBool(GetSetting("AlbumArtFix", "Settings", "UseBuiltInBrowser", CStr(True)))

        ' With no saved value, the target folder falls back to the user's My Music folder.
        sdefaultLocation = GetSetting("AlbumArtFix", "Settings", "TargetLocation", System.Environment.GetFolderPath(Environment.SpecialFolder.MyMusic))

        bCheckWrongAlbumArtist = CBool(GetSetting("AlbumArtFix", "Settings", "CheckWrongAlbumArtist", CStr(True)))
        bCheckNoAlbumArtist = CBool(GetSetting("AlbumArtFix", "Settings", "CheckNoAlbumArtist", CStr(True)))
        ' The key "CheckCheckNoAlbumArt" is also used when saving, so reading and writing stay
        ' paired and both lines must change together.
        bCheckNoAlbumArt = CBool(GetSetting("AlbumArtFix", "Settings", "CheckCheckNoAlbumArt", CStr(True)))
        bCheckSuspiciousAlbumArt = CBool(GetSetting("AlbumArtFix", "Settings", "CheckSuspiciousAlbumArt", CStr(True)))
        bcheckNoTrackNum = CBool(GetSetting("AlbumArtFix", "Settings", "CheckNoTrackNum", CStr(True)))
        bCheckFalseTrackNum = CBool(GetSetting("AlbumArtFix", "Settings", "CheckFalseTrackNum", CStr(True)))
        bcheckWrongAlbumLocation = CBool(GetSetting("AlbumArtFix", "Settings", "checkWrongAlbumLocation", CStr(True)))
        ' The default of 19460 is kept as text and converted to Long; the save step writes it back
        ' under the same key.
        iGenericValue = CLng(GetSetting("AlbumArtFix", "Settings", "GenericAlbumArtFileSize", CStr(19460)))

        strIEName1 = GetSetting("AlbumArtFix", "Settings", "InternetSearchName1", "Google")
        strIEName2 = GetSetting("AlbumArtFix", "Settings", "InternetSearchName2", "WalMart")
        strIEName3 = GetSetting("AlbumArtFix", "Settings", "InternetSearchName3", "CoverTarget")
        ' Slots 4 and 5 default to empty strings, so only the first three slots have a preset name
        ' and URL.
        strIEName4 = GetSetting("AlbumArtFix", "Settings", "InternetSearchName4", "")
        strIEName5 = GetSetting("AlbumArtFix", "Settings", "InternetSearchName5", "")

        ' Each default URL contains a %SEARCHTEXT% token.
        strIEURL1 = GetSetting("AlbumArtFix", "Settings", "InternetSearchURL1", "http://images.google.com/images?q=%SEARCHTEXT%&as_filetype=jpg")
        strIEURL2 = GetSetting("AlbumArtFix", "Settings", "InternetSearchURL2", "http://www.walmart.com/catalog/search-ng.gsp?search_constraint=4104&search_query=%SEARCHTEXT%&ics=20&ico=0")
        strIEURL3 = GetSetting("AlbumArtFix", "Settings", "InternetSearchURL3", "http://covertarget.com/search.php?search=%SEARCHTEXT%&cat=1")
        strIEURL4 = GetSetting("AlbumArtFix", "Settings", "InternetSearchURL4", "")
        strIEURL5 = GetSetting("AlbumArtFix", "Settings", "InternetSearchURL5", "")

        ' The counter is read as Integer and written back unchanged unless a form changes
        ' iHowMany.
        iHowMany = CInt(GetSetting("AlbumArtFix", "Settings", "Counter", CStr(0)))

        ' Application.Run blocks until mainForm closes, so the goodbye form starts only after
        ' that, and the saves below run only after both have closed.
        Application.Run(mainForm)
        Application.Run(goodbyeBox)

        ' Every key loaded above is written back from its field, so edits the forms make to these
        ' fields become the next run's values.
        SaveSetting("AlbumArtFix", "Settings", "TargetLocation", sdefaultLocation)

        SaveSetting("AlbumArtFix", "Settings", "CheckWrongAlbumArtist", CStr(bCheckWrongAlbumArtist))
        SaveSetting("AlbumArtFix", "Settings", "CheckNoAlbumArtist", CStr(bCheckNoAlbumArtist))
        SaveSetting("AlbumArtFix", "Settings", "CheckCheckNoAlbumArt", CStr(bCheckNoAlbumArt))
        SaveSetting("AlbumArtFix", "Settings", "CheckSuspiciousAlbumArt", CStr(bCheckSuspiciousAlbumArt))
        SaveSetting("AlbumArtFix", "Settings", "CheckNoTrackNum", CStr(bcheckNoTrackNum))
        SaveSetting("AlbumArtFix", "Settings", "CheckFalseTrackNum", CStr(bCheckFalseTrackNum))
        SaveSetting("AlbumArtFix", "Settings", "checkWrongAlbumLocation", CStr(bcheckWrongAlbumLocation))
        SaveSetting("AlbumArtFix", "Settings", "GenericAlbumArtFileSize", CStr(iGenericValue))

        SaveSetting("AlbumArtFix", "Settings", "Counter", CStr(iHowMany))

        SaveSetting("AlbumArtFix", "Settings", "InternetSearchName1", strIEName1)
        SaveSetting("AlbumArtFix", "Settings", "InternetSearchName2", strIEName2)
        SaveSetting("AlbumArtFix", "Settings", "InternetSearchName3", strIEName3)
        SaveSetting("AlbumArtFix", "Settings", "InternetSearchName4", strIEName4)
        SaveSetting("AlbumArtFix", "Settings", "InternetSearchName5", strIEName5)

        SaveSetting("AlbumArtFix", "Settings", "InternetSearchURL1", strIEURL1)
        SaveSetting("AlbumArtFix", "Settings", "InternetSearchURL2", strIEURL2)
        SaveSetting("AlbumArtFix", "Settings", "InternetSearchURL3", strIEURL3)
        SaveSetting("AlbumArtFix", "Settings", "InternetSearchURL4", strIEURL4)
        SaveSetting("AlbumArtFix", "Settings", "InternetSearchURL5", strIEURL5)

        SaveSetting("AlbumArtFix", "Settings", "UseBuiltInBrowser", CStr(bBuiltInBrowser))

    End Sub


End Module
