' Stand-in for the Windows Media Player control (AxWMPLib), a playback device that this machine does
' not have. It keeps the URL and writes one line to standard output for each play and stop, naming
' the file; it plays no sound.
Namespace AxWMPLib

    Public Class AxWindowsMediaPlayer
        Inherits System.Windows.Forms.Control
        Implements System.ComponentModel.ISupportInitialize

        Public Property URL As String = ""
        Public Property OcxState As System.Windows.Forms.AxHost.State
        Public ReadOnly Property Ctlcontrols As PlayerControls

        Public Sub New()
            Ctlcontrols = New PlayerControls(Me)
        End Sub

        Public Sub BeginInit() Implements System.ComponentModel.ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements System.ComponentModel.ISupportInitialize.EndInit
        End Sub

        Public Class PlayerControls
            Private ReadOnly player As AxWindowsMediaPlayer

            Friend Sub New(ByVal player As AxWindowsMediaPlayer)
                Me.player = player
            End Sub

            Public Sub play()
                System.Console.WriteLine("Media player: play " & player.URL)
            End Sub

            Public Sub [stop]()
                System.Console.WriteLine("Media player: stop " & player.URL)
            End Sub
        End Class
    End Class

End Namespace
