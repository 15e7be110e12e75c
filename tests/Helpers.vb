Imports System.Reflection

' What the tests share: a first start on this test's own HOME, message boxes and dialogs answered as
' a user would, the server stand-in, and scenarios that end the program, each run in a process of its own.
Public Module Helpers
    ''' <summary>
    ''' Every message-box text or modal window title seen since the last fresh start, in order.
    ''' </summary>
    Public messagesShown As New List(Of String)
    ''' <summary>
    ''' Button texts for the next modal windows, one taken for each window.
    ''' </summary>
    Public answers As New Queue(Of String)
    ''' <summary>
    ''' Modal windows already answered, so a window that is still closing is not answered twice.
    ''' </summary>
    Private answered As New List(Of Form)
    ''' <summary>
    ''' 20 ticks of 50 ms give a file dialog one second before it is answered.
    ''' </summary>
    Private dialogTicks As Integer
    Private WithEvents answerTimer As Timer
    Private server As Process
    Public setupFolder As String
    Public outboxFile As String
    Private serverAddress As String

    Public Sub freshStart()
        For Each window As Form In Application.OpenForms.Cast(Of Form).ToArray()
            window.Dispose()
        Next
        ' Removes the registry key under "Software\" named after SCN and the major version, such
        ' as "hiddis 1", so no setting carries over between tests.
        Microsoft.Win32.Registry.CurrentUser.DeleteSubKeyTree("Software\" & JupiterSettings.SCN & " " & Assembly.GetEntryAssembly().GetName().Version.Major, False)
        Dim diskFolder As String = sysCore.getProgramSettingsDirectoryIn_AppDataRoaming()
        IO.Directory.Delete(diskFolder, True)
        IO.Directory.SetCurrentDirectory(Environment.GetEnvironmentVariable("HOME"))
        For Each entry As String In IO.Directory.GetFileSystemEntries(".")
            ' An entry such as ".\X:\" gives "X:" from its last three characters less the
            ' backslash, and that letter is unmapped.
            If entry.EndsWith(":\") Then Process.Start("subst", entry.Substring(entry.Length - 3, 2) & " /D").WaitForExit()
        Next
        sediProcedures.secretDisk_initialization()
        sysCore.softwareActivated = False
        ' Both times are stamped now, so the purchase invitation and update check are not due. The
        ' warning is marked shown, so it appears only in tests that clear it.
        sysCore.sSave("PurchasePRO-Invitation", sysCore.getUnixTime(DateTime.UtcNow))
        sysCore.sSave("ConnectToServer-UpdatesCheck", sysCore.getUnixTime(DateTime.UtcNow))
        sysCore.sSave("SuperWarning", "Shown")
        messagesShown.Clear()
        answers.Clear()
        ' The timer is created once and keeps running for every later test.
        If answerTimer Is Nothing Then
            answerTimer = New Timer With {.Interval = 50}
            answerTimer.Start()
        End If
    End Sub

    Public Function startMainWindow() As sediStartForm
        Dim mainWindow As New sediStartForm
        mainWindow.Show()
        Return mainWindow
    End Function

    Public Function startSettingsWindow() As sysProtocol_Settings
        Dim settingsWindow As New sysProtocol_Settings
        sysConnect.sysInitialization(settingsWindow)
        settingsWindow.Show()
        Return settingsWindow
    End Function

    ' Runs what a click on the control runs: its handler in the window
    Public Sub click(ByVal window As Form, ByVal controlName As String, Optional ByVal e As EventArgs = Nothing, Optional ByVal sender As Object = Nothing)
        ' The handler is the first non-public method named after the control plus "_", such as
        ' Button9_Click. The "_" keeps "Button1" from matching Button10_Click.
        Dim handler As MethodInfo = window.GetType().GetMethods(BindingFlags.NonPublic Or BindingFlags.Instance).First(Function(m) m.Name.StartsWith(controlName & "_") Or m.Name = controlName)
        Try
            ' sender and e default to Nothing, which suits handlers that do not read them.
            handler.Invoke(window, {sender, e})
        Catch ex As TargetInvocationException
            ' Rethrows the handler's own exception with its stack, so a test sees it rather than
            ' the reflection wrapper.
            Runtime.ExceptionServices.ExceptionDispatchInfo.Capture(ex.InnerException).Throw()
        End Try
    End Sub

    Public Sub openDiskManager(ByVal mainWindow As sediStartForm, ByVal diskNumber As String)
        ' Each list item carries its disk number as its tooltip text.
        mainWindow.ListView1.Items.Cast(Of ListViewItem).First(Function(item) item.ToolTipText = diskNumber).Selected = True
        click(mainWindow, "ListView1")
    End Sub

    Public Sub savePicture(ByVal fileName As String)
        Using picture As New Bitmap(24, 11), pictureFile As New IO.FileStream(fileName, IO.FileMode.Create)
            picture.Save(pictureFile, Imaging.ImageFormat.Png)
        End Using
    End Sub

    Public Function diskIni(ByVal diskNumber As String) As String
        Return sediProcedures.SD_Folder & "\" & diskNumber & "trivio.ini"
    End Function

    Public Sub pumpUntil(ByVal condition As Func(Of Boolean))
        Dim deadline As DateTime = DateTime.Now.AddSeconds(30)
        ' Pumps messages for up to 30 seconds, so timers and BeginInvoke callbacks run while the
        ' test waits.
        While Not condition() AndAlso DateTime.Now < deadline
            Application.DoEvents()
            Threading.Thread.Sleep(20)
        End While
    End Sub

    ' Every modal window gets the next answer (a button's text), else Yes or OK; a file dialog Cancel; others close.
    ' A file dialog is given a second first: Mono's can hang when it is closed while it makes its thumbnails.
    Private Sub answerTimer_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles answerTimer.Tick
        answered.RemoveAll(Function(window) Not window.Visible)
        For Each window As Form In Application.OpenForms.Cast(Of Form).ToArray()
            If Not window.Modal Or answered.Contains(window) Then Continue For
            If window.GetType().Name = "DialogForm" Then
                dialogTicks += 1
                ' A file dialog is skipped until it has waited 20 ticks.
                If dialogTicks < 20 Then Continue For
            End If
            dialogTicks = 0
            answered.Add(window)
            ' Stopped while clicking, because a click can open another modal window and run a
            ' nested message loop.
            answerTimer.Stop()
            ' Message boxes keep their text in a private msgbox_text field. Other windows are
            ' recorded by their title.
            Dim messageText As FieldInfo = window.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)
            record(If(messageText Is Nothing, window.Text, messageText.GetValue(window)))
            Dim controls As List(Of Control) = allControls(window)
            Dim answer As String = If(answers.Count > 0, answers.Dequeue(), "")
            Dim choice As Button = controls.OfType(Of Button).FirstOrDefault(Function(b) b.Text = answer)
            ' When no queued answer matches, a message box gets Yes or OK, a file dialog gets
            ' Cancel, and any other window is closed.
            If choice Is Nothing And messageText IsNot Nothing Then choice = controls.OfType(Of Button).FirstOrDefault(Function(b) b.Text = "Yes" Or b.Text = "OK")
            If choice Is Nothing And window.GetType().Name = "DialogForm" Then choice = controls.OfType(Of Button).First(Function(b) b.Text = "Cancel")
            If choice Is Nothing Then window.Close() Else choice.PerformClick()
            answerTimer.Start()
        Next
    End Sub

    Public Function allControls(ByVal window As Form) As List(Of Control)
        Dim controls As New List(Of Control)({window})
        ' Walks the control tree breadth first, extending the list while reading it, and stops
        ' when the index reaches its end.
        For i As Integer = 0 To Integer.MaxValue
            If i >= controls.Count Then Exit For
            controls.AddRange(controls(i).Controls.Cast(Of Control))
        Next
        Return controls
    End Function

    Public Sub record(ByVal line As String)
        messagesShown.Add(line)
        ' The line is also appended, with CRLF flattened, to the file that a scenario's parent
        ' test reads.
        If Len(Environment.GetEnvironmentVariable("HIDDIS_TEST_RECORD")) > 0 Then IO.File.AppendAllText(Environment.GetEnvironmentVariable("HIDDIS_TEST_RECORD"), line.Replace(vbCrLf, " ") & vbLf)
    End Sub

    Public Sub startServer()
        If server Is Nothing Then
            ' Port 0 lets the system choose a free port, which is then handed to the server.
            Dim probe As New Net.Sockets.TcpListener(Net.IPAddress.Loopback, 0)
            probe.Start()
            Dim port As Integer = CType(probe.LocalEndpoint, Net.IPEndPoint).Port
            probe.Stop()
            setupFolder = IO.Directory.CreateDirectory(IO.Path.Combine(IO.Path.GetTempPath(), "hiddis-setups-" & port)).FullName
            outboxFile = setupFolder & ".outbox"
            Dim serverExe As String = IO.Path.Combine(IO.Path.GetDirectoryName(GetType(Helpers).Assembly.Location), "server.exe")
            server = Process.Start(New ProcessStartInfo("mono", """" & serverExe & """ " & port & " """ & setupFolder & """ """ & outboxFile & """") With {.UseShellExecute = False})
            ' The server process is killed when the test process exits.
            AddHandler AppDomain.CurrentDomain.ProcessExit, Sub() server.Kill()
            serverAddress = "http://127.0.0.1:" & port
            ' Waits until a TCP connection to the port succeeds.
            pumpUntil(Function() New Net.Sockets.TcpClient().ConnectAsync("127.0.0.1", port).ContinueWith(Function(t) Not t.IsFaulted).Result)
        End If
        ' serverURL reads this variable. The old setups are removed, so each test publishes only
        ' its own.
        Environment.SetEnvironmentVariable("HIDDIS_SERVER", serverAddress)
        For Each setupFile As String In IO.Directory.GetFiles(setupFolder)
            IO.File.Delete(setupFile)
        Next
    End Sub

    ' Publishes a setup of this version on the server stand-in
    Public Sub publishSetup(ByVal version As String)
        ' New Byte(300000) makes 300,001 bytes, since the bound is the last index.
        IO.File.WriteAllBytes(IO.Path.Combine(setupFolder, "Hidden_Disk_" & version & ".exe"), New Byte(300000) {})
    End Sub

    Public Sub recordAtTheEnd(ByVal lineAtTheEnd As Func(Of String))
        ' Records the line as the process exits, for scenarios that end the program.
        AddHandler AppDomain.CurrentDomain.ProcessExit, Sub() record(lineAtTheEnd())
    End Sub

    ' Runs Scenarios.<name> in a process of its own; gives the lines it recorded, with those of the programs it started
    Public Function runScenario(ByVal name As String, Optional ByVal programsStarted As Integer = 0) As String()
        Dim recordFile As String = IO.Path.GetTempFileName()
        Dim scenario As New ProcessStartInfo("mono", """" & GetType(Helpers).Assembly.Location & """ " & name) With {.UseShellExecute = False}
        ' Programs started by the scenario inherit the variable, so their lines go to the same
        ' file.
        scenario.EnvironmentVariables("HIDDIS_TEST_RECORD") = recordFile
        Process.Start(scenario).WaitForExit(90000)
        ' Waits up to 30 more seconds for the expected number of "started" lines from programs
        ' that may still be running.
        pumpUntil(Function() IO.File.ReadAllLines(recordFile).Count(Function(line) line.StartsWith("started")) >= programsStarted)
        Return IO.File.ReadAllLines(recordFile)
    End Function
End Module
