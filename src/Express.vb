''' <summary>
''' Possible values for ELLA's emotions.
''' </summary>
Public Class Express
    ''' <summary>
    ''' Holds the emotion name shared by the whole program; it starts empty until one of the Subs
    ''' below or the Emotion property assigns it.
    ''' </summary>
    Private Shared fEmotion As String = ""

    ''' <summary>
    ''' The setter accepts any string, so callers may store a name outside the fixed set of eleven
    ''' names below.
    ''' </summary>
    Public Shared Property Emotion() As String
        Get
            Return fEmotion
        End Get
        Set(ByVal Value As String)
            fEmotion = Value
        End Set
    End Property

    ''' <summary>
    ''' Each of these Subs overwrites the shared value with its own fixed name, so the last call
    ''' wins.
    ''' </summary>
    Public Shared Sub Concern()
        fEmotion = "Concern"
    End Sub

    Public Shared Sub Curious()
        fEmotion = "Curious"
    End Sub

    Public Shared Sub Proud()
        fEmotion = "Proud"
    End Sub

    Public Shared Sub Sad()
        fEmotion = "Sad"
    End Sub

    Public Shared Sub Shrug()
        fEmotion = "Shrug"
    End Sub

    Public Shared Sub Sleepy()
        fEmotion = "Sleepy"
    End Sub

    Public Shared Sub Smile()
        fEmotion = "Smile"
    End Sub

    Public Shared Sub Snub()
        fEmotion = "Snub"
    End Sub

    Public Shared Sub Stubborn()
        fEmotion = "Stubborn"
    End Sub

    Public Shared Sub Talk()
        fEmotion = "Talk"
    End Sub

    Public Shared Sub Upset()
        fEmotion = "Upset"
    End Sub

End Class
