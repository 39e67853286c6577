' Stand-in for the Windows Media Player ActiveX control, a host that can't be had here. It keeps
' the playlist it is given and shows in the control what the program asked for: the item that
' plays, with its place in the list, or that playback stopped. It plays no sound.
Imports System.Collections.Generic
Imports System.ComponentModel
Imports System.Windows.Forms

Public Interface IWMPMedia
End Interface

Public Interface IWMPPlaylist
    Sub clear()
    Sub appendItem(ByVal pIWMPMedia As IWMPMedia)
End Interface

Friend Class Media
    Implements IWMPMedia
    Friend Url As String
End Class

Friend Class Playlist
    Implements IWMPPlaylist
    Friend ReadOnly Items As New List(Of Media)

    Public Sub clear() Implements IWMPPlaylist.clear
        Items.Clear()
    End Sub

    Public Sub appendItem(ByVal pIWMPMedia As IWMPMedia) Implements IWMPPlaylist.appendItem
        Items.Add(pIWMPMedia)
    End Sub
End Class

Public Class PlayerControls
    Private ReadOnly Owner As Global.AxWMPLib.AxWindowsMediaPlayer

    Friend Sub New(ByVal Owner As Global.AxWMPLib.AxWindowsMediaPlayer)
        Me.Owner = Owner
    End Sub

    ''' <summary>
    ''' Starts the list from its first item, e.g. "Playing 1/3: bell.wav".
    ''' </summary>
    Public Sub play()
        Dim list As Playlist = Owner.currentPlaylist
        If list.Items.Count = 0 Then Exit Sub
        Dim url As String = list.Items(0).Url
        Owner.Text = "Playing 1/" & list.Items.Count & ": " & url.Substring(url.LastIndexOfAny({"\"c, "/"c}) + 1)
    End Sub

    Public Sub [stop]()
        Owner.Text = "Stopped"
    End Sub
End Class

Public Class PlayerSettings
    Public balance As Integer
End Class

Namespace Global.AxWMPLib

    Public Class AxWindowsMediaPlayer
        Inherits Label
        Implements ISupportInitialize

        Public OcxState As AxHost.State
        Public ReadOnly currentPlaylist As WMPLib.IWMPPlaylist = New WMPLib.Playlist
        Public ReadOnly Ctlcontrols As New WMPLib.PlayerControls(Me)
        Public ReadOnly settings As New WMPLib.PlayerSettings

        Public Sub New()
            BackColor = Drawing.Color.Black
            ForeColor = Drawing.Color.White
            Text = "Stopped"
        End Sub

        Public Function newMedia(ByVal bstrURL As String) As WMPLib.IWMPMedia
            Return New WMPLib.Media With {.Url = bstrURL}
        End Function

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

End Namespace
