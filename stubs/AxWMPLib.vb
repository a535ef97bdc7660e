' Stand-in for the media player's ActiveX control (AxWMPLib), which can't be had here. It plays no
' sound: it shows the title of the item it plays, over the one library of WMPLib's stand-in.
Namespace AxWMPLib

    ''' <summary>
    ''' The real event argument carries the new item in pdispMedia; this one carries nothing, so the
    ''' item is read from Ctlcontrols.currentItem instead.
    ''' </summary>
    Public Class _WMPOCXEvents_CurrentItemChangeEvent
    End Class

    Public Class AxWindowsMediaPlayer
        Inherits System.Windows.Forms.Label
        Implements System.ComponentModel.ISupportInitialize

        Private WithEvents oPlayer As New WMPLib.WindowsMediaPlayerClass

        Public Event CurrentItemChange(ByVal sender As Object, ByVal e As _WMPOCXEvents_CurrentItemChangeEvent)

        Public Property OcxState As System.Windows.Forms.AxHost.State

        Public Property currentPlaylist As WMPLib.IWMPPlaylist
            Get
                Return oPlayer.currentPlaylist
            End Get
            Set(ByVal value As WMPLib.IWMPPlaylist)
                oPlayer.currentPlaylist = value
            End Set
        End Property

        Public ReadOnly Property mediaCollection As WMPLib.IWMPMediaCollection
            Get
                Return oPlayer.mediaCollection
            End Get
        End Property

        Public ReadOnly Property Ctlcontrols As WMPLib.IWMPControls
            Get
                Return oPlayer.controls
            End Get
        End Property

        Public Function newMedia(ByVal bstrURL As String) As WMPLib.IWMPMedia
            Return oPlayer.newMedia(bstrURL)
        End Function

        Public Sub BeginInit() Implements System.ComponentModel.ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements System.ComponentModel.ISupportInitialize.EndInit
        End Sub

        Private Sub oPlayer_PlayChange(ByVal bItemChanged As Boolean) Handles oPlayer.PlayChange
            Text = If(oPlayer.playing, Ctlcontrols.currentItem.getItemInfo("Title"), "")
            If bItemChanged Then RaiseEvent CurrentItemChange(Me, New _WMPOCXEvents_CurrentItemChangeEvent)
        End Sub
    End Class

End Namespace
