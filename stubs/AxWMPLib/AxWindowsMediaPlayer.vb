' Stand-in for the Windows Media Player ActiveX control (a renderer, not to be had here). It
' plays no video: it keeps the playlist, the play state, the volume, mute and loop mode, and
' draws in its area which item it plays and in which state.
Namespace AxWMPLib

    Public Class AxWindowsMediaPlayer
        Inherits Control
        Implements ISupportInitialize

        Public Property OcxState As AxHost.State
        ''' <summary>
        ''' uiMode is only stored and changes nothing drawn, whereas the real control shows or hides
        ''' its buttons and bars by it.
        ''' </summary>
        Public Property uiMode As String = "full"
        Public ReadOnly Property currentPlaylist As New WMPPlaylist
        Public ReadOnly Property Ctlcontrols As WMPControls
        Public ReadOnly Property settings As WMPSettings

        Public Sub New()
            Ctlcontrols = New WMPControls(Me)
            settings = New WMPSettings(Me)
            BackColor = Color.Black
            ForeColor = Color.White
        End Sub

        Public Function newMedia(ByVal bstrURL As String) As WMPMedia
            Return New WMPMedia(bstrURL)
        End Function

        ''' <summary>
        ''' Both init methods do nothing, so OcxState is never applied, unlike the real AxHost-based
        ''' control, which restores its designer state from it.
        ''' </summary>
        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub

        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            MyBase.OnPaint(e)
            Dim item As String = "(no media)"
            If currentPlaylist.count > 0 Then item = currentPlaylist.Item(0).name
            Dim text As String = item & vbCrLf & Ctlcontrols.playState & ", volume " & settings.volume &
                If(settings.mute, ", muted", "") & If(settings.getMode("loop"), ", loop", "")
            e.Graphics.DrawString(text, Font, Brushes.White, ClientRectangle)
        End Sub
    End Class

    Public Class WMPMedia
        Public ReadOnly sourceURL As String

        Public Sub New(ByVal url As String)
            sourceURL = url
        End Sub

        Public ReadOnly Property name As String
            Get
                Return IO.Path.GetFileNameWithoutExtension(sourceURL.Replace("\", "/"))
            End Get
        End Property
    End Class

    Public Class WMPPlaylist
        Private ReadOnly items As New List(Of WMPMedia)

        Public Sub appendItem(ByVal pIWMPMedia As WMPMedia)
            items.Add(pIWMPMedia)
        End Sub

        Public ReadOnly Property count As Integer
            Get
                Return items.Count
            End Get
        End Property

        Public ReadOnly Property Item(ByVal lIndex As Integer) As WMPMedia
            Get
                Return items(lIndex)
            End Get
        End Property
    End Class

    Public Class WMPControls
        Private ReadOnly player As Control
        Private state As String = "Stopped"

        Friend Sub New(ByVal owner As Control)
            player = owner
        End Sub

        ''' <summary>
        ''' This stub gives a word such as "Playing" here, while the real control gives a
        ''' WMPPlayState enumeration value.
        ''' </summary>
        Public ReadOnly Property playState As String
            Get
                Return state
            End Get
        End Property

        Public Sub play()
            SetState("Playing")
        End Sub

        Public Sub pause()
            SetState("Paused")
        End Sub

        Public Sub [stop]()
            SetState("Stopped")
        End Sub

        Private Sub SetState(ByVal value As String)
            state = value
            player.Invalidate()
        End Sub
    End Class

    Public Class WMPSettings
        Private ReadOnly player As Control
        Private ReadOnly modes As New Dictionary(Of String, Boolean)(StringComparer.OrdinalIgnoreCase)
        Private _volume As Integer = 50
        Private _mute As Boolean

        Friend Sub New(ByVal owner As Control)
            player = owner
        End Sub

        ' The player's scale is 0 to 100; values outside it are held at its ends.
        Public Property volume As Integer
            Get
                Return _volume
            End Get
            Set(ByVal value As Integer)
                _volume = Math.Max(0, Math.Min(100, value))
                player.Invalidate()
            End Set
        End Property

        Public Property mute As Boolean
            Get
                Return _mute
            End Get
            Set(ByVal value As Boolean)
                _mute = value
                player.Invalidate()
            End Set
        End Property

        Public Sub setMode(ByVal bstrMode As String, ByVal varfMode As Boolean)
            modes(bstrMode) = varfMode
            player.Invalidate()
        End Sub

        Public Function getMode(ByVal bstrMode As String) As Boolean
            Return modes.ContainsKey(bstrMode) AndAlso modes(bstrMode)
        End Function
    End Class

End Namespace
