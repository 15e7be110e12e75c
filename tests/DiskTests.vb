' The hidden disks: the main window (sediStartForm) with sediProcedures, the kernel32 and subst stand-ins
Public Class DiskTests
    ''' <summary>
    ''' xUnit creates a new instance for each test, so every test begins from a fresh start.
    ''' </summary>
    Public Sub New()
        freshStart()
    End Sub

    Private Function setPassword(ByVal password As String) As sediStartForm
        ' The encrypted password is written before the window starts, so the disk manager finds
        ' disk 1 protected when it opens.
        sysCore.writeINI("SYSTEM", "MAIN", sysCore.encrypt(password, "1trivio"), diskIni("1"))
        Dim mainWindow As sediStartForm = startMainWindow()
        openDiskManager(mainWindow, "1")
        Return mainWindow
    End Function

    <Fact>
    Public Sub FirstStartListsDisk1()
        Dim mainWindow As sediStartForm = startMainWindow()
        ' On a first start only disk 1 exists, listed under letter X with the default name. No
        ' control shows the missing-translation marker.
        Assert.Equal("X: Hidden disk", mainWindow.ListView1.Items.Cast(Of ListViewItem).Single().Text)
        Assert.True(IO.Directory.Exists(sediProcedures.SD_Folder & "\1"))
        Assert.DoesNotContain(allControls(mainWindow), Function(c) c.Text.Contains("Error: no translation"))
    End Sub

    <Fact>
    Public Sub LaterStartsListEveryDiskWithLetterNameAndPicture()
        ' The first start creates disk 1. Disposing it lets the second window read the disks
        ' again, now including disk 2.
        startMainWindow().Dispose()
        sediProcedures.secretDisk_makeSureThatCurrentPartitionExists("2")
        sysCore.writeINI("MAIN", "NAME", "Photos", diskIni("2"))
        savePicture(sediProcedures.SD_Folder & "\2.png")
        Dim mainWindow As sediStartForm = startMainWindow()
        ' Sorted by text because the list's own order is not part of the check.
        Assert.Equal({"X: Hidden disk", "Y: Photos"}, mainWindow.ListView1.Items.Cast(Of ListViewItem).Select(Function(item) item.Text).OrderBy(Function(t) t))
        ' A disk without a picture uses the "default" image, and disk 2 uses its number as its
        ' image key, which gives two images.
        Assert.Equal({"default", "2"}, mainWindow.ListView1.Items.Cast(Of ListViewItem).OrderBy(Function(item) item.Text).Select(Function(item) item.ImageKey))
        Assert.Equal(2, mainWindow.ImageList1.Images.Count)
    End Sub

    <Fact>
    Public Sub AddDiskTakesTheNextFreeSlotUpTo50()
        Dim mainWindow As sediStartForm = startMainWindow()
        sysCore.softwareActivated = True
        ' With the licence active, Button9 puts the new disk into slot 2, the first free one.
        click(mainWindow, "Button9")
        Assert.True(IO.File.Exists(diskIni("2")))
        Assert.Equal(2, mainWindow.ListView1.Items.Count)
        For i As Integer = 3 To 50
            ' Slots 3 to 50 are filled directly, so the next add must report that no slot is left.
            sediProcedures.secretDisk_makeSureThatCurrentPartitionExists(i)
        Next
        click(mainWindow, "Button9")
        Assert.Equal("All slots are taken. Reached maximum capacity.", messagesShown.Single())
    End Sub

    <Fact>
    Public Sub AddDiskUnactivatedAsksToBuyAndStopsAtTwo()
        Dim lines As String() = runScenario("addDiskUnactivated", 2)
        ' OrderBy moves the "started" lines last (False sorts before True) and keeps the other
        ' lines in order. The two programs started for protocol8 record their lines at their own
        ' pace.
        Assert.Equal({"disks 2", "went on", "ended", "started protocol8", "started protocol8"}, lines.OrderBy(Function(line) line.StartsWith("started")))
    End Sub

    <Fact>
    Public Sub DiskManagerChecksPartsLetterAndPassword()
        Dim mainWindow As sediStartForm = startMainWindow()
        ' With no saved letter, the manager offers Z and shows the disk panel at the top.
        sysCore.writeINI("MAIN", "LAST-USED-LETTER", "", diskIni("1"))
        openDiskManager(mainWindow, "1")
        Assert.Equal("Z", mainWindow.Label1.Text)
        Assert.Equal(0, mainWindow.panelDiskOperations.Top)
        click(mainWindow, "Button10")
        ' Without its ini, the disk cannot be opened and reports ERROR #0577.
        IO.File.Delete(diskIni("1"))
        openDiskManager(mainWindow, "1")
        Assert.Equal("ERROR #0577. Missing parts of hidden disk.", messagesShown.Single())
        sysCore.writeINI("MAIN", "LAST-USED-LETTER", "Q", diskIni("1"))
        ' With a password, the saved letter Q is shown and the password panel sits just right of
        ' the navigator.
        mainWindow = setPassword("secret")
        Assert.Equal("Q", mainWindow.Label1.Text)
        Assert.Equal(mainWindow.panelNavigator.Width + 1, mainWindow.panelAskPassword.Left)
    End Sub

    <Fact>
    Public Sub RightPasswordOpensTheDiskPanelAndResetsTheAttempts()
        ' Three earlier failed attempts are stored under IA. The right password sets IA back to
        ' "0".
        sysCore.writeINI("SYSTEM", "IA", "3", diskIni("1"))
        Dim mainWindow As sediStartForm = setPassword("secret")
        mainWindow.TextBox1.Text = "secret"
        click(mainWindow, "Button4")
        Assert.Equal(getTranslation("167"), messagesShown.Single())
        Assert.Equal("0", sysCore.readINI("SYSTEM", "IA", diskIni("1"), ""))
        Assert.Equal(mainWindow.panelNavigator.Width + 1, mainWindow.panelDiskOperations.Left)
    End Sub

    <Fact>
    Public Sub WrongPasswordCountsRestartsAndEnds()
        Dim lines As String() = runScenario("wrongPasswordRestarts")
        ' The first wrong password is counted as attempt 1, and the program ends with the disk
        ' kept.
        Assert.Equal({getTranslation("118") & "  " & getTranslation("164") & " 1", "ended", "attempts 1, disk kept True"}, lines)
        ' The restart command ends with /r /t 00, which asks Windows to restart at once.
        Assert.EndsWith(" /r /t 00", IO.File.ReadAllText("shutdown.log").Trim())
    End Sub

    <Fact>
    Public Sub TenthWrongPasswordDeletesTheDisk()
        Dim lines As String() = runScenario("tenthWrongPasswordDeletes")
        ' The tenth wrong attempt deletes the disk. Its ini goes with it, so the attempt count
        ' reads empty.
        Assert.Equal({getTranslation("118") & "  " & getTranslation("164") & " 10", "Partition has been deleted", "ended", "attempts , disk kept False"}, lines)
    End Sub

    <Fact>
    Public Sub ResetDeletesTheDiskAndEnds()
        ' The three confirmations appear with CRLF flattened to spaces, as record writes them, and
        ' then the disk is gone.
        Assert.Equal({"121", "122", "123"}.Select(Function(code) getTranslation(code).Replace(vbCrLf, " ")).Concat({"ended", "attempts , disk kept False"}), runScenario("resetDeletesAndEnds"))
    End Sub

    <Fact>
    Public Sub SetPasswordRefusesBadInputAndSavesItEncrypted()
        Dim mainWindow As sediStartForm = startMainWindow()
        openDiskManager(mainWindow, "1")
        click(mainWindow, "LinkLabel2")
        ' Each input breaks one rule: three letters where four are later accepted, passwords that
        ' differ, and an address without a dot part. They are answered with messages 119, 120 and
        ' 142 in that order, and nothing is saved.
        For Each input As String() In {({"abc", "abc", "me@home.example"}), ({"abcd", "abce", "me@home.example"}), ({"abcd", "abcd", "me@home"})}
            mainWindow.TextBox2.Text = input(0)
            mainWindow.TextBox3.Text = input(1)
            mainWindow.TextBox4.Text = input(2)
            click(mainWindow, "Button3")
        Next
        Assert.Equal({getTranslation("119"), getTranslation("120"), getTranslation("142")}, messagesShown)
        Assert.Equal("", sysCore.readINI("SYSTEM", "MAIN", diskIni("1"), ""))
        ' The address is stored lowercased and encrypted with the same key as the password.
        ' CheckBox4 saves RESTART=Yes.
        mainWindow.TextBox4.Text = "Me@Home.example"
        mainWindow.CheckBox4.Checked = True
        click(mainWindow, "Button3")
        Assert.Equal("abcd", sysCore.decrypt(sysCore.readINI("SYSTEM", "MAIN", diskIni("1"), ""), "1trivio"))
        Assert.Equal("me@home.example", sysCore.decrypt(sysCore.readINI("SYSTEM", "EML", diskIni("1"), ""), "1trivio"))
        Assert.Equal("Yes", sysCore.readINI("SYSTEM", "RESTART", diskIni("1"), ""))
        Assert.Equal(mainWindow.panelNavigator.Width + 1, mainWindow.panelDiskOperations.Left)
        click(mainWindow, "LinkLabel2")
        ' Button8 leaves the set-password panel and goes back to the disk operations.
        click(mainWindow, "Button8")
        Assert.Equal(mainWindow.panelNavigator.Width + 1, mainWindow.panelDiskOperations.Left)
    End Sub

    <Fact>
    Public Sub RemovePasswordOnlyAfterYes()
        Dim mainWindow As sediStartForm = setPassword("secret")
        ' The first confirmation is answered No and keeps the password. The second gets the
        ' default Yes, clears it, and shows message 130.
        answers.Enqueue("No")
        click(mainWindow, "LinkLabel1")
        Assert.NotEqual("", sysCore.readINI("SYSTEM", "MAIN", diskIni("1"), ""))
        click(mainWindow, "LinkLabel1")
        Assert.Equal("", sysCore.readINI("SYSTEM", "MAIN", diskIni("1"), ""))
        Assert.Equal({getTranslation("129"), getTranslation("129"), getTranslation("130")}, messagesShown)
    End Sub

    <Fact>
    Public Sub OpenDiskWarnsOnceAndShowsItsFilesAtTheLetter()
        ' With the warning not yet shown, the first open shows it. After closing, the second open
        ' shows nothing more, so there is a single message.
        sysCore.sSave("SuperWarning", "")
        Dim mainWindow As sediStartForm = startMainWindow()
        IO.File.WriteAllText(sediProcedures.SD_Folder & "\1\note.txt", "private")
        openDiskManager(mainWindow, "1")
        click(mainWindow, "Button1")
        ' The file written into the folder is read back through the drive letter.
        Dim readAtTheLetter As New ProcessStartInfo("cat", """X:\/note.txt""") With {.UseShellExecute = False, .RedirectStandardOutput = True}
        Assert.Equal("private", Process.Start(readAtTheLetter).StandardOutput.ReadToEnd())
        Assert.False(mainWindow.Button1.Enabled)
        Assert.True(mainWindow.Button2.Enabled)
        Assert.Equal(getTranslation("154"), mainWindow.LinkLabel4.Text)
        click(mainWindow, "Button2")
        click(mainWindow, "Button1")
        Assert.Equal(getTranslation("168"), messagesShown.Single())
    End Sub

    <Fact>
    Public Sub CloseDiskRemovesTheLetterAndShowsTheSize()
        Dim mainWindow As sediStartForm = startMainWindow()
        ' 2,500,000 bytes show as "2 Mb" in the panel, and the exact byte count appears on a
        ' click.
        IO.File.WriteAllBytes(sediProcedures.SD_Folder & "\1\data.bin", New Byte(2499999) {})
        openDiskManager(mainWindow, "1")
        click(mainWindow, "Button1")
        click(mainWindow, "Button2")
        Assert.False(IO.Directory.Exists("X:\"))
        Assert.True(mainWindow.Button1.Enabled)
        Assert.Equal("2 Mb", mainWindow.LinkLabel12.Text)
        click(mainWindow, "LinkLabel12")
        Assert.EndsWith("2500000 bytes", messagesShown.Single())
    End Sub

    <Fact>
    Public Sub ShowFilesOfTheOpenDiskShowsWhyItFails()
        Dim mainWindow As sediStartForm = startMainWindow()
        openDiskManager(mainWindow, "1")
        click(mainWindow, "Button1")
        click(mainWindow, "LinkLabel4")
        ' The error text from trying to show the open disk's files reaches the user as a message.
        Assert.Equal("Cannot find the specified file", messagesShown.Single())
    End Sub

    <Fact>
    Public Sub ChangeLetterSkipsLettersInUseAndWaitsForTheClose()
        Dim mainWindow As sediStartForm = startMainWindow()
        ' Disk 2 claims Z, and D: is mapped below, so both letters are in use.
        sysCore.writeINI("MAIN", "LAST-USED-LETTER", "Z", diskIni("2"))
        sediProcedures.secretDisk_makeSureThatCurrentPartitionExists("2")
        Process.Start("subst", "D: """ & sediProcedures.SD_Folder & """").WaitForExit()
        openDiskManager(mainWindow, "1")
        ' Button5 steps forward: Y, then past Z to C, then past D to E. Button6 steps back from E
        ' past D to C, and LinkLabel11 lands on E, which is saved.
        For Each change As String() In {({"Button5", "Y"}), ({"Button5", "C"}), ({"Button5", "E"}), ({"Button6", "C"}), ({"LinkLabel11", "E"})}
            click(mainWindow, change(0))
            Assert.Equal(change(1), mainWindow.Label1.Text)
        Next
        Assert.Equal("E", sysCore.readINI("MAIN", "LAST-USED-LETTER", diskIni("1"), ""))
        Process.Start("subst", "D: /D").WaitForExit()
        click(mainWindow, "Button1")
        ' With the disk open, the letter cannot change: message 155 is shown and E stays.
        click(mainWindow, "LinkLabel11")
        Assert.Equal({getTranslation("155")}, messagesShown)
        Assert.Equal("E", mainWindow.Label1.Text)
    End Sub

    <Fact>
    Public Sub RenameIsSavedAndListed()
        Dim mainWindow As sediStartForm = startMainWindow()
        openDiskManager(mainWindow, "1")
        mainWindow.TextBox5.Text = "Letters"
        click(mainWindow, "Button10")
        ' The new name is saved and shown in the list under the disk's letter.
        Assert.Equal("X: Letters", mainWindow.ListView1.Items(0).Text)
    End Sub

    <Fact>
    Public Sub PictureIsCopiedOrResetOnCancelOrAFileThatIsNoPicture()
        Dim mainWindow As sediStartForm = startMainWindow()
        openDiskManager(mainWindow, "1")
        ' A 24x11 picture is chosen and copied to SD_Folder\1.png, then shown at its own size.
        savePicture(IO.Path.GetFullPath("chosen.png"))
        mainWindow.OpenFileDialog1.FileName = IO.Path.GetFullPath("chosen.png")
        answers.Enqueue("Open")
        click(mainWindow, "LinkLabel10")
        Assert.True(IO.File.Exists(sediProcedures.SD_Folder & "\1.png"))
        Assert.Equal(New Size(24, 11), mainWindow.PictureBox1.Image.Size)
        mainWindow = startMainWindow()
        openDiskManager(mainWindow, "1")
        ' With no queued answer the file dialog is cancelled, which removes the picture and shows
        ' the 120x120 default.
        click(mainWindow, "LinkLabel10")
        Assert.False(IO.File.Exists(sediProcedures.SD_Folder & "\1.png"))
        Assert.Equal(New Size(120, 120), mainWindow.PictureBox1.Image.Size)
        mainWindow = startMainWindow()
        openDiskManager(mainWindow, "1")
        IO.File.WriteAllText("notes.png", "no picture")
        mainWindow.OpenFileDialog1.FileName = IO.Path.GetFullPath("notes.png")
        answers.Enqueue("Open")
        ' A file that is not a picture also leaves the disk without a picture.
        click(mainWindow, "LinkLabel10")
        Assert.False(IO.File.Exists(sediProcedures.SD_Folder & "\1.png"))
        Assert.Equal(New Size(120, 120), mainWindow.PictureBox1.Image.Size)
    End Sub

    <Fact>
    Public Sub DeleteDiskAsksThreeTimesAndNotWhileOpen()
        Dim mainWindow As sediStartForm = startMainWindow()
        openDiskManager(mainWindow, "1")
        click(mainWindow, "Button1")
        ' Deleting an open disk only shows message 155.
        click(mainWindow, "LinkLabel9")
        click(mainWindow, "Button2")
        ' Yes to the first question and No to the second keep the disk. The next attempt gets Yes
        ' three times and removes the folder, the ini and the list entry.
        answers.Enqueue("Yes")
        answers.Enqueue("No")
        click(mainWindow, "LinkLabel9")
        Assert.True(IO.Directory.Exists(sediProcedures.SD_Folder & "\1"))
        openDiskManager(mainWindow, "1")
        click(mainWindow, "LinkLabel9")
        Assert.False(IO.Directory.Exists(sediProcedures.SD_Folder & "\1"))
        Assert.False(IO.File.Exists(diskIni("1")))
        Assert.Equal(0, mainWindow.ListView1.Items.Count)
        Assert.Equal({"155", "121", "122", "121", "122", "123"}.Select(Function(code) getTranslation(code)), messagesShown)
    End Sub

    <Fact>
    Public Sub CalculateSizeSettingIsKept()
        Dim mainWindow As sediStartForm = startMainWindow()
        ' Button11 shows the settings, where CheckBox2 starts checked. After unchecking it and
        ' saving with Button12, closing a disk stores no SIZE.
        click(mainWindow, "Button11")
        Assert.True(mainWindow.CheckBox2.Checked)
        mainWindow.CheckBox2.Checked = False
        click(mainWindow, "Button12")
        openDiskManager(mainWindow, "1")
        click(mainWindow, "Button1")
        click(mainWindow, "Button2")
        Assert.Equal("", sysCore.readINI("MAIN", "SIZE", diskIni("1"), ""))
        click(mainWindow, "Button10")
        click(mainWindow, "Button11")
        Assert.False(mainWindow.CheckBox2.Checked)
    End Sub

    <Fact>
    Public Sub ProOptionsUncheckThemselvesUnactivated()
        Dim lines As String() = runScenario("proOptionsUnactivated", 2)
        ' Both pro options end unchecked, and each one invites a purchase through a started
        ' protocol8 program.
        Assert.Equal({"checked False False", "went on", "ended", "started protocol8", "started protocol8"}, lines.OrderBy(Function(line) line.StartsWith("started")))
    End Sub

    <Fact>
    Public Sub HelpAndTheMigrationOfAnOldPassword()
        IO.Directory.CreateDirectory(sediProcedures.SD_Folder & "\1")
        ' A plain-text password in the folder's Desktop.ini is moved on start into the disk's ini,
        ' encrypted, and Desktop.ini is deleted.
        sysCore.writeINI("SYSTEM", "MAIN", "old secret", sediProcedures.SD_Folder & "\1\Desktop.ini")
        Dim mainWindow As sediStartForm = startMainWindow()
        Assert.Equal("old secret", sysCore.decrypt(sysCore.readINI("SYSTEM", "MAIN", diskIni("1"), ""), "1trivio"))
        Assert.False(IO.File.Exists(sediProcedures.SD_Folder & "\1\Desktop.ini"))
        click(mainWindow, "LinkLabel5")
        Assert.StartsWith("""Hidden Disk"" keeps", messagesShown.Single())
    End Sub

    <Fact>
    Public Sub IniFilesKeepSectionsKeysAndValues()
        Dim iniFile As String = sediProcedures.SD_Folder & "\test.ini"
        ' A missing file gives the default value.
        Assert.Equal("0", sysCore.readINI("SYSTEM", "IA", iniFile, "0"))
        sysCore.writeINI("MAIN", "NAME", "first", iniFile)
        sysCore.writeINI("SYSTEM", "NAME", "other", iniFile)
        sysCore.writeINI("MAIN", "SIZE", "12", iniFile)
        sysCore.writeINI("MAIN", "NAME", "a=b==", iniFile)
        ' Sections and keys match without regard to case, and a value containing "=" is kept
        ' whole.
        Assert.Equal("a=b==", sysCore.readINI("main", "name", iniFile, ""))
        Assert.Equal("other", sysCore.readINI("SYSTEM", "NAME", iniFile, ""))
        Assert.Equal("", sysCore.readINI("SYSTEM", "SIZE", iniFile, ""))
        ' Sections keep the order they were first written in, each line ends in CRLF, and
        ' overwriting NAME keeps its place.
        Assert.Equal("[MAIN]|NAME=a=b==|SIZE=12|[SYSTEM]|NAME=other|", IO.File.ReadAllText(iniFile).Replace(vbCrLf, "|"))
    End Sub
End Class
