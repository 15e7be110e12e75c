' sysConnect and the settings window (sysProtocol_Settings) with the server stand-in
Public Class ServerTests
    ''' <summary>
    ''' The test framework creates a new instance for each test, so every test begins from a fresh
    ''' state with the server running.
    ''' </summary>
    Public Sub New()
        freshStart()
        startServer()
    End Sub

    <Fact>
    Public Sub AboutShowsTitleVersionAndReleaseDate()
        sysCore.sSave("System-ReleaseDate", "1767225600")
        Dim settingsWindow As sysProtocol_Settings = startSettingsWindow()
        click(settingsWindow, "LinkLabel1")
        ' A panel counts as shown when its left edge sits exactly at the width of the left
        ' navigation panel.
        Assert.Equal(settingsWindow.PanelLEFT.Width, settingsWindow.panel_About.Left)
        Assert.Equal("Hidden Disk", settingsWindow.Label7.Text)
        Assert.Equal(sysCore.getApplicationVersion(True), settingsWindow.Label13.Text)
        Assert.Equal("1 January 2026", settingsWindow.Label15.Text)
    End Sub

    <Fact>
    Public Sub LanguageListsTheEmbeddedLanguagesWithTheirStatus()
        Dim settingsWindow As sysProtocol_Settings = startSettingsWindow()
        click(settingsWindow, "LinkLabel2")
        Assert.Equal({"English"}, settingsWindow.LanguageBox.Items.Cast(Of String))
        settingsWindow.LanguageBox.SelectedIndex = 0
        Assert.Equal("English - checked by a translator.", settingsWindow.Label9.Text)
    End Sub

    <Fact>
    Public Sub LanguageOKSavesTheLanguageAndEnds()
        ' There is no "went on" line, so OK ends the process, and the saved language is recorded
        ' afterwards.
        Assert.Equal({"ended", "language en"}, runScenario("languageOK"))
    End Sub

    <Fact>
    Public Sub UpdatesSameVersionSaysSoAndOpensThePage()
        publishSetup(sysCore.getApplicationVersion(True))
        Dim settingsWindow As sysProtocol_Settings = startSettingsWindow()
        click(settingsWindow, "Button3")
        ' The check runs in the background, so the test waits for the caption.
        pumpUntil(Function() settingsWindow.updatesCaptionLabel.Text = getTranslation("S060"))
        Assert.Equal(getTranslation("S060"), settingsWindow.updatesCaptionLabel.Text)
    End Sub

    <Fact>
    Public Sub UpdatesNewerVersionDownloadsWithProgress()
        publishSetup("9.99")
        Dim settingsWindow As sysProtocol_Settings = startSettingsWindow()
        Dim captions As New List(Of String)
        ' Keeps every caption shown while downloading, so the progress steps can be checked after
        ' the download ends.
        AddHandler settingsWindow.updatesCaptionLabel.TextChanged, Sub() captions.Add(settingsWindow.updatesCaptionLabel.Text)
        click(settingsWindow, "Button3")
        pumpUntil(Function() settingsWindow.Button4.Visible)
        ' The setup has 300001 bytes, and 300001 / 1024 = 292.97, which is shown as 292 Kb.
        Assert.Contains(captions, Function(caption) caption.EndsWith(" Kb of 292 Kb, progress: 100%"))
        Assert.Equal(getTranslation("S055"), settingsWindow.updatesCaptionLabel.Text)
        Assert.True(settingsWindow.LinkLabel16.Visible)
        Assert.Equal(300001, New IO.FileInfo(IO.Path.GetTempPath() & "Hidden_Disk_9.99.exe").Length)
        ' Clicking the install link ends in a Win32Exception here.
        Assert.Throws(Of ComponentModel.Win32Exception)(Sub() click(settingsWindow, "LinkLabel16"))
        ' A setup that is no longer the one announced is not offered
        Dim changedWindow As sysProtocol_Settings = startSettingsWindow()
        ' When the caption becomes S056, the published setup is replaced with 101 bytes. New
        ' Byte(100) has 101 elements. The download then no longer matches the announced 300001
        ' bytes.
        AddHandler changedWindow.updatesCaptionLabel.TextChanged, Sub() If changedWindow.updatesCaptionLabel.Text = getTranslation("S056") Then IO.File.WriteAllBytes(IO.Path.Combine(setupFolder, "Hidden_Disk_9.99.exe"), New Byte(100) {})
        click(changedWindow, "Button3")
        ' Waits for either outcome: Button3 appears again on failure, and Button4 on success.
        pumpUntil(Function() changedWindow.Button3.Visible Or changedWindow.Button4.Visible)
        Assert.False(changedWindow.Button4.Visible)
        Assert.Equal(getTranslation("S054"), changedWindow.updatesCaptionLabel.Text)
    End Sub

    <Fact>
    Public Sub UpdatesWithTheServerDownShowTheErrorAndRetry()
        ' Points the server address at a local port where nothing answers.
        Environment.SetEnvironmentVariable("HIDDIS_SERVER", "http://127.0.0.1:9")
        Dim settingsWindow As sysProtocol_Settings = startSettingsWindow()
        click(settingsWindow, "Button3")
        pumpUntil(Function() settingsWindow.Button3.Visible)
        Assert.True(settingsWindow.Button3.Visible)
        Assert.NotEqual(getTranslation("S057"), settingsWindow.updatesCaptionLabel.Text)
        ' A failed call must not store the time of a recent connection.
        Assert.Equal("", sysCore.sGet("ConnectToServer-Recent", ""))
    End Sub

    <Fact>
    Public Sub UpdatesInstallRunsTheSetupAndEnds()
        Assert.Equal({"ended", "started /SILENT /NOCANCEL /MYUPDATE"}, runScenario("installUpdate", 1))
    End Sub

    <Fact>
    Public Sub ActivationNeedsSixDigitsAndIsRefused()
        ' Five digits fail the local check, so Button2 stays enabled. Eight digits reach the
        ' server, which answers with error A1.
        Dim settingsWindow As sysProtocol_Settings = startSettingsWindow()
        click(settingsWindow, "LinkLabel14")
        Assert.Equal(settingsWindow.PanelLEFT.Width, settingsWindow.panel_Activation.Left)
        settingsWindow.TextBox1.Text = "12-345"
        click(settingsWindow, "Button2")
        Assert.True(settingsWindow.Button2.Enabled)
        settingsWindow.TextBox1.Text = "1234-5678"
        click(settingsWindow, "Button2")
        pumpUntil(Function() messagesShown.Count > 0)
        Assert.Equal("ERROR #A1" & vbCrLf & getTranslation("S038"), messagesShown.Single())
        ' Initialization reads the activation state again from the settings, and it stays inactive
        ' after the refusal.
        sysConnect.sysInitialization(settingsWindow)
        Assert.False(sysCore.softwareActivated)
    End Sub

    <Fact>
    Public Sub ActivationInfoAndItsCancelAreRefused()
        Dim settingsWindow As sysProtocol_Settings = startSettingsWindow()
        Assert.Equal("License information does not exists or invalid.", settingsWindow.Label6.Text)
        click(settingsWindow, "LinkLabel7")
        ' Cancelling the licence shows two messages: S037 first, then the server's refusal of
        ' DeActivation.
        pumpUntil(Function() messagesShown.Count = 2)
        Assert.Equal({getTranslation("S037"), "The licence server refused: DeActivation"}, messagesShown)
    End Sub

    <Fact>
    Public Sub PageLinksAndProtocolsBuildTheirAddresses()
        Dim settingsWindow As sysProtocol_Settings = startSettingsWindow()
        For Each page As String In {"Buy", "ForgotKey", "MyLicenses", "Support", "WhatsNew", "NoUpdates", "WebSite", "Subscribe", "TellUs"}
            ' Every page address is built from HIDDIS_SERVER, goto.pl, the page name, scn=hiddis
            ' and a v= parameter.
            Assert.StartsWith(Environment.GetEnvironmentVariable("HIDDIS_SERVER") & "/core-public/goto.pl?page=" & page & "&scn=hiddis&v=", sysConnect.getURL(page, ""))
        Next
        For Each pageLink As String In {"LinkLabel10", "LinkLabel8", "LinkLabel6"}
            ' Opening each page from these links ends in a Win32Exception here.
            Assert.Throws(Of ComponentModel.Win32Exception)(Sub() click(settingsWindow, pageLink))
        Next
        Assert.True(sysConnect.runProtocol("protocol5"))
        Assert.True(sysConnect.runProtocol("protocol10"))
        ' Only recognised protocol names return True.
        Assert.False(sysConnect.runProtocol("other"))
        ' Every message shown carried the settings window's title as its text.
        Assert.Equal({settingsWindow.Text}, messagesShown.Distinct())
    End Sub

    <Fact>
    Public Sub HelpUsAndStaffShowTheNamesAndThePCID()
        Dim settingsWindow As sysProtocol_Settings = startSettingsWindow()
        click(settingsWindow, "LinkLabel3")
        Assert.Equal(settingsWindow.PanelLEFT.Width, settingsWindow.panel_HelpUs.Left)
        click(settingsWindow, "LinkLabel17")
        Assert.Equal(settingsWindow.PanelLEFT.Width, settingsWindow.panel_Staff.Left)
        Dim names As Control() = settingsWindow.PanelNames.Controls.Cast(Of Control).ToArray()
        ' The bold labels in the names panel are the section headings. They are sorted so the
        ' comparison does not depend on layout order.
        Assert.Equal({"Galretor", "Translators"}, names.Where(Function(c) c.Font.Bold).Select(Function(c) c.Text).OrderBy(Function(t) t))
        Dim nameWithLink As LinkLabel = names.OfType(Of LinkLabel).Single()
        ' Calls the handler directly, passing the only link label as the sender.
        Assert.Throws(Of ComponentModel.Win32Exception)(Sub() click(settingsWindow, "nameLinkLabelClicked", Nothing, nameWithLink))
        click(settingsWindow, "Label22")
        Assert.Equal(sysCore.PCID(), Clipboard.GetText())
        Assert.Equal("PCID copied to clipboard!", messagesShown.Single())
    End Sub

    <Fact>
    Public Sub MainWindowShowsTheUpdateLinkAfterTheBackgroundCheck()
        publishSetup("9.99")
        ' With the last-check setting cleared, opening the main window starts a background update
        ' check.
        sysCore.sSave("ConnectToServer-UpdatesCheck", "")
        startMainWindow()
        pumpUntil(Function() sysCore.sGet("System-Version", "") = "9.99")
        ' The update link text changes once the newer version has been saved.
        Assert.Equal(getTranslation("C002"), startMainWindow().LinkLabel6.Text)
    End Sub

    <Fact>
    Public Sub MainWindowLanguageLinkOpensAboutAndEnds()
        ' The language link on the main window starts the program again with protocol10, then
        ' ends.
        Assert.Equal({"ended", "started protocol10"}, runScenario("languageLink", 1))
    End Sub

    <Fact>
    Public Sub EmailRecoverySendsANewPasswordThatOpensTheDisk()
        ' The disk gets a password that the test never types.
        sysCore.writeINI("SYSTEM", "MAIN", sysCore.encrypt("forgotten", "1trivio"), diskIni("1"))
        Dim mainWindow As sediStartForm = startMainWindow()
        openDiskManager(mainWindow, "1")
        click(mainWindow, "LinkLabel7")
        ' Without a stored recovery address, the link only shows message 140.
        Assert.Equal(getTranslation("140"), messagesShown.Single())
        sysCore.writeINI("SYSTEM", "EML", sysCore.encrypt("me@home.example", "1trivio"), diskIni("1"))
        click(mainWindow, "LinkLabel7")
        ' Each outbox line holds the address and the new password, separated by a tab.
        Dim sent As String() = IO.File.ReadAllLines(outboxFile).Last().Split(vbTab)
        Assert.Equal("me@home.example", sent(0))
        mainWindow.TextBox1.Text = sent(1)
        click(mainWindow, "Button4")
        ' The disk operations panel sits one pixel right of the navigator only after the disk has
        ' opened.
        Assert.Equal(mainWindow.panelNavigator.Width + 1, mainWindow.panelDiskOperations.Left)
    End Sub

    <Fact>
    Public Sub ServerAnswersAreKeptAndErrorsHandedOn()
        publishSetup("1.23")
        Dim window As Form = startSettingsWindow()
        Dim results As New List(Of String)
        ' The callback receives an error text, which is empty when the call succeeds.
        sysConnect.sysWorkFinishedSub = Sub(errorText) results.Add(errorText)
        sysConnect.callingServer(window, "Updates")
        pumpUntil(Function() results.Count = 1)
        ' The Updates answer stores the announced version and the setup size, and Recent is set to
        ' a number.
        Assert.Equal({"1.23", "300001"}, {sysCore.sGet("System-Version", ""), sysCore.sGet("System-SetupSize", "")})
        Dim recent As String = sysCore.sGet("ConnectToServer-Recent", "")
        Assert.True(IsNumeric(recent))
        ' Cleared here so the next check shows that a refused call leaves it empty.
        sysCore.sSave("ConnectToServer-Recent", "")
        sysConnect.callingServer(window, "DeActivation")
        pumpUntil(Function() results.Count = 2)
        Assert.Equal({"", "The licence server refused: DeActivation"}, results)
        ' The refusal also sets the activation status to "0".
        Assert.Equal({"", "0"}, {sysCore.sGet("ConnectToServer-Recent", ""), sysCore.sGet("System-ActivationStatus", "")})
    End Sub

    <Fact>
    Public Sub LanguageAndActivationComeFromTheSettings()
        ' "de" is saved, but getLanguage still answers "en".
        sysCore.sSave("Language", "de")
        sysCore.sSave("System-ActivationStatus", "1")
        ' An expiry one hour ahead keeps the status "1" active. The later expiry one second in the
        ' past turns activation off.
        sysCore.sSave("System-ActivationExpires", sysCore.getUnixTime(DateTime.UtcNow) + 3600)
        sysConnect.sysInitialization(New Form)
        Assert.Equal("en", sysCore.getLanguage())
        Assert.True(sysCore.softwareActivated)
        ' After the pairs are cleared, translations are still found, and an unknown key returns an
        ' error text naming the key.
        sysCore.languagePairs.Clear()
        Assert.Equal("About", getTranslation("S012"))
        Assert.Equal("Error: no translation S999", getTranslation("S999"))
        sysCore.sSave("System-ActivationExpires", sysCore.getUnixTime(DateTime.UtcNow) - 1)
        sysConnect.sysInitialization(New Form)
        Assert.False(sysCore.softwareActivated)
    End Sub
End Class
