' Stand-in for the browser's ActiveX control (AxSHDocVw), which can't be had here. It renders no
' page: it shows the address it was sent to.
Namespace AxSHDocVw

    Public Class AxWebBrowser
        Inherits System.Windows.Forms.Label
        Implements System.ComponentModel.ISupportInitialize

        Public Property OcxState As System.Windows.Forms.AxHost.State

        Public Sub New()
            UseMnemonic = False
        End Sub

        Public Sub Navigate(ByVal URL As String)
            Text = URL
        End Sub

        Public Sub BeginInit() Implements System.ComponentModel.ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements System.ComponentModel.ISupportInitialize.EndInit
        End Sub
    End Class

End Namespace
