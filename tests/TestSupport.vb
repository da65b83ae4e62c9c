Imports System.IO
Imports System.Reflection

<Assembly: Apartment(System.Threading.ApartmentState.STA)>

''' <summary>
''' Shared setup: a fresh settings file (an unregistered copy), a Memo Data folder made by the
''' test, and answers for the program's modal message and input boxes.
''' </summary>
Public Module TestSupport

    Public DataRoot As String

    ''' <summary>
    ''' Starts from default settings and an empty Memo Data root of the test's own.
    ''' </summary>
    Public Sub FreshData()
        Dim settingsFile As String = Path.Combine(Application.StartupPath, "Program Data", "User Settings.binary")
        If File.Exists(settingsFile) Then File.Delete(settingsFile)
        Settings.readFile()
        Dim ella As String = Path.Combine(Application.StartupPath, "Program Data", "Ella Images")
        If Not Directory.Exists(ella) Then
            Directory.CreateDirectory(ella)
            For Each f As String In Directory.GetFiles(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Program Data", "Ella Images"))
                File.Copy(f, Path.Combine(ella, Path.GetFileName(f)))
            Next
        End If
        DataRoot = Path.Combine(Path.GetTempPath(), "midetix-" & Guid.NewGuid().ToString("N"), "Memo Data") & "/"
        Directory.CreateDirectory(DataRoot)
        Settings.MemoDirsFldrPath = DataRoot
        GWB.ErrorBox_Text = ""
        Mem.SearchResultMemos.Clear()
        Search.SearchFolder = ""
        ADM.cDM.Clear()
        Mem.loadInitialValues()
    End Sub

    ''' <summary>
    ''' A folder with MemoData.txt written as the program writes it (UTF-16); each memo is
    ''' "question|answer", optionally "|span|day" for a learned one.
    ''' </summary>
    Public Sub MakeFolder(ByVal name As String, ByVal ParamArray memos() As String)
        Dim dir As String = DataRoot & name
        Directory.CreateDirectory(Path.Combine(dir, "Memo Images"))
        Directory.CreateDirectory(Path.Combine(dir, "Memo Clips"))
        Dim lines As New List(Of String)
        lines.Add("//test data")
        For Each m As String In memos
            Dim p() As String = m.Split("|"c)
            lines.Add("[Q]" & p(0))
            lines.Add("[A]" & p(1))
            If p.Length > 3 Then
                lines.Add("[Span]" & p(2))
                lines.Add("[Day]" & p(3))
            Else
                lines.Add("[Span]-1")
            End If
        Next
        File.WriteAllLines(Path.Combine(dir, "MemoData.txt"), lines.ToArray(), System.Text.Encoding.Unicode)
    End Sub

    Public Sub Reload()
        Mem.loadInitialValues()
    End Sub

    Public Function FolderMemos(ByVal name As String) As ArrayList
        Return ADM.GetMemoDir(name).DirMemos
    End Function

    Public Function MemoAt(ByVal name As String, ByVal i As Integer) As Memo
        Return CType(ADM.GetMemoDir(name).DirMemos(i), Memo)
    End Function

#Region " The main window "

    Private started As Boolean

    ''' <summary>
    ''' The main window as Mod1 makes it, shown once (its Load runs), then back at Intro on the
    ''' test's data.
    ''' </summary>
    Public Function Window() As GWB
        Dim w As GWB = Mod1.aGWB
        If Not started Then
            ' As Mod1.Main starts the program: the splash, then the tray form's Load, which
            ' fades the main window in behind the loading dialog.
            started = True
            GWB.PBvisible = True
            ' The test host runs under mono beside the runner, which the start warns about.
            If Mod1.aSysTray.PrevInstance() Then Answer("OK")
            Dim splash As New BelsaTixLogo
            splash.Show()
            Dim until As Date = Date.Now.AddSeconds(15)
            While (GWB.PBvisible OrElse Not w.Visible) AndAlso Date.Now < until
                Application.DoEvents()
                Threading.Thread.Sleep(10)
            End While
        Else
            Mem.loadInitialValues()
            Status.Intro()
            w.GWB_refresh("")
        End If
        w.MenuPanel.Visible = False
        Pump()
        Return w
    End Function

    Public Sub Pump()
        For i As Integer = 1 To 5
            Application.DoEvents()
        Next
    End Sub

    Public Sub Popup(ByVal item As MenuItem)
        GetType(MenuItem).GetMethod("OnPopup", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(item, New Object() {EventArgs.Empty})
    End Sub

    ''' <summary>
    ''' The item of a rebuilt folder submenu whose caption starts with the folder's name.
    ''' </summary>
    Public Function FolderItem(ByVal menu As MenuItem, ByVal folder As String) As MenuItem
        Popup(menu)
        For Each mi As MenuItem In menu.MenuItems
            If mi.Text.StartsWith(folder & " (") OrElse mi.Text = folder Then Return mi
        Next
        Return Nothing
    End Function

    ''' <summary>
    ''' Raises a control's event through its protected On* method, as the user's action would.
    ''' </summary>
    Public Sub Raise(ByVal target As Object, ByVal onMethod As String, ByVal e As EventArgs)
        target.GetType().GetMethod(onMethod, BindingFlags.NonPublic Or BindingFlags.Instance, Nothing, New Type() {e.GetType()}, Nothing).Invoke(target, New Object() {e})
        Pump()
    End Sub

    Public Function CallPrivate(ByVal target As Object, ByVal name As String, ByVal ParamArray args() As Object) As Object
        Dim r As Object = target.GetType().GetMethod(name, BindingFlags.NonPublic Or BindingFlags.Public Or BindingFlags.Instance Or BindingFlags.Static).Invoke(target, args)
        Pump()
        Return r
    End Function

    Public Sub Press(ByVal b As Button)
        Assert.That(b.Visible, [Is].True, b.Name & " should be shown")
        b.PerformClick()
        Pump()
    End Sub

#End Region

#Region " Modal boxes "

    Private WithEvents answerTimer As Timer
    Private answers As New Queue(Of String)
    Public DialogTexts As New List(Of String)

    ''' <summary>
    ''' Queues replies for the next modal boxes: a button caption ("Yes", "OK", "No") or, for an
    ''' input box, "=text" to type before OK.
    ''' </summary>
    Public Sub Answer(ByVal ParamArray replies() As String)
        answers.Clear()
        For Each r As String In replies
            answers.Enqueue(r)
        Next
        DialogTexts.Clear()
        If answerTimer Is Nothing Then
            answerTimer = New Timer()
            answerTimer.Interval = 50
        End If
        answerTimer.Start()
    End Sub

    Private Sub answerTimer_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles answerTimer.Tick
        If answers.Count = 0 Then
            answerTimer.Stop()
            Return
        End If
        For Each f As Form In Application.OpenForms
            If Not f.Modal Then Continue For
            DialogTexts.Add(AllText(f))
            For Each action As String In answers.Dequeue().Split(","c)
                If Not act(f, action) Then f.Close()
            Next
            Return
        Next
    End Sub

    ''' <summary>
    ''' "=text" types into the box's text boxes and presses OK; "Name=text" types into one
    ''' control; "#Name" checks a radio button or presses a button; else a button's caption.
    ''' </summary>
    Private Function act(ByVal f As Form, ByVal action As String) As Boolean
        If action.StartsWith("=") Then
            For Each c As Control In AllControls(f)
                If TypeOf c Is TextBox Then c.Text = action.Substring(1)
            Next
            action = "OK"
        End If
        For Each c As Control In AllControls(f)
            If action.Contains("=") AndAlso c.Name = action.Split("="c)(0) Then
                c.Text = action.Split("="c)(1)
                Return True
            ElseIf action = "#" & c.Name AndAlso TypeOf c Is RadioButton Then
                CType(c, RadioButton).Checked = True
                Return True
            ElseIf TypeOf c Is Button AndAlso (action = "#" & c.Name OrElse c.Text.Replace("&", "") = action) Then
                CType(c, Button).PerformClick()
                Return True
            End If
        Next
        Return False
    End Function

    Private Function AllControls(ByVal c As Control) As List(Of Control)
        Dim all As New List(Of Control)
        For Each child As Control In c.Controls
            all.Add(child)
            all.AddRange(AllControls(child))
        Next
        Return all
    End Function

    Private Function AllText(ByVal f As Form) As String
        Dim t As String = f.Text
        For Each c As Control In AllControls(f)
            t &= " " & c.Text
        Next
        Return t
    End Function

#End Region

End Module
