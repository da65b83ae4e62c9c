Option Compare Text
Imports System.Math
Partial Public Class MathAnswer
    ''' <summary>
    ''' Replaces the first "that" in the input with the first word after "is equal to" in the prior
    ''' response, then runs the usual unit and math conditioning.
    ''' </summary>
    Public Shared Function InternalConv(ByVal UserInput As String) As String
        '-- developer's notes
        'called by BreakupAsTrain() in Math.vb for sentences that contain a "is equal to"
        'this is a special version of ConvStand(ByVal UserInput As string, byval Option As string) As String (in this module)

        'this function takes a response from Ella's prior questions and converts it to Ella's math computing variables
        'e.g. is equal to 55  -> 55
        'e.g. is equal to sixty three 63

        Dim UserInputWorking As String
        Dim ResponseWorking As String

        UserInputWorking = Trim(UserInput)
        UserInputWorking = Util.EndWithOutPunc(UserInputWorking)            'handle blank and punctuation
        ' Only a period followed by a space is removed, so decimal points such as 3.5 stay intact.
        UserInputWorking = Replace(UserInputWorking, ". ", " ")             'convert period within the sentence to a space
        UserInputWorking = " " & Trim(UserInputWorking) & " "               'put a space in front and end of sentence

        '-- analyze -------------------------------------------------------------------------------
        ResponseWorking = BI.Response                                       'Ella's prior response
        ' Without this phrase in the prior response the input passes on unchanged. The trailing
        ' space in the pattern requires a word after the phrase.
        If ResponseWorking Like "*is equal to *" Then                       'find the answer after "is equal to"
            ResponseWorking = Util.FragAftRev(ResponseWorking, "is equal to")
            ResponseWorking = Util.Word1All(ResponseWorking)                'scan for only the single, first word
            ' Replaces only the first "that", matched as plain text rather than as a whole word.
            UserInputWorking = Replace(UserInputWorking, "that", ResponseWorking, 1, 1)
        End If


        CondUnits(UserInputWorking)                                         'condition UserInputWorking to normalize units and constants
        CondMath(UserInputWorking)                                          'condition UserInputWorking to eliminate and normalize math text
        InternalConv = ConvResp(UserInputWorking)

    End Function


End Class
