' STAND-IN for Microsoft.DirectX.AudioVideoPlayback (Managed DirectX), a Windows-only library that
' cannot be had on this machine. Only the members CtlPlayer calls are here. WAV files really play,
' asynchronously, through System.Media.SoundPlayer; other formats have no decoder here and stay silent.
Option Strict On
Option Explicit On

Namespace Global.Microsoft.DirectX.AudioVideoPlayback

    Public Class Audio
        Implements IDisposable

        Private fPlayer As System.Media.SoundPlayer

        Public Sub New(ByVal fileName As String)
            If Not IO.File.Exists(fileName) Then Throw New IO.FileNotFoundException(fileName)
            If IO.Path.GetExtension(fileName).ToLowerInvariant() = ".wav" Then
                fPlayer = New System.Media.SoundPlayer(fileName)
                fPlayer.Load()
            End If
        End Sub

        ' Play never waits for the sound to end (PlaySync hangs where no sound device exists).
        Public Sub Play()
            If fPlayer IsNot Nothing Then fPlayer.Play()
        End Sub

        Public Sub [Stop]()
            If fPlayer IsNot Nothing Then fPlayer.Stop()
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            If fPlayer IsNot Nothing Then fPlayer.Dispose()
            fPlayer = Nothing
        End Sub
    End Class

End Namespace
