' Stand-in for the Windows Media Player ActiveX wrapper (AxMediaPlayer.AxMediaPlayer), which
' needs COM and Windows. It plays no sound: it reads a file's length with TagLibSharp and keeps
' the play position with a clock, so the program's own code can run under Mono.

Public Class AxMediaPlayer
    Inherits Control
    Implements ISupportInitialize

    Private MyFileName As String = ""
    Private MyDuration As Double
    Private StartPosition As Double 'position when the clock was last started or stopped
    Private ReadOnly PlayClock As New Stopwatch

    Public Property OcxState As AxHost.State
    ''' <summary>Volume in hundredths of a decibel, 0 the loudest.</summary>
    Public Property Volume As Integer

    ''' <summary>Setting it opens the file and starts playing it from the start.</summary>
    Public Property FileName As String
        Get
            Return MyFileName
        End Get
        Set(ByVal value As String)
            Using Media As TagLib.File = TagLib.File.Create(value)
                MyDuration = Media.Properties.Duration.TotalSeconds
            End Using
            MyFileName = value
            StartPosition = 0
            PlayClock.Restart()
        End Set
    End Property

    ''' <summary>Length of the open file in seconds.</summary>
    Public ReadOnly Property Duration As Double
        Get
            Return MyDuration
        End Get
    End Property

    ''' <summary>Seconds played; it stops at exactly Duration at the end of the track.</summary>
    Public Property CurrentPosition As Double
        Get
            Return Math.Min(StartPosition + PlayClock.Elapsed.TotalSeconds, MyDuration)
        End Get
        Set(ByVal value As Double)
            StartPosition = Math.Max(0, Math.Min(value, MyDuration))
            If PlayClock.IsRunning Then PlayClock.Restart() Else PlayClock.Reset()
        End Set
    End Property

    ''' <summary>Plays on from the position; at the end of the track it starts again from 0.</summary>
    Public Sub Play()
        StartPosition = If(CurrentPosition >= MyDuration, 0, CurrentPosition)
        PlayClock.Restart()
    End Sub

    Public Sub Pause()
        StartPosition = CurrentPosition
        PlayClock.Reset()
    End Sub

    Public Sub [Stop]()
        StartPosition = 0
        PlayClock.Reset()
    End Sub

    Public Sub BeginInit() Implements ISupportInitialize.BeginInit
    End Sub

    Public Sub EndInit() Implements ISupportInitialize.EndInit
    End Sub
End Class
