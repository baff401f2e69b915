' Stand-in for the Windows Media Player ActiveX control (AxWMPLib / WMPLib), which does not exist
' under Mono. It is a plain control with only the members FormViewDetect and its designer call.
' There is no sound device: play() reads the WAV header at URL for the recording's length, shows
' the file name and length as its text, reports wmppsPlaying and, once that length has passed,
' wmppsStopped.

Namespace Global.WMPLib
    Public Enum WMPPlayState
        wmppsStopped = 1
        wmppsPlaying = 3
    End Enum
End Namespace

Namespace Global.AxWMPLib
    Public Class _WMPOCXEvents_PlayStateChangeEvent
        Public newState As Integer

        Public Sub New(ByVal newState As Integer)
            Me.newState = newState
        End Sub
    End Class

    Public Class AxWindowsMediaPlayer
        Inherits Label
        Implements ISupportInitialize

        Public Event PlayStateChange(ByVal sender As Object, ByVal e As _WMPOCXEvents_PlayStateChangeEvent)

        Private mPlayState As WMPLib.WMPPlayState = WMPLib.WMPPlayState.wmppsStopped
        Private WithEvents PlayTimer As New Timer
        Private mControls As PlayerControls

        Public Sub New()
            mControls = New PlayerControls(Me)
            TextAlign = ContentAlignment.MiddleCenter
            BackColor = Color.Black
            ForeColor = Color.White
        End Sub

        Public Property OcxState As AxHost.State
        Public Property URL As String = ""

        Public ReadOnly Property playState As WMPLib.WMPPlayState
            Get
                Return mPlayState
            End Get
        End Property

        Public ReadOnly Property Ctlcontrols As PlayerControls
            Get
                Return mControls
            End Get
        End Property

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub

        Private Sub SetPlayState(ByVal state As WMPLib.WMPPlayState)
            mPlayState = state
            RaiseEvent PlayStateChange(Me, New _WMPOCXEvents_PlayStateChangeEvent(state))
        End Sub

        ''' <summary>
        ''' Length in seconds of the RIFF/WAVE file: the data chunk's size over the fmt chunk's
        ''' byte rate. Throws InvalidDataException for a file that is not a WAV.
        ''' </summary>
        Private Shared Function WavSeconds(ByVal fileName As String) As Double
            Dim byteRate As Integer = 0
            Using r As New BinaryReader(File.OpenRead(fileName))
                If r.BaseStream.Length < 12 OrElse New String(r.ReadChars(4)) <> "RIFF" Then
                    Throw New InvalidDataException(fileName & " is not a WAV file")
                End If
                r.ReadInt32()
                If New String(r.ReadChars(4)) <> "WAVE" Then
                    Throw New InvalidDataException(fileName & " is not a WAV file")
                End If
                While r.BaseStream.Position + 8 <= r.BaseStream.Length
                    Dim id As String = New String(r.ReadChars(4))
                    Dim size As Integer = r.ReadInt32()
                    If id = "fmt " Then
                        r.ReadBytes(8)
                        byteRate = r.ReadInt32()
                        r.BaseStream.Seek(size - 12, SeekOrigin.Current)
                    ElseIf id = "data" And byteRate > 0 Then
                        Return size / byteRate
                    Else
                        r.BaseStream.Seek(size, SeekOrigin.Current)
                    End If
                End While
            End Using
            Throw New InvalidDataException(fileName & " has no fmt and data chunks")
        End Function

        Private Sub Play()
            Dim seconds As Double = WavSeconds(URL)
            Text = Path.GetFileName(URL.Replace("\", "/")) & "   " & Format(seconds, "0.00") & " s"
            SetPlayState(WMPLib.WMPPlayState.wmppsPlaying)
            PlayTimer.Interval = Math.Max(1, CInt(seconds * 1000))
            PlayTimer.Start()
        End Sub

        Private Sub StopPlay()
            PlayTimer.Stop()
            If mPlayState <> WMPLib.WMPPlayState.wmppsStopped Then
                SetPlayState(WMPLib.WMPPlayState.wmppsStopped)
            End If
        End Sub

        Private Sub PlayTimer_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles PlayTimer.Tick
            StopPlay()
        End Sub

        Public Class PlayerControls
            Private ReadOnly mPlayer As AxWindowsMediaPlayer

            Public Sub New(ByVal player As AxWindowsMediaPlayer)
                mPlayer = player
            End Sub

            Public Sub play()
                mPlayer.Play()
            End Sub

            Public Sub [stop]()
                mPlayer.StopPlay()
            End Sub
        End Class
    End Class
End Namespace
