''' <summary>
''' Options form whose folder button opens a folder browser, starting at the current location text,
''' and writes the chosen root path back into that text box.
''' </summary>
Public Class frmOptions

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    Private Sub btnbrowseFolder_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnbrowseFolder.Click
        Dim bd As New System.Windows.Forms.FolderBrowserDialog

        Try
            bd.Description = "Select the root path where all your media tracks should be stored. Your files will be stored in %YOURSELECTEDROOTPATH%\ARTISTS\ALBUM."
            bd.SelectedPath = txtLocation.Text
            ' Only an OK result updates txtLocation; cancelling keeps the previous path.
            If bd.ShowDialog() = Windows.Forms.DialogResult.OK Then
                txtLocation.Text = bd.SelectedPath
            End If
        Catch ex As Exception
            ' Any error from the dialog is shown to the user in a message box, not passed on.
            MsgBox(ex.Message)
        End Try
    End Sub
End Class
