' Stand-in for the Windows Media Player COM library (WMPLib), which this machine lacks: it plays no
' sound. It keeps URL, volume and mode, sets playState on play/pause/stop and raises PlayStateChange
' so the program's own handlers run.
Namespace WMPLib

    Public Enum WMPPlayState
        wmppsUndefined = 0
        wmppsStopped = 1
        wmppsPaused = 2
        wmppsPlaying = 3
        wmppsMediaEnded = 8
    End Enum

    Public Class WindowsMediaPlayer
        Public Event PlayStateChange(NewState As Integer)

        Public ReadOnly controls As New PlayerControls(Me)
        Public ReadOnly settings As New PlayerSettings
        Public ReadOnly currentMedia As New Media
        Private _URL As String = ""
        Private _State As WMPPlayState = WMPPlayState.wmppsUndefined

        Public Property URL As String
            Get
                Return _URL
            End Get
            Set(value As String)
                _URL = value
                If value <> "" Then SetState(WMPPlayState.wmppsPlaying)
            End Set
        End Property

        Public ReadOnly Property playState As WMPPlayState
            Get
                Return _State
            End Get
        End Property

        Friend Sub SetState(st As WMPPlayState)
            _State = st
            RaiseEvent PlayStateChange(st)
        End Sub

        Public Class PlayerControls
            Private ReadOnly _P As WindowsMediaPlayer
            Friend Sub New(p As WindowsMediaPlayer)
                _P = p
            End Sub
            Public Sub play()
                _P.SetState(WMPPlayState.wmppsPlaying)
            End Sub
            Public Sub pause()
                _P.SetState(WMPPlayState.wmppsPaused)
            End Sub
            Public Sub [stop]()
                _P.SetState(WMPPlayState.wmppsStopped)
            End Sub
        End Class

        Public Class PlayerSettings
            Public volume As Integer = 50
            Private ReadOnly _Modes As New Dictionary(Of String, Boolean)
            Public Sub setMode(mode As String, value As Boolean)
                _Modes(mode) = value
            End Sub
        End Class

        Public Class Media
            ''' <summary>
            ''' duration is always 0 in this stub, unlike the real player, which reports the loaded
            ''' media's length in seconds; nothing here ever moves playState to wmppsMediaEnded.
            ''' </summary>
            Public ReadOnly duration As Double
        End Class
    End Class

End Namespace
