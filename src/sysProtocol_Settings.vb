Imports System.Net
Imports System.Text.RegularExpressions
Imports System.ComponentModel

Public Class sysProtocol_Settings

    ''' <summary>
    ''' Accent colour shared by makeItColorfull and loadAllNames, so it must be set before the staff
    ''' labels are built.
    ''' </summary>
    Private theMainColor As Color

    ''' <summary>
    ''' Picks the accent colour from JupiterSettings.SCN; an SCN value other than the four listed
    ''' leaves theMainColor at its default. The steps run in a fixed order so that the later
    ''' assignments win. First, links inside panels placed directly on the form get the accent
    ''' colour; the search goes only one level deep. Then the links in PanelLEFT are turned white.
    ''' If PanelLEFT is one of those direct panels, this overwrites the colour it got in the first
    ''' loop. Finally, LinkLabel11 is set to red.
    ''' </summary>
    Private Sub makeItColorfull()
        If JupiterSettings.SCN = "sfdlt" Then theMainColor = Color.Maroon
        If JupiterSettings.SCN = "prerec" Then theMainColor = Color.SaddleBrown
        If JupiterSettings.SCN = "hiddis" Then theMainColor = Color.DarkSeaGreen
        If JupiterSettings.SCN = "clnspc" Then theMainColor = Color.SteelBlue

        PanelLEFT.BackColor = theMainColor
        ' find all linklabels somewhere
        For Each ctrl As Control In Me.Controls
            If TypeOf ctrl Is Panel Then
                For Each ctrl2 As Control In ctrl.Controls
                    If TypeOf ctrl2 Is LinkLabel Then
                        Dim theLabel As LinkLabel = DirectCast(ctrl2, LinkLabel)
                        theLabel.LinkColor = theMainColor
                    End If
                Next
            End If
        Next
        For Each ctrl3 As Control In PanelLEFT.Controls
            If TypeOf ctrl3 Is LinkLabel Then
                Dim theLabel3 As LinkLabel = DirectCast(ctrl3, LinkLabel)
                theLabel3.LinkColor = Color.White
            End If
        Next

        LinkLabel11.LinkColor = Color.Red
    End Sub
    ''' <summary>
    ''' The steps run in order: position the left panel, apply colours, hide every content panel,
    ''' build the staff list, fill the captions, then open the panel chosen by the first
    ''' command-line argument. Only after all that is the form centred.
    ''' </summary>
    Private Sub sysProtocol_Settings_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        windowCaptionAndIcon(Me)

        PanelLEFT.Top = 0
        PanelLEFT.Left = 0
        ' Must come before loadAllNames, because the staff labels copy theMainColor when they are
        ' created.
        makeItColorfull()

        hideAllPanels()
        loadAllNames()
        ' language

        Label19.Text = getTranslation("S069")
        Label20.Text = getTranslation("S070")
        Button1.Text = getTranslation("C004")
        LinkLabel1.Text = getTranslation("S012")
        LinkLabel2.Text = getTranslation("S013")
        LinkLabel15.Text = getTranslation("S049")
        LinkLabel17.Text = getTranslation("S069")
        Label11.Text = getTranslation("S067")
        Label18.Text = getTranslation("S068")
        LinkLabel4.Text = getTranslation("S021")
        Label22.Text = PCID()

        Label1.Text = getTranslation("C009")
        Label12.Text = getTranslation("S009")
        Label14.Text = getTranslation("S010")
        Label16.Text = getTranslation("S011")
        LinkLabel9.Text = getTranslation("S020")
        LinkLabel12.Text = getTranslation("S021")
        LinkLabel13.Text = getTranslation("S022")
        LinkLabel5.Text = getTranslation("S023")

        Label2.Text = getTranslation("S047")

        Label13.Text = getApplicationVersion(True)
        Label7.Text = JupiterSettings.softwareTitle
        Label17.Text = "Galretor " & vbCrLf & getTranslation("S048")

        ' System-ReleaseDate holds Unix seconds. For example, 86400 is added to the 1970-01-01
        ' epoch and gives "2 January 1970" in the form day, month name, year.
        If Len(sGet("System-ReleaseDate", "")) > 0 Then
            Dim unixDate As Double = Int(sGet("System-ReleaseDate", ""))
            Dim releaseDate As DateTime = New DateTime(1970, 1, 1, 0, 0, 0, 0)
            releaseDate = releaseDate.AddSeconds(unixDate)
            Label15.Text = releaseDate.Day & " " & MonthName(releaseDate.Month, False) & " " & releaseDate.Year
        Else
            Label15.Text = ""
        End If

        ' update
        LinkLabel11.Text = ""
        ' Only results 2 and 3 put text on LinkLabel11; any other result leaves it empty.
        If whichUPDATEavailable() = 2 Then LinkLabel11.Text = getTranslation("C001")
        If whichUPDATEavailable() = 3 Then LinkLabel11.Text = getTranslation("C002") ' final err but working

        ' If the icon cannot be extracted, the exception is swallowed and PictureBox4 keeps
        ' whatever image it already had.
        Try
            PictureBox4.Image = Icon.ExtractAssociatedIcon(Application.ExecutablePath).ToBitmap()
        Catch ex As Exception
        End Try

        Label8.Text = getTranslation("S008")
        LinkLabel3.Text = getTranslation("S018")

        LanguageBox.Items.Clear()
        ' supportedLanguages is a comma-separated list of codes. Each code is shown by its display
        ' name, and Button1 converts the chosen name back to a code with the same
        ' langNameConvertor.
        Dim languagesOnServer() As String = Split(supportedLanguages, ",")
        For Each value As String In languagesOnServer
            LanguageBox.Items.Add(langNameConvertor(value))
        Next

        LanguageBox.Text = langNameConvertor(sGet("Language", ""))

        LinkLabel14.Text = getTranslation("S024")
        Label3.Text = getTranslation("S024")
        Label4.Text = getTranslation("S026")

        Label5.Text = getTranslation("S024")
        LinkLabel10.Text = getTranslation("S027")
        LinkLabel8.Text = getTranslation("S028")
        LinkLabel6.Text = getTranslation("S029")
        LinkLabel7.Text = getTranslation("S030")
        Button2.Text = getTranslation("S031")

        ' License details are shown only when both the status and the expiry are present and
        ' numeric. Otherwise a fixed English message replaces them.
        Dim activStatus As String = sGet("System-ActivationStatus", "")
        Dim activExpire As String = sGet("System-ActivationExpires", "")
        If Len(activStatus) > 0 And Len(activExpire) > 0 And IsNumeric(activStatus) And IsNumeric(activExpire) Then
            Dim date0 As New DateTime(1970, 1, 1, 0, 0, 0)
            ' activExpire is Unix seconds and is converted implicitly from String to Double for
            ' AddSeconds.
            Dim date1 As DateTime = date0.AddSeconds(activExpire)

            Dim activKEY As String = sGet("System-ActivationKey", "")
            Try
                ' A 16-character key is grouped in fours, so "ABCDEFGHIJKLMNOP" becomes
                ' "ABCD-EFGH-IJKL-MNOP". A key shorter than 16 characters makes Substring throw,
                ' and the raw key is shown unchanged instead.
                activKEY = activKEY.Substring(0, 4) & "-" & activKEY.Substring(4, 4) & "-" & activKEY.Substring(8, 4) & "-" & activKEY.Substring(12, 4)
            Catch ex As Exception
                activKEY = sGet("System-ActivationKey", "")
            End Try

            ' When the order value is "0", the two links LinkLabel6 and LinkLabel7 are hidden. The
            ' text then omits the key and order lines and shows only the expiry date.
            If sGet("System-ActivationOrder", "") = "0" Then
                LinkLabel6.Visible = False
                LinkLabel7.Visible = False
                Label6.Text = getTranslation("S032") & vbCrLf & vbCrLf & _
                              getTranslation("S034") & vbCrLf & date1.Day & " " & MonthName(date1.Month, False) & " " & date1.Year & _
                              vbCrLf & vbCrLf & getTranslation("S063")

            Else
                Label6.Text = getTranslation("S032") & vbCrLf & vbCrLf & _
                                getTranslation("S033") & vbCrLf & activKEY & _
                              vbCrLf & vbCrLf & getTranslation("S034") & vbCrLf & date1.Day & " " & MonthName(date1.Month, False) & " " & date1.Year & _
                              vbCrLf & vbCrLf & getTranslation("S035") & vbCrLf & sGet("System-ActivationOrder", "")

            End If
        Else
            Label6.Text = "License information does not exists or invalid."
        End If

        ' update
        Label10.Text = getTranslation("S049") '"Updates"
        LinkLabel16.Text = getTranslation("S051")
        Button3.Text = getTranslation("S053")

        Button4.Text = getTranslation("S059")

        If IsNumeric(sGet("ConnectToServer-Recent", "")) Then

            ' Elapsed seconds since the last server contact are divided by 86400 and truncated.
            ' For example, 100000 seconds gives 1.157, which becomes 1 day, and anything under
            ' 86400 gives 0.
            Dim daysSinceLastCheck As Integer = Int((getUnixTime(DateTime.UtcNow) - sGet("ConnectToServer-Recent", "")) / 86400)

            If daysSinceLastCheck = 0 Then
                updatesCaptionLabel.Text = getTranslation("S058") & " " & getTranslation("S052")
            Else
                updatesCaptionLabel.Text = getTranslation("S058") & " " & daysSinceLastCheck & " " & getTranslation("S062")
            End If
        Else
            updatesCaptionLabel.Text = getTranslation("S058") & " " & getTranslation("S061")
        End If

        ' Index 0 of GetCommandLineArgs is the executable path, so index 1 is the first real
        ' argument. The form relies on being started with one. "protocol1" opens the updates
        ' panel, hides the retry button and lets the timer start the check once the form is shown.
        If Environment.GetCommandLineArgs()(1) = "protocol1" Then
            MINIpanelShow(panel_Updates)
            Button3.Visible = False
            UpdatesCheckStarter.Enabled = True
        End If


        ' For "protocol9", the panel depends on the current activation state. The "9a" and "9b"
        ' variants force one panel or the other.
        If Environment.GetCommandLineArgs()(1) = "protocol9" And softwareActivated = False Then
            MINIpanelShow(panel_Activation)
        End If
        If Environment.GetCommandLineArgs()(1) = "protocol9" And softwareActivated = True Then
            MINIpanelShow(panel_ActivationAbout)
        End If
        If Environment.GetCommandLineArgs()(1) = "protocol9a" Then
            MINIpanelShow(panel_Activation)
        End If
        If Environment.GetCommandLineArgs()(1) = "protocol9b" Then
            MINIpanelShow(panel_ActivationAbout)
        End If

        If Environment.GetCommandLineArgs()(1) = "protocol10" Then
            MINIpanelShow(panel_About)
        End If

        ' Centres the form on the primary screen's working area, using the size left by the last
        ' MINIpanelShow call.
        Me.Left = (Screen.PrimaryScreen.WorkingArea.Width / 2) - (Me.Width / 2)
        Me.Top = (Screen.PrimaryScreen.WorkingArea.Height / 2) - (Me.Height / 2)

    End Sub

    ''' <summary>
    ''' Moves every content panel off-screen, then pumps messages and pauses 300 ms before the
    ''' caller shows the next panel.
    ''' </summary>
    Private Sub hideAllPanels()
        MINIpanelHide(panel_About)
        MINIpanelHide(panel_Language)
        MINIpanelHide(panel_Activation)
        MINIpanelHide(panel_ActivationAbout)
        MINIpanelHide(panel_Updates)
        MINIpanelHide(panel_HelpUs)
        MINIpanelHide(panel_Staff)
        Application.DoEvents()
        Threading.Thread.Sleep(300)
    End Sub

    ''' <summary>
    ''' Each navigation link follows the same pattern: hide all panels, then show one. MINIpanelShow
    ''' also resizes the form to fit that panel.
    ''' </summary>
    Private Sub LinkLabel1_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        hideAllPanels()
        MINIpanelShow(panel_About)
    End Sub

    Private Sub LinkLabel2_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLabel2.LinkClicked
        hideAllPanels()
        MINIpanelShow(panel_Language)
    End Sub

    Private Sub LinkLabel14_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLabel14.LinkClicked
        hideAllPanels()
        ' Chooses the activation form or the license details according to softwareActivated, the
        ' same choice Load makes for "protocol9".
        If softwareActivated = False Then MINIpanelShow(panel_Activation)
        If softwareActivated = True Then MINIpanelShow(panel_ActivationAbout)
    End Sub

    Private Sub LinkLabel15_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLabel15.LinkClicked
        hideAllPanels()
        MINIpanelShow(panel_Updates)
    End Sub

    ''' <summary>
    ''' Stores the language code for the displayed name and then ends the whole application with
    ''' End.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        ' Set new lang'
        sSave("Language", langNameConvertor(LanguageBox.Text), "")

        End
    End Sub

    ' Updates
    Private tempFileName4update As String

    ''' <summary>
    ''' Called through sysWorkFinishedSub when the "Updates" server call ends. A non-empty argument
    ''' means failure and brings back the retry button. On success, the System-* values read here
    ''' are the ones that call stored.
    ''' </summary>
    Private Sub updatesConnectionFinished(ByVal errorTextOrNothing As String)
        If Len(errorTextOrNothing) > 0 Then
            ' We have an error
            updatesCaptionLabel.Text = errorTextOrNothing
            Button3.Visible = True
        Else
            ' Everything is ok, moving on
            Dim updateUrl As String = sGet("System-SetupEXE", "")
            Dim updateVersion As String = sGet("System-Version", "")
            Dim softwareVersion As String = getApplicationVersion(True)

            ' Plain string inequality is used, so any version that differs from the running one,
            ' higher or lower, starts a download.
            If updateVersion <> softwareVersion Then
                ' new version 4 u
                updatesCaptionLabel.Text = getTranslation("S056")

                'get Temporary file name
                tempFileName4update = IO.Path.GetTempPath() + Replace(JupiterSettings.softwareTitle & " " & updateVersion & ".exe", " ", "_")
                ' Downloading the updates starts here

                Dim webClient As New System.Net.WebClient
                AddHandler webClient.DownloadProgressChanged, AddressOf client_ProgressChanged
                AddHandler webClient.DownloadFileCompleted, AddressOf client_DownloadCompleted
                ' The download runs asynchronously. Progress and completion come back through the
                ' two handlers attached just above.
                webClient.DownloadFileAsync(New Uri(updateUrl), tempFileName4update)
            Else
                ' When the versions match, the status text is set and the "NoUpdates" page is
                ' opened in the browser.
                updatesCaptionLabel.Text = getTranslation("S060")
                Dim url As String = getURL("NoUpdates", "")
                Process.Start(url)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Shows kilobytes and the percentage, truncated by Int. For example, 512000 of 1024000 bytes
    ''' reads "500 Kb of 1000 Kb, progress: 50%".
    ''' </summary>
    Private Sub client_ProgressChanged(sender As Object, e As DownloadProgressChangedEventArgs)
        Dim bytesIn As Double = e.BytesReceived
        Dim totalBytes As Double = e.TotalBytesToReceive
        Dim percentage As Double = bytesIn / totalBytes * 100

        updatesCaptionLabel.Text = getTranslation("S056") & vbCrLf & Int(bytesIn / 1024) & " Kb of " & Int(totalBytes / 1024) & " Kb, progress: " & Int(percentage) & "%"
        Application.DoEvents()
    End Sub

    Private Sub client_DownloadCompleted(sender As Object, e As AsyncCompletedEventArgs)
        ' The only acceptance test is that the file's byte length equals System-SetupSize. On a
        ' mismatch, an error text is shown and the retry button comes back.
        If My.Computer.FileSystem.GetFileInfo(tempFileName4update).Length <> Int(sGet("System-SetupSize", "")) Then
            updatesCaptionLabel.Text = getTranslation("S054")
            Button3.Visible = True
            Exit Sub
        End If

        ' Reveals the "what's new" link and the install button only after the size check has
        ' passed.
        LinkLabel16.Visible = True
        Button4.Visible = True

        Application.DoEvents()
        updatesCaptionLabel.Text = getTranslation("S055")
    End Sub

    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        launchProcedureOfUpdatesSearch()
    End Sub

    ''' <summary>
    ''' Hides the form, starts the downloaded installer elevated with silent-install switches, then
    ''' ends this process.
    ''' </summary>
    Private Sub Button4_Click(sender As Object, e As EventArgs) Handles Button4.Click
        Me.Visible = False
        Application.DoEvents()
        runAppAsAdministrator(tempFileName4update, "/SILENT /NOCANCEL /MYUPDATE", ProcessWindowStyle.Normal)
        End

    End Sub

    Private Sub LinkLabel16_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLabel16.LinkClicked
        Dim url As String = getURL("WhatsNew", "")
        Process.Start(url)
    End Sub

    ''' <summary>
    ''' A one-shot timer: it disables itself before starting the check, so "protocol1" triggers
    ''' exactly one search.
    ''' </summary>
    Private Sub UpdatesCheckStarter_Tick(sender As Object, e As EventArgs) Handles UpdatesCheckStarter.Tick
        UpdatesCheckStarter.Enabled = False
        launchProcedureOfUpdatesSearch()
    End Sub

    ''' <summary>
    ''' The completion callback must be assigned before callingServer runs. These callback variables
    ''' are shared with the activation and deactivation calls, and each call overwrites them.
    ''' </summary>
    Private Sub launchProcedureOfUpdatesSearch()
        Button3.Visible = False ' disable button
        updatesCaptionLabel.Text = getTranslation("S057")
        sysProgressChangeSub = Nothing
        sysWorkFinishedSub = AddressOf updatesConnectionFinished
        Application.DoEvents()
        callingServer(Me, "Updates")
    End Sub

    ''' <summary>
    ''' Re-enables the inputs that Button2 disabled, whatever the outcome.
    ''' </summary>
    Private Sub ActivationConnectionFinished(ByVal errorTextOrNothing As String)
        Button2.Enabled = True
        TextBox1.Enabled = True
        Me.Cursor = Cursors.Arrow
        If Len(errorTextOrNothing) > 0 Then
            ' We have an error
            MsgBox(errorTextOrNothing, MsgBoxStyle.Exclamation, JupiterSettings.softwareTitle)
        Else
            ' Everything is ok, moving on
            Dim activResult As String = sGet("System-ActivationResult", "")
            ' Result codes 2 to 8 each show their own numbered message.
            If activResult = "2" Then MsgBox("ERROR #A1" & vbCrLf & getTranslation("S038"), MsgBoxStyle.Exclamation, JupiterSettings.softwareTitle)
            If activResult = "3" Then MsgBox("ERROR #A2" & vbCrLf & getTranslation("S039"), MsgBoxStyle.Exclamation, JupiterSettings.softwareTitle)
            If activResult = "4" Then MsgBox("ERROR #A3" & vbCrLf & getTranslation("S040"), MsgBoxStyle.Exclamation, JupiterSettings.softwareTitle)
            If activResult = "5" Then MsgBox("ERROR #A4" & vbCrLf & getTranslation("S041"), MsgBoxStyle.Exclamation, JupiterSettings.softwareTitle)
            If activResult = "6" Then MsgBox("ERROR #A5" & vbCrLf & getTranslation("S042"), MsgBoxStyle.Exclamation, JupiterSettings.softwareTitle)
            If activResult = "7" Then MsgBox("ERROR #A6" & vbCrLf & getTranslation("S043"), MsgBoxStyle.Exclamation, JupiterSettings.softwareTitle)
            If activResult = "8" Then MsgBox("ERROR #A7" & vbCrLf & getTranslation("S044"), MsgBoxStyle.Exclamation, JupiterSettings.softwareTitle)

            ' Any result other than 1 opens the support page, including codes with no message
            ' above. On 1, the app starts a fresh instance with "protocol9" and ends this one, so
            ' the new instance opens on the license details.
            If Int(activResult) <> 1 Then
                Dim url As String = getURL("Support", "")
                Process.Start(url)
            Else
                MsgBox(getTranslation("S045"), MsgBoxStyle.Information, JupiterSettings.softwareTitle)
                MsgBox(getTranslation("S046"), MsgBoxStyle.Information, JupiterSettings.softwareTitle)
                Process.Start(Application.ExecutablePath, "protocol9")
                End
            End If

        End If
    End Sub

    ''' <summary>
    ''' Keeps only the digits of the entry, so "12-34 56" becomes "123456" and is accepted. Five
    ''' digits or fewer only beep. The input is locked until ActivationConnectionFinished runs.
    ''' </summary>
    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        Dim convTextBox1TextInNumeric As String = Regex.Replace(TextBox1.Text, "[^0-9]", "")
        If Len(convTextBox1TextInNumeric) < 6 Then
            Beep()
        Else
            Button2.Enabled = False
            TextBox1.Enabled = False
            Me.Cursor = Cursors.WaitCursor
            sysProgressChangeSub = Nothing
            sysWorkFinishedSub = AddressOf ActivationConnectionFinished
            callingServer(Me, "Activation: " & convTextBox1TextInNumeric)
        End If
    End Sub

    Private Sub LinkLabel10_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLabel10.LinkClicked
        Dim url As String = getURL("Buy", "")
        Process.Start(url)
    End Sub

    Private Sub LinkLabel8_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLabel8.LinkClicked
        Dim url As String = getURL("ForgotKey", "")
        Process.Start(url)
    End Sub

    Private Sub LinkLabel6_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLabel6.LinkClicked
        Dim url As String = getURL("MyLicenses", "")
        Process.Start(url)
    End Sub

    Private Sub LinkLabel7_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLabel7.LinkClicked
        ' Deactivation goes to the server only after a Yes answer. On success, the app restarts
        ' with "protocol9" as activation does.
        Dim msgboxresult As MsgBoxResult = MsgBox(getTranslation("S037"), MsgBoxStyle.YesNo Or MsgBoxStyle.Information, JupiterSettings.softwareTitle)
        If msgboxresult = MsgBoxResult.Yes Then
            Me.Cursor = Cursors.WaitCursor
            sysProgressChangeSub = Nothing
            sysWorkFinishedSub = AddressOf DeActivationConnectionFinished
            callingServer(Me, "DeActivation")
        End If
    End Sub

    Private Sub DeActivationConnectionFinished(ByVal errorTextOrNothing As String)
        Me.Cursor = Cursors.Arrow
        If Len(errorTextOrNothing) > 0 Then
            ' We have an error
            MsgBox(errorTextOrNothing, MsgBoxStyle.Exclamation, JupiterSettings.softwareTitle)
        Else
            ' Everything is ok, moving on
            MsgBox(getTranslation("S036"), MsgBoxStyle.Information, JupiterSettings.softwareTitle)
            Process.Start(Application.ExecutablePath, "protocol9")
            End
        End If
    End Sub

    ''' <summary>
    ''' These links start a new instance of the executable with a different protocol argument. This
    ''' form stays open meanwhile.
    ''' </summary>
    Private Sub LinkLabel9_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLabel9.LinkClicked
        Process.Start(Application.ExecutablePath, "protocol5")
    End Sub

    Private Sub LinkLabel12_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLabel12.LinkClicked
        Process.Start(Application.ExecutablePath, "protocol7")
    End Sub
    Private Sub LinkLabel13_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLabel13.LinkClicked
        Process.Start(Application.ExecutablePath, "protocol6")
    End Sub

    Private Sub LinkLabel5_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLabel5.LinkClicked
        Process.Start(Application.ExecutablePath, "protocol13")
    End Sub

    Private Sub LinkLabel11_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLabel11.LinkClicked
        hideAllPanels()
        MINIpanelShow(panel_Updates)
    End Sub

    Private Sub LanguageBox_SelectedIndexChanged(sender As Object, e As EventArgs) Handles LanguageBox.SelectedIndexChanged
        ' Len of Nothing is 0, so clearing the selection exits here.
        If Len(LanguageBox.SelectedItem) = 0 Then Exit Sub

        Dim nowLang As String = langNameConvertor(LanguageBox.SelectedItem)

        Try
            Dim assembly1 As System.Reflection.Assembly = Me.GetType().Assembly
            Dim resource_name As String = assembly1.GetName().Name.ToString
            Dim language_by_string As String = ""
            Dim language_face_string As String = ""
            ' The suffix text starts as this translation and is dropped later when a face resource
            ' for the language exists.
            Dim tempStr As String = getTranslation("S014")


            ' Translation files are embedded resources named "<assembly name>.lang-<code>.txt". A
            ' missing resource gives Nothing, leaving result empty, so nothing is found.
            Dim stream As IO.Stream = assembly1.GetManifestResourceStream(resource_name & ".lang-" & nowLang & ".txt")
            Dim result As String = ""
            If Not stream Is Nothing Then
                Dim reader As New IO.StreamReader(stream)
                result = reader.ReadToEnd()
                reader.Close()
            End If
            ' The Replace calls in the loop strip any CR or LF left on each piece, so keys compare
            ' cleanly however the text was split.
            Dim lines() As String = result.Split(vbCrLf)

            For Each line As String In lines
                line = line.Replace(vbLf, "").Replace(vbCr, "")
                If InStr(line, "=") > 0 Then
                    ' Only the text between the first and second "=" is kept as the value.
                    If line.Split("=")(0) = "J-TRANSLATION-BY" Then language_by_string = line.Split("=")(1)
                End If
            Next

            Dim stream2 As IO.Stream = assembly1.GetManifestResourceStream(resource_name & ".face-" & nowLang & ".txt")
            Dim result2 As String = ""
            If Not stream2 Is Nothing Then
                Dim reader2 As New IO.StreamReader(stream2)
                result2 = reader2.ReadToEnd()
                reader2.Close()
            End If
            ' A face file longer than 10 characters counts as present and removes the suffix text.
            If Len(result2) > 10 Then tempStr = ""
            Dim lines2() As String = result2.Split(vbCrLf)

            For Each line2 As String In lines2
                line2 = line2.Replace(vbLf, "").Replace(vbCr, "")
                If InStr(line2, "=") > 0 Then
                    If line2.Split("=")(0) = "999" Then language_face_string = line2.Split("=")(1)
                End If
            Next

            ' The default status is S015. If either the translator line or the "999" face entry
            ' was found, it becomes S016, and if both were found, S017.
            Dim statusSTR As String = getTranslation("S015")
            If Len(language_by_string) > 0 Then statusSTR = getTranslation("S016")
            If Len(language_face_string) > 0 Then statusSTR = getTranslation("S016")
            If Len(language_by_string) > 0 And Len(language_face_string) > 0 Then statusSTR = getTranslation("S017")

            Dim FinalStr As String = statusSTR
            If Len(tempStr) > 0 Then FinalStr = FinalStr & ", " & tempStr
            FinalStr = FinalStr & "."

            ' The result reads "<display name> - <status>[, <suffix>]." Any exception above leaves
            ' Label9 unchanged.
            Label9.Text = LanguageBox.SelectedItem & " - " & FinalStr

        Catch ex As Exception
            Exit Sub
        End Try

    End Sub

    Private Sub LinkLabel3_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLabel3.LinkClicked
        hideAllPanels()
        MINIpanelShow(panel_HelpUs)
    End Sub

    Private Sub LinkLabel17_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLabel17.LinkClicked
        hideAllPanels()
        MINIpanelShow(panel_Staff)
    End Sub


    ''' <summary>
    ''' namesOfStaff entries are "first|last|url" and need all three fields, or Split(...)(2)
    ''' throws.
    ''' </summary>
    Private Sub loadAllNames()
        Dim id As Integer = -1
        Dim Y As Integer = 0

        Dim randomClass As New Random(My.Computer.Clock.TickCount)
        ' Each position is swapped with a random position from the whole list, and the list is
        ' changed in place. The shuffle must finish before the labels are built, because each
        ' label's id is its index in this shuffled order.
        For i As Integer = 0 To namesOfStaff.Count - 1 ' step randomize
            Dim randNumb As Integer = randomClass.Next(0, namesOfStaff.Count)

            Dim temp As String = namesOfStaff(randNumb)

            namesOfStaff(randNumb) = namesOfStaff(i)
            namesOfStaff(i) = temp

        Next

        For Each staffEntry As String In namesOfStaff
            id += 1
            ' Split runs three times on the same entry, each time taking a different field.
            Dim name As String = staffEntry.Split("|")(0)
            Dim lastname As String = staffEntry.Split("|")(1)
            Dim linkUrl As String = staffEntry.Split("|")(2)

            ' Only entries with a URL get a clickable LinkLabel. The click handler later finds the
            ' entry again by the id in the control's name.
            If Len(linkUrl) > 0 Then
                Dim nameLabel As New LinkLabel
                nameLabel.AutoSize = True
                nameLabel.Name = "xname_" & id.ToString
                nameLabel.Location = New Point(0, Y)
                nameLabel.Text = name
                nameLabel.Font = New Font("Tahoma", 9, FontStyle.Bold)
                nameLabel.LinkColor = theMainColor

                AddHandler nameLabel.Click, AddressOf nameLinkLabelClicked
                PanelNames.Controls.Add(nameLabel)
            Else
                Dim nameLabel As New Label
                nameLabel.AutoSize = True
                nameLabel.Name = "xname_" & id.ToString
                nameLabel.Location = New Point(0, Y)
                nameLabel.Text = name
                nameLabel.Font = New Font("Tahoma", 9, FontStyle.Bold)
                nameLabel.ForeColor = theMainColor

                PanelNames.Controls.Add(nameLabel)

            End If

            ' The first name sits at Y and the last name 20 below it, then Y moves on 28 more. For
            ' example, id 2 has its first name at 96 and its last name at 116.
            Y += 20

            Dim lastnameLabel As New Label
            lastnameLabel.AutoSize = True
            lastnameLabel.Name = "xname_" & id.ToString
            lastnameLabel.Location = New Point(0, Y)
            lastnameLabel.Text = lastname
            lastnameLabel.Font = New Font("Tahoma", 9)

            PanelNames.Controls.Add(lastnameLabel)

            Y += 28

            ' The panel grows 55 per entry, a little more than the 48-pixel step used for Y.
            PanelNames.Height = PanelNames.Height + 55

        Next

    End Sub

    ''' <summary>
    ''' Takes the number after "_" in the control name, such as "xname_3", and uses it as an index
    ''' into namesOfStaff. The URL is opened only if it contains "http"; otherwise the app beeps.
    ''' </summary>
    Private Sub nameLinkLabelClicked(sender As Object, e As EventArgs)
        Dim linkLab As Object = Nothing
        If TypeOf sender Is LinkLabel Then linkLab = DirectCast(sender, LinkLabel)
        Dim idForSplit() As String = linkLab.Name.Split("_")
        Dim valuesFromIndexID As String = namesOfStaff(idForSplit(1))
        Dim url As String() = valuesFromIndexID.Split("|")
        If InStr(url(2), "http") > 0 Then
            Process.Start(url(2))
        Else
            Beep()
        End If
    End Sub

    Private Sub LinkLabel4_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLabel4.LinkClicked
        Process.Start(Application.ExecutablePath, "protocol7")
    End Sub

    ''' <summary>
    ''' The parameter is untyped, so its members are late-bound. The panel is placed to the right of
    ''' PanelLEFT, and the form is resized to fit the two.
    ''' </summary>
    Public Sub MINIpanelShow(ByVal panelName)
        Me.SuspendLayout()

        panelName.Top = 0
        panelName.Left = PanelLEFT.Width

        ' Derives the frame sizes from the gap between the window and its client area. For
        ' example, a width of 816 with a client width of 800 gives a border of 8. A height of 639
        ' with a client height of 600 then gives a caption of 23.
        Dim borderWidth As Integer = (Me.Width - ClientSize.Width) / 2
        Dim captionHeight As Integer = Me.Height - ClientSize.Height - 2 * borderWidth

        ' The new height follows PanelLEFT, not the shown panel, so every page gets the left
        ' panel's height.
        Me.Width = panelName.width + borderWidth * 2 + PanelLEFT.Width
        Me.Height = PanelLEFT.Height + captionHeight + borderWidth * 2

        Me.ResumeLayout()
        Application.DoEvents()
    End Sub

    ''' <summary>
    ''' Hiding only moves the panel 2000 pixels beyond the form's right edge; Visible is not
    ''' changed.
    ''' </summary>
    Public Sub MINIpanelHide(ByVal panelName)
        Me.SuspendLayout()
        panelName.Top = 0
        panelName.Left = Me.Width + 2000
        Me.ResumeLayout()
        Application.DoEvents()
    End Sub


    ''' <summary>
    ''' Copies the same PCID value shown on Label22 to the clipboard.
    ''' </summary>
    Private Sub Label22_Click(sender As Object, e As EventArgs) Handles Label22.Click
        Clipboard.SetText(PCID(), TextDataFormat.Text)
        MsgBox("PCID copied to clipboard!", MsgBoxStyle.Information, JupiterSettings.softwareTitle)
    End Sub

End Class
