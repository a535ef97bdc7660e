''' <summary>
''' Closing form that thanks the user, reports how many tracks were handled, asks for a donation,
''' and explains that library changes still need to be committed through Windows Media Player. The
''' load handler builds the whole message once and sets the default button. The other handlers each
''' either hand a target to the shell to open or close the form.
''' </summary>
Public Class frmGoodbye
#Region "Standard Procedures"
    Private Sub frmGoodbye_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim sAdvice As String = "Thank you!"
        sAdvice += vbNewLine
        sAdvice += vbNewLine
        ' The count is read from Main.iHowMany at load time, so it shows only what was set before
        ' this form opened.
        sAdvice += "You have now edited and/or moved " & Main.iHowMany.ToString & " tracks using this program. If you "
        sAdvice += "enjoyed using this program (please remind yourself how much time you would have spent doing this "
        sAdvice += "manually), please consider a small donation. I have written this program in my spare time (and "
        sAdvice += "spent many hours to it), so any token of goodwill is very much appreciated!"

        sAdvice += vbNewLine
        sAdvice += vbNewLine

        sAdvice += "What to do next?"
        sAdvice += vbNewLine
        sAdvice += vbNewLine
        sAdvice += "All changes were done in the library and not yet committed to the files. To commit any changes "
        sAdvice += "to your files, start up Windows Media Player and click Tools / Process Media Information Now. "
        sAdvice += "Windows Media Player will then commit all changes in the library to your files. This may take some time."


        lblAdvice.Text = sAdvice
        ' Pressing Enter triggers the second donate button, which shares its click handler with
        ' btnDonate.
        Me.AcceptButton = Me.btnDonate2
    End Sub

    Private Sub lnkWebsite_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkWebsite.LinkClicked
        System.Diagnostics.Process.Start("http://www.fixersoftware.example")
    End Sub

    Private Sub btnDonate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDonate.Click, btnDonate2.Click
        System.Diagnostics.Process.Start("https://www.paypal.com/xclick/business=donations%40mail.example&item_name=Album+Art+Fixer&no_shipping=0&no_note=1&tax=0&currency_code=EUR")
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Me.Close()
    End Sub

    Private Sub btnWMP_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnWMP.Click
        ' Launched by executable name alone, leaving the shell to resolve wmplayer.
        System.Diagnostics.Process.Start("wmplayer")
    End Sub
#End Region
End Class
