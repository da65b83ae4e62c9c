Option Compare Text
''' <summary>
''' Shared conversation state. Every member is Shared, so the process holds one conversation and all
''' callers see the same values.
''' </summary>
Public Class BI
    Public Shared Response2 As String                               'open memory buffer to hold future responses for multiple questions
    Public Shared Response3 As String                               'open memory buffer to hold future responses for mult questions
    Public Shared Response4 As String                               'open memory buffer to hold future responses for mult questions
    Public Shared UserInput2 As String                              'open memory buffer to hold future userinput for mult questions
    Public Shared UserInput3 As String                              'open memory buffer to hold future userinput for mult questions
    Public Shared UserInput4 As String                              'open memory buffer to hold future userinput for mult questions

    Public Shared Response As String
    Public Shared ResponseLog As String
    Public Shared UserInput As String
    Public Shared UserInputLog As String
    Public Shared Dialog As String

    Public Shared InfoStep As Integer                   'tracks which step we are in to get information
    Public Shared InfoFlag As Integer                   'tracks which flag Ella expects to see next
    Public Shared InfoDeltaFlag As Integer              'tracks "delta" to information sequence change, based on prior responses from user
    Public Shared TempInfo As String                    'temp storage of the question when Ella is highlighting it

    Public Shared YearBorn As String                    'what year were you born?
    Public Shared Marital As String                     'single/married/etc.
    Public Shared Career As String                      'task/vocational career

    Public Shared RespProfane As Integer                'occurance of a profane user input
    Public Shared RespSexual As Integer                 'occurance of a sexual user input
    Public Shared RespInactive As Integer               'occurance of an inactive user input in the database
    Public Shared RespEmpty As Integer                  'occurance of an empty user input (no text or just punctuation)
    Public Shared RespDefault As Integer                'occurance of a default user input in the responses database
    Public Shared RespTotal As Integer                  'total responses so far

    Public Shared GTNRandom As Integer                  'random number used in the Guess the Number game
    ''' <summary>
    ''' This is -1 between games and is lowered by one again for a reply with no number.
    ''' </summary>
    Public Shared GTNTotal As Integer                   'total guesses in GTN
    Public Shared RPSUserScore As Integer               'keeps track of the score for the user in the Rock-Paper-Scissors game
    Public Shared RPSEllaScore As Integer               'keeps track of the score for Ella in the Rock-Paper-Scissors game
    ''' <summary>
    ''' Unrecognised entries do not raise this count, and a quit resets it to -1.
    ''' </summary>
    Public Shared RPSTotal As Integer                   'total moves in a Rock-Paper-Scissors game

    '===========================================================================================================================================================

    Public Shared Sub loadInitialValues()               'values to initialize the core variables
        ' Resets every field, so calling this during a conversation also ends any running game and
        ' clears its scores.
        Response = ""
        ResponseLog = ""
        UserInput = ""
        UserInputLog = ""
        Dialog = ""

        InfoStep = 0
        InfoFlag = 101
        InfoDeltaFlag = 0
        TempInfo = ""

        YearBorn = ""
        Marital = ""
        Career = ""

        RespProfane = 0
        RespSexual = 0
        RespInactive = 0
        RespEmpty = 0
        RespDefault = 0
        RespTotal = 1

        GTNRandom = 0
        ' -1 means no game is running. Each game's first call raises its counter to 0, so real
        ' guesses and moves count from 1.
        GTNTotal = -1
        RPSUserScore = 0
        RPSEllaScore = 0
        RPSTotal = -1
    End Sub

    Public Shared Function EllaNetConnStr() As String
        ' Jet OLE DB 4.0 opens Access .mdb files. StartupPath has no trailing backslash, hence the
        ' leading one, and the file must sit under Program Data\database beside the executable.
        EllaNetConnStr = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & _
                     Application.StartupPath & "\Program Data\database\EllaNet21.mdb" & _
                     ";Jet OLEDB:Database Password=<DATABASE_PASSWORD>"
    End Function

    Public Shared Function EnableConnStr() As String
        ' Same layout as EllaNetConnStr, for a second database file in the same folder.
        EnableConnStr = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & _
                         Application.StartupPath & "\Program Data\database\Enable.mdb" & _
                         ";Jet OLEDB:Database Password=<DATABASE_PASSWORD>"
    End Function

End Class
