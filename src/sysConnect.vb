''' <summary>
''' Starts the program: it collects the languages built into the assembly, loads the English and
''' current-language texts, decides whether the licence is active, and turns a command-line protocol
''' into the settings window or a page on the server. callingServer posts an action with this
''' machine's data from a background thread, stores each NAME=VALUE line of the answer through
''' sSave, and reports back through the shared sysProgressChangeSub and sysWorkFinishedSub. Callers
''' set or clear those two delegates just before calling, because callingServer copies them at that
''' moment.
''' </summary>
Module sysConnect
    Public Delegate Sub sysWorkFinishedDelegate(ByVal errorTextOrNothing As String)
    Public Delegate Sub sysProgressChangeDelegate(ByVal percentage As Integer)
    Public sysWorkFinishedSub As sysWorkFinishedDelegate
    Public sysProgressChangeSub As sysProgressChangeDelegate

    ' The maker's server; the environment variable HIDDIS_SERVER points the program at another one
    Public Function serverURL() As String
        serverURL = Environment.GetEnvironmentVariable("HIDDIS_SERVER")
        ' A missing or empty variable falls back to the built-in address.
        If Len(serverURL) = 0 Then serverURL = "https://www.softvendor.example"
    End Function

    Public Function sysInitialization(ByVal theForm As Form) As Boolean
        supportedLanguages = ""
        For Each resourceName As String In Reflection.Assembly.GetExecutingAssembly().GetManifestResourceNames()
            ' Only lang- resources count as languages. "hiddis.lang-de.txt" splits on "-" to
            ' "de.txt", then on "." to "de", and names are joined with commas, such as "en,de".
            If resourceName.StartsWith("hiddis.lang-") Then supportedLanguages &= IIf(Len(supportedLanguages) > 0, ",", "") & resourceName.Split("-")(1).Split(".")(0)
        Next
        languagePairsE = loadTexts("en")
        languagePairs = loadTexts(getLanguage())
        ' Active only when the status is "1" and the expiry, in Unix seconds, is later than now.
        ' Val of a missing expiry gives 0, which fails.
        softwareActivated = (sGet("System-ActivationStatus", "") = "1" And Val(sGet("System-ActivationExpires", "")) > getUnixTime(DateTime.UtcNow))

        Dim commandLine() As String = Environment.GetCommandLineArgs()
        ' With no argument nothing runs, and False tells the caller so. Only the first argument is
        ' looked at.
        If commandLine.Length < 2 Then Return False
        Return runProtocol(commandLine(1))
    End Function

    Public Function runProtocol(ByVal protocol As String) As Boolean
        Select Case protocol
            ' These five protocols all open the settings window modally. Any other protocol
            ' returns False below.
            Case "protocol1", "protocol9", "protocol9a", "protocol9b", "protocol10"
                Dim settingsWindow As New sysProtocol_Settings
                settingsWindow.ShowDialog()
            Case "protocol5" : openPage("WebSite")
            Case "protocol6" : openPage("Subscribe")
            Case "protocol7" : openPage("Support")
            Case "protocol8" : openPage("Buy")
            Case "protocol13" : openPage("TellUs")
            Case Else
                Return False
        End Select
        Return True
    End Function

    Private Sub openPage(ByVal pageName As String)
        Try
            ' Errors from opening the page are ignored.
            Process.Start(getURL(pageName, ""))
        Catch ex As Exception
        End Try
    End Sub

    Private Function loadTexts(ByVal languageCode As String) As Hashtable
        Dim texts As New Hashtable()
        ' Both files of a language go into one table. face- is read second, so its values replace
        ' lang- values under the same key. A missing resource is skipped.
        For Each textFile As String In {"lang-", "face-"}
            Dim stream As IO.Stream = Reflection.Assembly.GetExecutingAssembly().GetManifestResourceStream("hiddis." & textFile & languageCode & ".txt")
            If stream Is Nothing Then Continue For
            Dim reader As New IO.StreamReader(stream)
            For Each text As DictionaryEntry In readNameValues(reader.ReadToEnd())
                texts(text.Key) = text.Value
            Next
            reader.Close()
        Next
        Return texts
    End Function

    ' The NAME=VALUE lines of a text file or of the server's answer
    Private Function readNameValues(ByVal lines As String) As Hashtable
        Dim values As New Hashtable()
        For Each line As String In lines.Replace(vbCr, "").Split(vbLf)
            ' Splits at the first "=": "A=b=c" gives key A and value "b=c". Lines without "=" are
            ' dropped, and a repeated key keeps its last value.
            If InStr(line, "=") > 0 Then values(line.Substring(0, line.IndexOf("="))) = line.Substring(line.IndexOf("=") + 1)
        Next
        Return values
    End Function

    Public Sub postInitialization(ByVal theForm As Form)
        ' 86400 is one day in seconds. Both delegates are cleared so that callbacks left by an
        ' earlier caller are not run.
        If mayIrun("ConnectToServer-UpdatesCheck", 86400, True) Then
            sysProgressChangeSub = Nothing
            sysWorkFinishedSub = Nothing
            callingServer(theForm, "Updates")
        End If
    End Sub

    Public Sub pulse_CheckOrInvite_PurchasePRO()
        If softwareActivated = False Then
            ' Starts another copy of the program with protocol8, which runProtocol turns into the
            ' Buy page.
            If mayIrun("PurchasePRO-Invitation", 86400, True) Then Process.Start(Application.ExecutablePath, "protocol8")
        Else
            sysProgressChangeSub = Nothing
            sysWorkFinishedSub = Nothing
            ' No delegates are set, so the worker never calls BeginInvoke and a Nothing form is
            ' never used.
            callingServer(Nothing, "Activation check")
        End If
    End Sub

    Public Function getURL(ByVal pageName As String, ByVal extra As String) As String
        ' extra is appended unchanged, so it must begin with "&".
        Return serverURL() & "/core-public/goto.pl?page=" & pageName & "&scn=" & JupiterSettings.SCN & "&v=" & getApplicationVersion(True) & "&lang=" & getLanguage() & extra
    End Function

    ' Sends the action with this machine's PCID to the server in the background (WMI and the request
    ' stay off the form's thread), keeps each NAME=VALUE line of its answer (sSave)
    ' and hands sysWorkFinishedSub "" or the error text on the form's thread
    Public Sub callingServer(ByVal theForm As Form, ByVal action As String)
        ' Captured now, so changing the shared fields later does not redirect this request's
        ' callbacks.
        Dim workFinished As sysWorkFinishedDelegate = sysWorkFinishedSub
        Dim progressChange As sysProgressChangeDelegate = sysProgressChangeSub
        Dim worker As New Threading.Thread(
            Sub()
                Dim request As New Specialized.NameValueCollection
                request.Add("action", action)
                request.Add("pcid", PCID())
                request.Add("version", getApplicationVersion(True))
                request.Add("language", getLanguage())
                request.Add("scn", JupiterSettings.SCN)
                Dim errorText As String = ""
                Try
                    Dim myWebClient As New System.Net.WebClient
                    Dim answer As Hashtable = readNameValues(Text.Encoding.UTF8.GetString(myWebClient.UploadValues(serverURL() & "/core-public/scripts4apps/connect.pl", request)))
                    For Each value As DictionaryEntry In answer
                        ' Every key except ERROR is saved, even when ERROR is present, so a
                        ' refusal can still change settings such as System-ActivationStatus.
                        If value.Key <> "ERROR" Then sSave(value.Key, value.Value)
                    Next
                    ' & "" turns a missing ERROR into "", which means success. Only then is
                    ' ConnectToServer-Recent stamped.
                    errorText = answer("ERROR") & ""
                    If Len(errorText) = 0 Then sSave("ConnectToServer-Recent", getUnixTime(DateTime.UtcNow))
                Catch ex As Exception
                    ' Network and upload failures reach the callback as their message text.
                    errorText = ex.Message
                End Try
                ' Progress is set to 100 whether or not the call failed. BeginInvoke runs both
                ' callbacks on the form's thread, so theForm must exist whenever either delegate
                ' is set.
                If progressChange IsNot Nothing Then theForm.BeginInvoke(progressChange, 100)
                If workFinished IsNot Nothing Then theForm.BeginInvoke(workFinished, errorText)
            End Sub)
        ' A background thread does not keep the process alive when the program ends.
        worker.IsBackground = True
        worker.Start()
    End Sub
End Module
