Option Strict On
Option Explicit On

Imports Microsoft.DirectX.AudioVideoPlayback

''' <summary>
''' The clip player on PanelAll: plays a memo's audio clips and shows a bar while it does.
''' </summary>
Public Class CtlPlayer
    Inherits UserControl

    Public Shared ClipPaths As String() = New String() {""}
    Public Shared currClip As Integer
    Friend WithEvents AudioBar As System.Windows.Forms.ProgressBar
    Private myAudio As Audio

    Public Sub New()
        AudioBar = New System.Windows.Forms.ProgressBar
        AudioBar.Dock = DockStyle.Fill
        AudioBar.Style = ProgressBarStyle.Continuous
        Controls.Add(AudioBar)
    End Sub

    ''' <summary>
    ''' A clip is playable when the file is there, not empty, and of a kind the Browse dialog offers.
    ''' </summary>
    Public Shared Function AudioFilePlayable(ByVal aPath As String) As Boolean
        If Not IO.File.Exists(Trim(aPath)) Then Return False
        If New IO.FileInfo(Trim(aPath)).Length = 0 Then Return False
        Return Util.LikeAny(Trim(aPath), "*.mp3", "*.wav", "*.wma")
    End Function

    ''' <summary>
    ''' Starts the first clip and returns at once; False when a clip is missing or unplayable.
    ''' </summary>
    Public Function PlayClips(ByVal ParamArray paths() As String) As Boolean
        StopPlaying()
        ClipPaths = paths
        currClip = 0
        For Each p As String In paths
            If Not AudioFilePlayable(p) Then Return False
        Next
        Try
            myAudio = New Audio(Trim(paths(currClip)))
            myAudio.Play()
            AudioBar.Value = AudioBar.Maximum
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function

    Public Sub StopPlaying()
        If myAudio IsNot Nothing Then
            myAudio.Stop()
            myAudio.Dispose()
            myAudio = Nothing
        End If
        AudioBar.Value = 0
    End Sub
End Class
