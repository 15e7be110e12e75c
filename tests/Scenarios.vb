Imports System.Reflection

' Jobs that end the program (End) or start it again (protocolN), run by runScenario in a process of their own:
' "mono hiddis.Tests.exe <scenario>". Started again with other arguments, it records them.
Public Module Scenarios
    ''' <summary>
    ''' Looks up a public method of this module by the name in the first argument. If none matches,
    ''' this process was started again by the program under test, so it records the arguments it
    ''' received. Otherwise it resets the state, queues "ended" for the end of the run and invokes
    ''' the scenario.
    ''' </summary>
    Public Sub Main(ByVal args() As String)
        Dim scenario As MethodInfo = GetType(Scenarios).GetMethod(args(0))
        If scenario Is Nothing Then
            record("started " & String.Join(" ", args))
        Else
            freshStart()
            recordAtTheEnd(Function() "ended")
            scenario.Invoke(Nothing, Nothing)
            ' Recorded only if the scenario returns. The expected results list "ended" without
            ' "went on", so each scenario is expected to end the process instead.
            record("went on")
        End If
    End Sub

    ''' <summary>
    ''' Gives disk "1" an encrypted password, a count of earlier failed attempts and one disk option
    ''' set to "Yes". It then opens the disk manager on that disk and types a wrong guess. The
    ''' caller decides how the guess is submitted. At the end of the run, the remaining attempt
    ''' count and whether the disk folder still exists are recorded.
    ''' </summary>
    Private Function askPassword(ByVal attemptsBefore As String, ByVal diskOption As String) As sediStartForm
        Dim mainWindow As sediStartForm = startMainWindow()
        sysCore.writeINI("SYSTEM", "MAIN", sysCore.encrypt("secret", "1trivio"), diskIni("1"))
        sysCore.writeINI("SYSTEM", "IA", attemptsBefore, diskIni("1"))
        sysCore.writeINI("SYSTEM", diskOption, "Yes", diskIni("1"))
        recordAtTheEnd(Function() "attempts " & sysCore.readINI("SYSTEM", "IA", diskIni("1"), "") & ", disk kept " & IO.Directory.Exists(sediProcedures.SD_Folder & "\1"))
        openDiskManager(mainWindow, "1")
        mainWindow.TextBox1.Text = "guess"
        Return mainWindow
    End Function

    Public Sub wrongPasswordRestarts()
        click(askPassword("0", "RESTART"), "TextBox1", New KeyEventArgs(Keys.Enter))
    End Sub

    Public Sub tenthWrongPasswordDeletes()
        ' Nine earlier attempts make this the tenth wrong password, with deletion of everything
        ' enabled.
        click(askPassword("9", "DELALL"), "Button4")
    End Sub

    Public Sub resetDeletesAndEnds()
        click(askPassword("0", "DELALL"), "LinkLabel3")
    End Sub

    Public Sub addDiskUnactivated()
        Dim mainWindow As sediStartForm = startMainWindow()
        click(mainWindow, "Button9")
        click(mainWindow, "Button9")
        ' After two add clicks, the recorded count shows how many disks the unactivated program
        ' really added.
        record("disks " & mainWindow.ListView1.Items.Count)
    End Sub

    Public Sub proOptionsUnactivated()
        Dim mainWindow As sediStartForm = startMainWindow()
        click(mainWindow, "Button11")
        mainWindow.CheckBox1.Checked = True
        mainWindow.CheckBox3.Checked = True
        ' The checkboxes are set directly, so the record shows whether the unactivated program
        ' unchecked them again.
        record("checked " & mainWindow.CheckBox1.Checked & " " & mainWindow.CheckBox3.Checked)
    End Sub

    Public Sub languageLink()
        click(startMainWindow(), "changeLanguageLink")
    End Sub

    Public Sub languageOK()
        Dim settingsWindow As sysProtocol_Settings = startSettingsWindow()
        click(settingsWindow, "LinkLabel2")
        settingsWindow.LanguageBox.SelectedIndex = 0
        recordAtTheEnd(Function() "language " & sysCore.sGet("Language", ""))
        click(settingsWindow, "Button1")
    End Sub

    Public Sub installUpdate()
        startServer()
        ' The setup is this test assembly under the update's file name. When the program launches
        ' it, it starts this Main again, which records its arguments.
        IO.File.Copy(GetType(Scenarios).Assembly.Location, IO.Path.Combine(setupFolder, "Hidden_Disk_9.99.exe"))
        Dim settingsWindow As sysProtocol_Settings = startSettingsWindow()
        click(settingsWindow, "Button3")
        ' Button4 only becomes visible once the download has finished.
        pumpUntil(Function() settingsWindow.Button4.Visible)
        click(settingsWindow, "Button4")
    End Sub
End Module
