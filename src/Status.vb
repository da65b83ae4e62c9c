Option Strict On
Option Explicit On

'Status moved out of UI just so Today.vb can see it.
Public Class Status

#Region "Enum For Status"
    'Enum with all Status for main UI form
    Public Enum s
        ''' <summary>
        ''' Members take implicit values from 0 upward in this order. Intro is 0, so the status
        ''' reads Intro until something sets it. Scan states come in Q/A pairs, and the tests below
        ''' list them pair by pair.
        ''' </summary>
        Intro
        ProcessIntroResp
        GiveMLAnswer
        ProcessMLScore
        ProcessNMResp
        GiveNMAnswer
        ProcessNMScore
        CompleteFinish
        VolTimeFinish
        ScheduledRev
        MyLearnedMemosScanQ
        MyLearnedMemosScanA
        MySkippedMemosScanQ
        MySkippedMemosScanA
        MemosNotLearnedScanQ
        MemosNotLearnedScanA
        SearchScanQ
        SearchScanA
        MemoDirScanQ
        MemoDirScanA
        TodayScanQ
        TodayScanA
        Chat
    End Enum
#End Region

#Region "Var defined"
    ''' <summary>
    ''' Shared, so one status serves the whole application. Nothing sets it at start, hence the
    ''' Intro default.
    ''' </summary>
    Private Shared fCurrent As s
#End Region


#Region "Access functions"

    'get or set Status
    Public Shared Property Now() As s
        Get
            Return fCurrent
        End Get
        Set(ByVal Value As s)
            fCurrent = Value
        End Set
    End Property


    ''' <summary>Set Status to Chat</summary>	
    Public Shared Sub Chat()
        fCurrent = s.Chat
    End Sub

    ''' <summary>Set Status to Intro</summary>	
    Public Shared Sub Intro()
        fCurrent = s.Intro
    End Sub

    ''' <summary>Set Status to ProcessIntroResp</summary>	
    Public Shared Sub ProcessIntroResp()
        fCurrent = s.ProcessIntroResp
    End Sub

    ''' <summary>Set Status to GiveMLAnswer</summary>	
    Public Shared Sub GiveMLAnswer()
        fCurrent = s.GiveMLAnswer
    End Sub

    ''' <summary>Set Status to ProcessMLScore</summary>	
    Public Shared Sub ProcessMLScore()
        fCurrent = s.ProcessMLScore
    End Sub

    ''' <summary>Set Status to ProcessNMResp</summary>	
    Public Shared Sub ProcessNMResp()
        fCurrent = s.ProcessNMResp
    End Sub

    ''' <summary>Set Status to GiveNMAnswer</summary>	
    Public Shared Sub GiveNMAnswer()
        fCurrent = s.GiveNMAnswer
    End Sub

    ''' <summary>Set Status to ProcessNMScore</summary>	
    Public Shared Sub ProcessNMScore()
        fCurrent = s.ProcessNMScore
    End Sub

    ''' <summary>Set Status to CompleteFinish</summary>	
    Public Shared Sub CompleteFinish()
        fCurrent = s.CompleteFinish
    End Sub

    ''' <summary>Set Status to VolTimeFinish</summary>	
    Public Shared Sub VolTimeFinish()
        fCurrent = s.VolTimeFinish
    End Sub

    ''' <summary>Set Status to ScheduledRev</summary>	
    Public Shared Sub ScheduledRev()
        fCurrent = s.ScheduledRev
    End Sub

    ''' <summary>Set Status to MyLearnedMemosScanQ</summary>	
    Public Shared Sub MyLearnedMemosScanQ()
        fCurrent = s.MyLearnedMemosScanQ
    End Sub

    ''' <summary>Set Status to MyLearnedMemosScanA</summary>	
    Public Shared Sub MyLearnedMemosScanA()
        fCurrent = s.MyLearnedMemosScanA
    End Sub

    ''' <summary>Set Status to MySkippedMemosScanQ</summary>	
    Public Shared Sub MySkippedMemosScanQ()
        fCurrent = s.MySkippedMemosScanQ
    End Sub

    ''' <summary>Set Status to MySkippedMemosScanA</summary>	
    Public Shared Sub MySkippedMemosScanA()
        fCurrent = s.MySkippedMemosScanA
    End Sub

    ''' <summary>Set Status to MemosNotLearnedScanQ</summary>	
    Public Shared Sub MemosNotLearnedScanQ()
        fCurrent = s.MemosNotLearnedScanQ
    End Sub

    ''' <summary>Set Status to MemosNotLearnedScanA</summary>	
    Public Shared Sub MemosNotLearnedScanA()
        fCurrent = s.MemosNotLearnedScanA
    End Sub

    ''' <summary>Set Status to SearchScanQ</summary>	
    Public Shared Sub SearchScanQ()
        fCurrent = s.SearchScanQ
    End Sub

    ''' <summary>Set Status to SearchScanA</summary>	
    Public Shared Sub SearchScanA()
        fCurrent = s.SearchScanA
    End Sub

    ''' <summary>Set Status to MemoDirScanQ</summary>	
    Public Shared Sub MemoDirScanQ()
        fCurrent = s.MemoDirScanQ
    End Sub

    ''' <summary>Set Status to MemoDirScanA</summary>	
    Public Shared Sub MemoDirScanA()
        fCurrent = s.MemoDirScanA
    End Sub

    ''' <summary>Set Status to TodayScanQ</summary>	
    Public Shared Sub TodayScanQ()
        fCurrent = s.TodayScanQ
    End Sub

    ''' <summary>
    ''' Sets Status to TodayScanA, matching the other setters.
    ''' </summary>
    Public Shared Sub TodayScanA()
        fCurrent = s.TodayScanA
    End Sub

    'This method tests for status used to SHOW MEMO in AddMemo and Search and MemoDir.
    Public Shared Function Okay4AddMemo() As Boolean
        ' Inside this class Now is the Status.Now property, not the date function, so each test
        ' reads the current status. This test includes Chat but leaves out the learned-memo and
        ' Today scans, which AnyScanStatus does include.
        Select Case Now
            Case s.SearchScanQ
                Return True
            Case s.SearchScanA
                Return True
            Case s.MemoDirScanQ
                Return True
            Case s.MemoDirScanA
                Return True
            Case s.MySkippedMemosScanQ
                Return True
            Case s.MySkippedMemosScanA
                Return True
            Case s.MemosNotLearnedScanQ
                Return True
            Case s.MemosNotLearnedScanA
                Return True
            Case s.Chat
                Return True
            Case Else
                Return False
        End Select
    End Function


    'This method tests for status used to show answer in box in AnswerQuestion
    Public Shared Function Okay4boxAnswer() As Boolean
        ' Covers the answer and score stages of both ML and NM modes, plus the directory, skipped
        ' and not-learned scans. Search scans are not included, unlike in Okay4AddMemo.
        Select Case Now
            Case s.GiveMLAnswer
                Return True
            Case s.ProcessMLScore
                Return True
            Case s.GiveNMAnswer
                Return True
            Case s.ProcessNMScore
                Return True
            Case s.MemoDirScanQ
                Return True
            Case s.MemoDirScanA
                Return True
            Case s.MySkippedMemosScanQ
                Return True
            Case s.MySkippedMemosScanA
                Return True
            Case s.MemosNotLearnedScanQ
                Return True
            Case s.MemosNotLearnedScanA
                Return True
            Case Else
                Return False
        End Select
    End Function


    'This method tests for status used to show "Scan Display" status.
    Public Shared Function AnyScanStatus() As Boolean
        ' Every ScanQ/ScanA pair counts here; Chat and the review stages do not. A new scan pair
        ' added to the enum must be added here as well.
        Select Case Now
            Case s.SearchScanQ
                Return True
            Case s.SearchScanA
                Return True
            Case s.MemoDirScanQ
                Return True
            Case s.MemoDirScanA
                Return True
            Case s.MyLearnedMemosScanQ
                Return True
            Case s.MyLearnedMemosScanA
                Return True
            Case s.MySkippedMemosScanQ
                Return True
            Case s.MySkippedMemosScanA
                Return True
            Case s.MemosNotLearnedScanQ
                Return True
            Case s.MemosNotLearnedScanA
                Return True
            Case s.TodayScanQ
                Return True
            Case s.TodayScanA
                Return True
            Case Else
                Return False
        End Select
    End Function

    'this method tests for any Normal Mode status.
    Public Shared Function AnyNMStatus() As Boolean
        ' Only the three NM stages count. ProcessIntroResp and the ML stages are excluded.
        Select Case Now
            Case s.ProcessNMResp
                Return True
            Case s.GiveNMAnswer
                Return True
            Case s.ProcessNMScore
                Return True
            Case Else
                Return False
        End Select
    End Function

    ''' <summary>
    ''' A subset of AnyScanStatus, limited to the search scan pair.
    ''' </summary>
    Public Shared Function AnySearchScanStatus() As Boolean
        Select Case Now
            Case s.SearchScanQ
                Return True
            Case s.SearchScanA
                Return True
            Case Else
                Return False
        End Select
    End Function

#End Region
End Class
