' Keeps the user's settings in one shared SettingsOBJ held in memory and saved with
' BinaryFormatter to User Settings.binary in the Program Data folder beside the executable.
' readFile is meant to run before the properties are read: it loads the file, or creates one from
' setDefaultValues when none exists, and falls back to in-memory defaults on any error. Nearly
' every setter writes the whole object back at once, while FormState is saved only with the next
' write. Some getters repair empty or invalid stored values on read. Option Compare Text makes the
' string comparisons here case-insensitive.
Option Compare Text

Imports System.IO
Imports System.Runtime.Serialization.Formatters.Binary

Public Class Settings

    ''' <summary>
    ''' Single shared instance; readFile can replace it with the deserialized object, so no
    ''' reference to the old one should be kept.
    ''' </summary>
    Private Shared Vars As New SettingsOBJ

    ''' <summary>
    ''' Resets every field in memory only and does not write the file; readFile saves the defaults
    ''' itself when it creates a new file.
    ''' </summary>
    Public Shared Sub setDefaultValues()
        Vars.ViewElla = True
        Vars.ViewToolTips = True
        Vars.ViewRegFont = True
        Vars.ViewBoxAnswer = True
        Vars.AutoScale = False
        Vars.ULcolor = Color.White
        Vars.LRcolor = Color.Silver
        Vars.MemoDirsFldrPath = Application.StartupPath + "\Memo Data\"
        Vars.FormState = FormWindowState.Normal
        Vars.FormRectangle = New Rectangle(-1, -1, 800, 600)
        Vars.MLFormRectangle = New Rectangle(-1, -1, 550, 481)
        Vars.RetentionLevel = 84
        Vars.Inertia = 42
        Vars.UserName = "my friend"
        Vars.ProductCode = "44QX98RW72"

        ' The table is cleared and seeded with 0.001 under the current Mem.TodayCount key, the
        ' same seed increaseDayTime and getDayTime use for a missing entry.
        Vars.DayTimes.Clear()
        Vars.DayTimes.Add(Mem.TodayCount, 0.001)
    End Sub

    ''' <summary>
    ''' Adds pDeltaMins to the total stored under Mem.TodayCount, creating that entry at 0.001 first
    ''' if needed, then saves everything; for a new entry, adding 15 gives 15.001.
    ''' </summary>
    Public Shared Sub increaseDayTime(ByVal pDeltaMins As Double)

        With Vars.DayTimes
            If Not .ContainsKey(Mem.TodayCount) Then
                .Add(Mem.TodayCount, 0.001)
            End If

            ' Hashtable values are Object, so the stored value is converted with CDbl before the
            ' addition.
            .Item(Mem.TodayCount) = CDbl(.Item(Mem.TodayCount)) + pDeltaMins
            writeFile()
        End With
    End Sub


    ''' <summary>
    ''' A missing entry is added at 0.001 and returned as such; that change stays in memory until
    ''' some later write.
    ''' </summary>
    Public Shared Function getDayTime() As Double

        With Vars.DayTimes
            If Not .ContainsKey(Mem.TodayCount) Then
                .Add(Mem.TodayCount, 0.001)
            End If

            getDayTime = CDbl(.Item(Mem.TodayCount))
        End With
    End Function


    ''' <summary>
    ''' Resets the memo folder to the default path and creates the folder if needed; the new path is
    ''' saved only by the next write.
    ''' </summary>
    Public Shared Sub setMemoDataFldrDefaultValue()
        Vars.MemoDirsFldrPath = Application.StartupPath + "\Memo Data\"

        'Ensure the folder exists, otherwise create it
        If Not Directory.Exists(Vars.MemoDirsFldrPath) Then
            Directory.CreateDirectory(Vars.MemoDirsFldrPath)
        End If
    End Sub


    Public Shared Sub ensureUserSettingsFldr()
        Dim vFolderPath As String = Application.StartupPath + "\Program Data\"

        'Ensure the folder exists, otherwise create it
        If Not Directory.Exists(vFolderPath) Then
            Directory.CreateDirectory(vFolderPath)
        End If
    End Sub


    ''' <summary>
    ''' Overwrites the settings file with the whole current object on every call, since File.Create
    ''' truncates an existing file; exceptions are not caught, so they reach the setter's caller.
    ''' </summary>
    Private Shared Sub writeFile()
        ensureUserSettingsFldr()
        Dim vFilePath As String = Application.StartupPath + "\Program Data\User Settings.binary"
        Dim vStream As Stream = File.Create(vFilePath)
        Dim direct As BinaryFormatter = New BinaryFormatter
        direct.Serialize(vStream, Vars)
        vStream.Close()

    End Sub

    Public Shared Sub readFile()
        Try
            Dim vStream As Stream

            Dim vFilePath As String = Application.StartupPath + "\Program Data\User Settings.binary"

            If File.Exists(vFilePath) Then
                vStream = File.OpenRead(vFilePath)
                Try
                    Dim direct As BinaryFormatter = New BinaryFormatter
                    ' A successful read replaces the whole shared object, DayTimes included.
                    Vars = CType(direct.Deserialize(vStream), SettingsOBJ)
                Finally
                    vStream.Close()
                End Try

            Else
                ' With no file yet, the folder is made, defaults are filled in and saved, so the
                ' next start finds a file.
                ensureUserSettingsFldr()
                setDefaultValues()
                vStream = File.Create(vFilePath)
                Dim direct As BinaryFormatter = New BinaryFormatter
                direct.Serialize(vStream, Vars)
                vStream.Close()

            End If

        Catch ex As Exception
            ' Any failure, such as a file that cannot be deserialized, leaves defaults in memory
            ' without rewriting the file.
            setDefaultValues()
        End Try
    End Sub

    Public Shared Property ViewElla() As Boolean
        Get
            ViewElla = Vars.ViewElla
        End Get
        Set(ByVal Value As Boolean)
            Vars.ViewElla = Value
            writeFile()
        End Set
    End Property

    Public Shared Property ViewToolTips() As Boolean
        Get
            ViewToolTips = Vars.ViewToolTips
        End Get
        Set(ByVal Value As Boolean)
            Vars.ViewToolTips = Value
            writeFile()
        End Set
    End Property

    Public Shared Property ViewRegFont() As Boolean
        Get
            ViewRegFont = Vars.ViewRegFont
        End Get
        Set(ByVal Value As Boolean)
            Vars.ViewRegFont = Value
            writeFile()
        End Set
    End Property


    Public Shared Property ViewBoxAnswer() As Boolean
        Get
            ViewBoxAnswer = Vars.ViewBoxAnswer
        End Get
        Set(ByVal Value As Boolean)
            Vars.ViewBoxAnswer = Value
            writeFile()
        End Set
    End Property


    Public Shared Property AutoScale() As Boolean
        Get
            AutoScale = Vars.AutoScale
        End Get
        Set(ByVal Value As Boolean)
            Vars.AutoScale = Value
            writeFile()
        End Set
    End Property


    Public Shared Property ULcolor() As Color
        Get
            ULcolor = Vars.ULcolor
        End Get
        Set(ByVal Value As Color)
            Vars.ULcolor = Value
            writeFile()
        End Set
    End Property


    Public Shared Property LRcolor() As Color
        Get
            LRcolor = Vars.LRcolor
        End Get
        Set(ByVal Value As Color)
            Vars.LRcolor = Value
            writeFile()
        End Set
    End Property

    Public Shared Property MemoDirsFldrPath() As String
        Get
            ' A stored path shorter than 8 characters, or one whose folder no longer exists, is
            ' replaced by the default path and that folder is created; the repair is kept in
            ' memory only.
            If Vars.MemoDirsFldrPath.Length < 8 Then
                Directory.CreateDirectory(Application.StartupPath + "\Memo Data\")
                Vars.MemoDirsFldrPath = Application.StartupPath + "\Memo Data\"
            End If

            If Not Directory.Exists(Vars.MemoDirsFldrPath) Then
                Directory.CreateDirectory(Application.StartupPath + "\Memo Data\")
                Vars.MemoDirsFldrPath = Application.StartupPath + "\Memo Data\"
            End If

            MemoDirsFldrPath = Vars.MemoDirsFldrPath
        End Get
        Set(ByVal Value As String)
            Vars.MemoDirsFldrPath = Value
            writeFile()
        End Set
    End Property


    Public Shared Property FormRectangle() As Rectangle
        Get
            FormRectangle = Vars.FormRectangle
        End Get
        Set(ByVal Value As Rectangle)
            Vars.FormRectangle = Value
            writeFile()
        End Set
    End Property

    Public Shared Property MLFormRectangle() As Rectangle
        Get
            MLFormRectangle = Vars.MLFormRectangle
        End Get
        Set(ByVal Value As Rectangle)
            Vars.MLFormRectangle = Value
            writeFile()
        End Set
    End Property

    Public Shared Property FormState() As FormWindowState
        Get
            FormState = Vars.FormState
        End Get
        Set(ByVal Value As FormWindowState)
            ' This setter does not call writeFile, so the value is saved only when some other
            ' setting is written.
            Vars.FormState = Value
        End Set
    End Property


    Public Shared Property RetentionLevel() As Single
        Get
            RetentionLevel = Vars.RetentionLevel
        End Get
        Set(ByVal Value As Single)
            ' For a Single, comparing with Nothing tests for 0, so 0 becomes 84; other values are
            ' clamped to 1..99, e.g. 150 gives 99 and 0.5 gives 1.
            If Value = Nothing Then Value = 84
            If Value > 99 Then Value = 99
            If Value < 1 Then Value = 1
            Vars.RetentionLevel = Value
            writeFile()
        End Set
    End Property


    Public Shared Property Inertia() As Single
        Get
            Inertia = Vars.Inertia
        End Get
        Set(ByVal Value As Single)
            ' Exactly 0 becomes 42, while a negative value is clamped up to 0 and stored as 0;
            ' values above 999 become 999.
            If Value = Nothing Then Value = 42
            If Value > 999 Then Value = 999
            If Value < 0 Then Value = 0
            Vars.Inertia = Value
            writeFile()
        End Set
    End Property

    Public Shared Property UserName() As String
        Get
            ' In VB a string compared with Nothing matches both Nothing and an empty string, so
            ' either falls back to the default name; this repair is not written to the file.
            If Vars.UserName = Nothing Then Vars.UserName = "my friend"
            If Vars.UserName.Length < 1 Then Vars.UserName = "my friend"
            UserName = Vars.UserName
        End Get
        Set(ByVal Value As String)
            ' The same default applies on write, so an empty name is never stored through this
            ' setter.
            If Value = Nothing Then Value = "my friend"
            If Value.Length < 1 Then Value = "my friend"
            Vars.UserName = Value
            writeFile()
        End Set
    End Property

    Public Shared Property ProductCode() As String
        Get
            ' Same read-time repair as UserName, using the default product code literal.
            If Vars.ProductCode = Nothing Then Vars.ProductCode = "44QX98RW72"
            If Vars.ProductCode.Length < 1 Then Vars.ProductCode = "44QX98RW72"
            ProductCode = Vars.ProductCode
        End Get
        Set(ByVal Value As String)
            If Value = Nothing Then Value = "44QX98RW72"
            If Value.Length < 1 Then Value = "44QX98RW72"
            Vars.ProductCode = Value
            writeFile()
        End Set
    End Property

End Class

''' <summary>
''' Serializable container for every saved setting; BinaryFormatter writes its fields, so renaming,
''' removing or retyping one can stop an existing settings file from loading, which readFile then
''' turns into defaults.
''' </summary>
<Serializable()> Public Class SettingsOBJ
    Public ViewElla As Boolean
    Public ViewToolTips As Boolean
    Public ViewRegFont As Boolean
    Public ViewBoxAnswer As Boolean
    Public AutoScale As Boolean
    Public ULcolor As Color
    Public LRcolor As Color
    Public MemoDirsFldrPath As String
    Public FormState As FormWindowState
    Public FormRectangle As Rectangle
    Public MLFormRectangle As Rectangle
    Public RetentionLevel As Single
    Public Inertia As Single
    Public UserName As String
    Public ProductCode As String
    ''' <summary>
    ''' Maps each Mem.TodayCount key to an accumulated Double.
    ''' </summary>
    Public DayTimes As New Hashtable

End Class
