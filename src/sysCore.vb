''' <summary>
''' Gathers shared helpers for a desktop program: settings stored per major version under HKCU, run
''' throttling, translation lookup, INI access, hashing, Triple-DES text encryption, hardware
''' fingerprinting, and small WinForms and Win32 utilities. Settings go through sSave/sGet, and
''' mayIrun, whichUPDATEavailable and getLanguage all read through them. PCID builds a fingerprint
''' from many WMI queries via pcidGeneratorHelper, caches the disk part in HKLM, and hashes the
''' result with getMD5string. languagePairs, languagePairsE and supportedLanguages must be filled
''' before getTranslation and getLanguage are called. Most helpers swallow exceptions and return an
''' empty, zero or false fallback instead.
''' </summary>
Module sysCore
    ''' <summary>
    ''' getLanguage searches this as plain text; while it is empty, a stored language code is
    ''' returned unchecked and the OS language is never picked.
    ''' </summary>
    Public supportedLanguages As String
    ''' <summary>
    ''' Code-to-text table for the current language, read first by getTranslation; a missing key
    ''' gives Nothing, which has length 0 and falls through to languagePairsE.
    ''' </summary>
    Public languagePairs As New Hashtable()
    ''' <summary>
    ''' Fallback table that getTranslation consults when the current language has no text for a
    ''' code.
    ''' </summary>
    Public languagePairsE As New Hashtable()
    Public softwareActivated As Boolean = False

    ''' <summary>
    ''' Has the same signature as backgroundWorker_setControlTxt, so Control.Invoke can call that
    ''' method back on the control's own thread.
    ''' </summary>
    Private Delegate Sub setControlTxtInvoker(ByVal text As String, ByVal cntrl As Control)

    ''' <summary>
    ''' Returns 0 when no version was stored, 1 when it matches, 2 when only the part after the
    ''' first dot differs, and 3 when the part before it differs, comparing against
    ''' getApplicationVersion(True).
    ''' </summary>
    Public Function whichUPDATEavailable() As Integer

        ' sGet reads a key named with My.Application.Info.Version.Major, so a value saved under a
        ' different major number is read from a different key and comes back empty here.
        Dim instSVwas As String = sGet("System-Version", "")
        Dim instSVnow As String = getApplicationVersion(True)
        If Len(instSVwas) = 0 Then
            Return 0 ' very old version... don't show anything
        Else
            If instSVwas = instSVnow Then
                Return 1 ' same version... don't show anything
            Else
                ' Only the text before the first dot is compared: stored "3.05" against running
                ' "3.07" gives 2, stored "2.10" against running "3.01" gives 3.
                If (instSVwas.Split(".")(0) = instSVnow.Split(".")(0)) Then
                    Return 2 ' release update
                Else
                    Return 3 ' major update
                End If
            End If
        End If
    End Function


    ' SOFTWARE-TITLE-SPECIFIC FUNCTIONS ABOVE THIS LINE -----------------------------------------------
    ' ----------------------------------------------------------------------------------------------------------
    ' DO NOT CODE UNDER THIS LINE ANY SOFTWARE-TITLE-SPECIFIC FUNCTIONS


    Public Function pcidGeneratorHelper(ByVal what2select As String, ByVal whatDB As String) As String
        ' Runs one WMI query and turns every non-trivial value into a sorted, comma-terminated
        ' list, so the output does not depend on WMI enumeration order.
        pcidGeneratorHelper = ""
        Dim resSet2(-1) As String
        Try
            ' The property name and class text are pasted into WQL as they are, which lets callers
            ' append a where clause to whatDB, as PCID does for disks.
            Dim searcher3 = New Management.ManagementObjectSearcher(New Management.ObjectQuery("select " & what2select & " from " & whatDB))
            For Each navTarget As Management.ManagementObject In searcher3.Get()
                ' A Nothing property value makes ToString throw inside the Try; the loop stops
                ' there, but the values collected so far are still kept and sorted.
                Dim resVal As String = navTarget(what2select).ToString()
                If Len(resVal) > 0 Then
                    ' Keeps only the first run of letters, digits, hyphens, spaces and dots, so
                    ' "ABC123/xyz" becomes "ABC123"; results of one character or less are dropped.
                    resVal = Text.RegularExpressions.Regex.Match(resVal, "([A-Za-z0-9\-\ \.]+)", Text.RegularExpressions.RegexOptions.IgnoreCase).ToString()
                    If Len(resVal) > 1 Then
                        Array.Resize(resSet2, resSet2.Length + 1)
                        resSet2(resSet2.Length - 1) = resVal
                    End If
                End If
            Next
        Catch ex As Exception

        End Try
        ' Sorting before joining fixes the order: two modules reported as "B2" then "A1" still
        ' give "A1,B2,".
        Array.Sort(resSet2)
        For Each Item As String In resSet2
            pcidGeneratorHelper &= Item & ","
        Next
        ' Pipes are removed because PCID uses "|" to separate the field groups.
        pcidGeneratorHelper = Replace(pcidGeneratorHelper, "|", "")
        pcidGeneratorHelper = pcidGeneratorHelper
        Return pcidGeneratorHelper
    End Function
    ''' <summary>
    ''' Builds a lowercase 32-character MD5 hex fingerprint of this machine from video, CPU, board,
    ''' BIOS, memory and IDE disk properties.
    ''' </summary>
    Public Function PCID() As String
        Dim brd As String = ""

        ' Each group ends in "|" even when empty, so eleven empty queries still add eleven
        ' characters and the positions of later groups stay stable.
        brd &= pcidGeneratorHelper("Name", "Win32_VideoController") & "|"
        brd &= pcidGeneratorHelper("ProcessorID", "Win32_Processor") & "|"
        brd &= pcidGeneratorHelper("Manufacturer", "Win32_Processor") & "|"
        brd &= pcidGeneratorHelper("SerialNumber", "Win32_BaseBoard") & "|"
        brd &= pcidGeneratorHelper("Manufacturer", "Win32_BaseBoard") & "|"
        brd &= pcidGeneratorHelper("Product", "Win32_BaseBoard") & "|"
        brd &= pcidGeneratorHelper("SerialNumber", "win32_bios") & "|"
        brd &= pcidGeneratorHelper("Manufacturer", "win32_bios") & "|"
        brd &= pcidGeneratorHelper("Capacity", "Win32_PhysicalMemory") & "|"
        brd &= pcidGeneratorHelper("Manufacturer", "Win32_PhysicalMemory") & "|"
        brd &= pcidGeneratorHelper("SerialNumber", "Win32_PhysicalMemory") & "|"

        ' The disk part is cached as the HKLM\Software "Disks" value; if the key is missing,
        ' GetValue returns Nothing, whose length is 0, so the disks are queried.
        Dim chekdisksss As String = Microsoft.Win32.Registry.GetValue("HKEY_LOCAL_MACHINE\Software", "Disks", "")
        If Len(chekdisksss) = 0 Then
            Dim disk As String = ""

            disk &= pcidGeneratorHelper("Model", "Win32_DiskDrive where InterfaceType = 'IDE'") & "|"
            disk &= pcidGeneratorHelper("SerialNumber", "Win32_DiskDrive where InterfaceType = 'IDE'") & "|"

            brd &= disk

            ' Writing to HKLM normally needs elevation, so the cache is stored only when running
            ' as an administrator; otherwise the disks are queried again on every call.
            If isRunningAsAdministrator() Then
                Microsoft.Win32.Registry.SetValue("HKEY_LOCAL_MACHINE\Software", "Disks", disk)
            End If
        Else
            brd &= chekdisksss
        End If

        ' With every query empty, brd is only 13 pipes (eleven plus two from the disk part), which
        ' is under 20, so the system drive's volume serial is appended to add some
        ' machine-specific data.
        If Len(brd) < 20 Then
            Try
                ' Takes the first character of the system folder path, for example "C", as the
                ' drive letter for getDiskSerialNumber.
                Dim volSerial As String = getDiskSerialNumber(Mid(Environment.GetFolderPath(Environment.SpecialFolder.System), 1, 1))
                brd &= volSerial
            Catch ex As Exception
                Dim key2open As Microsoft.Win32.RegistryKey
                key2open = Microsoft.Win32.Registry.LocalMachine.OpenSubKey("SOFTWARE\Microsoft\Windows NT\CurrentVersion", False)
                brd &= key2open.GetValue("ProductId").ToString
            End Try
        End If
        ' getMD5string already emits lowercase hex; the ASCII encoding it uses turns non-ASCII
        ' characters into "?" before hashing.
        Return LCase(getMD5string(brd))
    End Function

    ''' <summary>
    ''' A stored Language setting wins if supportedLanguages contains it; with no stored value, the
    ''' OS two-letter language is used when listed, and "en" otherwise.
    ''' </summary>
    Public Function getLanguage() As String

        getLanguage = sGet("Language", "")
        If Len(getLanguage) = 0 Then
            getLanguage = "en"
            Dim pullOS As String = LCase(Globalization.CultureInfo.CurrentCulture.TwoLetterISOLanguageName)
            If Len(supportedLanguages) > 0 Then
                ' IndexOf is a substring search, so supportedLanguages may hold the codes in any
                ' separated form, for example "en,de,fr" accepts "de".
                If supportedLanguages.IndexOf(pullOS) > -1 Then getLanguage = pullOS
            End If
        Else
            If Len(supportedLanguages) > 0 Then
                If supportedLanguages.IndexOf(getLanguage) = -1 Then getLanguage = "en"
            End If
        End If
        Return getLanguage

    End Function

    ''' <summary>
    ''' Looks up a text code in the current language, then in the fallback table, then returns an
    ''' error text naming the code, and expands the two placeholder tokens.
    ''' </summary>
    Public Function getTranslation(ByVal codeID As String) As String
        ' Hashtable returns Nothing for an unknown key; Len(Nothing) is 0, which triggers the
        ' fallback on the next line.
        getTranslation = languagePairs(codeID)
        If Len(getTranslation) = 0 Then getTranslation = languagePairsE(codeID)
        If Len(getTranslation) = 0 Then getTranslation = "Error: no translation " & codeID
        ' "<lnbrk>" becomes a CR+LF pair, so translated strings can hold line breaks while being
        ' stored on one line.
        If InStr(getTranslation, "<lnbrk>") > 0 Then getTranslation = getTranslation.Replace("<lnbrk>", vbCrLf)
        ' "<sfwrttl>" becomes the software title wrapped in double quotes, for example Welcome to
        ' "Title".
        If InStr(getTranslation, "<sfwrttl>") > 0 Then getTranslation = getTranslation.Replace("<sfwrttl>", Chr(34) & JupiterSettings.softwareTitle & Chr(34))
        Return getTranslation
    End Function

    ''' <summary>
    ''' Maps in both directions between two-letter codes and native language names; any input that
    ''' matches neither is returned unchanged.
    ''' </summary>
    Public Function langNameConvertor(ByVal nameORcode As String) As String
        If nameORcode = "en" Then Return "English"
        If nameORcode = "de" Then Return "Deutsch"
        If nameORcode = "es" Then Return "Español"
        If nameORcode = "fr" Then Return "Française"
        If nameORcode = "it" Then Return "Italiana"
        If nameORcode = "pt" Then Return "Português"
        If nameORcode = "ru" Then Return "Русский"
        If nameORcode = "cs" Then Return "Český"
        If nameORcode = "zh" Then Return "中國語文"
        If nameORcode = "ja" Then Return "日本語"
        If nameORcode = "vi" Then Return "Tiếng Việt"
        If nameORcode = "bg" Then Return "Български"
        If nameORcode = "el" Then Return "Ελληνική"
        If nameORcode = "sv" Then Return "Svenska"
        If nameORcode = "tr" Then Return "Türk"
        If nameORcode = "id" Then Return "Indonesia"
        If nameORcode = "hi" Then Return "हिंदी"
        If nameORcode = "nl" Then Return "Nederlands"
        If nameORcode = "da" Then Return "Dansk"
        If nameORcode = "uk" Then Return "Українська"
        If nameORcode = "pl" Then Return "Polski"
        If nameORcode = "hu" Then Return "Magyar"
        If nameORcode = "fi" Then Return "Suomen"
        If nameORcode = "ko" Then Return "한국어"
        If nameORcode = "no" Then Return "Norsk"
        If nameORcode = "ro" Then Return "Română"
        If nameORcode = "sl" Then Return "Slovenski"
        ' Two left-to-right marks (U+200E) follow the Arabic name; the reverse lookup on the
        ' Arabic line below must append the same two marks or the name will not map back to "ar".
        If nameORcode = "ar" Then Return "العَرَبِيَّة" & ChrW(&H200E) & ChrW(&H200E)
        If nameORcode = "he" Then Return "שפת עברית"
        If nameORcode = "English" Then Return "en"
        If nameORcode = "Deutsch" Then Return "de"
        If nameORcode = "Español" Then Return "es"
        If nameORcode = "Française" Then Return "fr"
        If nameORcode = "Italiana" Then Return "it"
        If nameORcode = "Português" Then Return "pt"
        If nameORcode = "Русский" Then Return "ru"
        If nameORcode = "Český" Then Return "cs"
        If nameORcode = "中國語文" Then Return "zh"
        If nameORcode = "日本語" Then Return "ja"
        If nameORcode = "Tiếng Việt" Then Return "vi"
        If nameORcode = "Български" Then Return "bg"
        If nameORcode = "Ελληνική" Then Return "el"
        If nameORcode = "Svenska" Then Return "sv"
        If nameORcode = "Türk" Then Return "tr"
        If nameORcode = "Indonesia" Then Return "id"
        If nameORcode = "हिंदी" Then Return "hi"
        If nameORcode = "Nederlands" Then Return "nl"
        If nameORcode = "Dansk" Then Return "da"
        If nameORcode = "Українська" Then Return "uk"
        If nameORcode = "Polski" Then Return "pl"
        If nameORcode = "Magyar" Then Return "hu"
        If nameORcode = "Suomen" Then Return "fi"
        If nameORcode = "한국어" Then Return "ko"
        If nameORcode = "Norsk" Then Return "no"
        If nameORcode = "Română" Then Return "ro"
        If nameORcode = "Slovenski" Then Return "sl"
        If nameORcode = "العَرَبِيَّة" & ChrW(&H200E) & ChrW(&H200E) Then Return "ar"
        If nameORcode = "שפת עברית" Then Return "he"
        Return nameORcode
    End Function

    ''' <summary>
    ''' Throttle check: returns True when the stored Unix time is missing, not numeric, or older
    ''' than secondsBetweenRuns, and can stamp the current time when it returns True.
    ''' </summary>
    Public Function mayIrun(ByVal settingsIDwithUnixTime As String, ByVal secondsBetweenRuns As Integer, ByVal ifTrueSetTimeToNow_afterTrueReturned As Boolean) As Boolean
        Dim retivedFromSettings As String = sGet(settingsIDwithUnixTime)
        Dim returnedNumber As Integer
        If Len(retivedFromSettings) = 0 Then
            ' With the flag False nothing is saved, so repeated calls keep returning True until
            ' some caller stamps a time.
            If ifTrueSetTimeToNow_afterTrueReturned Then sSave(settingsIDwithUnixTime, getUnixTime(DateTime.UtcNow))
            Return True
        Else
            If Not IsNumeric(retivedFromSettings) Then
                If ifTrueSetTimeToNow_afterTrueReturned Then sSave(settingsIDwithUnixTime, getUnixTime(DateTime.UtcNow))
                Return True
            Else
                returnedNumber = Convert.ToInt32(retivedFromSettings)
                ' The string is converted to a number for the addition; the comparison is strict,
                ' so stored 1000 with 60 seconds gives False at 1060 and True at 1061.
                If getUnixTime(DateTime.UtcNow) > Int(retivedFromSettings + secondsBetweenRuns) Then
                    If ifTrueSetTimeToNow_afterTrueReturned Then sSave(settingsIDwithUnixTime, getUnixTime(DateTime.UtcNow))
                    Return True
                Else
                    Return False
                End If
            End If
        End If
    End Function

    ''' <summary>
    ''' Same throttle as mayIrun, but the timestamp lives in the shared vendor key read by
    ''' sGetGlobal, so separate programs writing to that key use the same timer.
    ''' </summary>
    Public Function mayIrunGlobal(ByVal settingsIDwithUnixTime As String, ByVal secondsBetweenRuns As Integer, ByVal ifTrueSetTimeToNow_afterTrueReturned As Boolean) As Boolean
        Dim retivedFromSettings As String = sGetGlobal(settingsIDwithUnixTime)
        Dim returnedNumber As Integer
        If Len(retivedFromSettings) = 0 Then
            If ifTrueSetTimeToNow_afterTrueReturned Then sSaveGlobal(settingsIDwithUnixTime, getUnixTime(DateTime.UtcNow))
            Return True
        Else
            If Not IsNumeric(retivedFromSettings) Then
                If ifTrueSetTimeToNow_afterTrueReturned Then sSaveGlobal(settingsIDwithUnixTime, getUnixTime(DateTime.UtcNow))
                Return True
            Else
                returnedNumber = Convert.ToInt32(retivedFromSettings)
                If getUnixTime(DateTime.UtcNow) > Int(retivedFromSettings + secondsBetweenRuns) Then
                    If ifTrueSetTimeToNow_afterTrueReturned Then sSaveGlobal(settingsIDwithUnixTime, getUnixTime(DateTime.UtcNow))
                    Return True
                Else
                    Return False
                End If
            End If
        End If
    End Function

    ''' <summary>
    ''' Writes a string under HKCU\Software\&lt;SCN&gt; &lt;major version&gt;, optionally in a
    ''' subkey; for SCN "X" and major 3 the key is "HKCU\Software\X 3", so each major version keeps
    ''' its own settings.
    ''' </summary>
    Public Sub sSave(ByVal codeID As String, ByVal valueE As String, Optional subSection As String = "")
        Try
            If Len(subSection) > 0 Then
                Microsoft.Win32.Registry.SetValue("HKEY_CURRENT_USER\Software\" & JupiterSettings.SCN & " " & My.Application.Info.Version.Major & "\" & subSection, codeID, valueE)
            Else
                ' Registry.SetValue creates the key if it is missing; any failure is ignored, so a
                ' caller cannot tell whether the save worked.
                Microsoft.Win32.Registry.SetValue("HKEY_CURRENT_USER\Software\" & JupiterSettings.SCN & " " & My.Application.Info.Version.Major, codeID, valueE)
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Reads from the same per-major key as sSave; a missing key gives Nothing and a missing value
    ''' gives "", and both have length 0 for the callers' Len checks.
    ''' </summary>
    Public Function sGet(ByVal codeID As String, Optional subSection As String = "") As String
        Try
            If Len(subSection) > 0 Then
                Return Microsoft.Win32.Registry.GetValue("HKEY_CURRENT_USER\Software\" & JupiterSettings.SCN & " " & My.Application.Info.Version.Major & "\" & subSection, codeID, "")
            Else
                Return Microsoft.Win32.Registry.GetValue("HKEY_CURRENT_USER\Software\" & JupiterSettings.SCN & " " & My.Application.Info.Version.Major, codeID, "")
            End If
        Catch ex As Exception
            Return ""
        End Try
    End Function

    ''' <summary>
    ''' Stores the value in one fixed key under HKCU\Software, with no version in its name, so it
    ''' stays the same across major versions.
    ''' </summary>
    Public Sub sSaveGlobal(ByVal codeID As String, ByVal valueE As String)
        Try
            Microsoft.Win32.Registry.SetValue("HKEY_CURRENT_USER\Software\Galretor.com", codeID, valueE)
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Reads from the same fixed key as sSaveGlobal; failures give "".
    ''' </summary>
    Public Function sGetGlobal(ByVal codeID As String) As String
        Try
            sGetGlobal = Microsoft.Win32.Registry.GetValue("HKEY_CURRENT_USER\Software\Galretor.com", codeID, "")
        Catch ex As Exception
            sGetGlobal = ""
        End Try
    End Function


    ' INI FUNCTIONS

    Public Sub writeINI(ByVal Section As String, ByVal Key As String, ByVal Value As String, ByVal FileName As String)
        Try
            ' Writes through the ANSI API, so non-ANSI text may not survive the round trip.
            Call WritePrivateProfileString(Section, Key, Value, FileName)
            ' The flush alias passes null section, key and value, which makes Windows flush its
            ' cached copy of this INI file to disk.
            Call FlushPrivateProfileString(Nothing, Nothing, Nothing, FileName)
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Reads one key into a 4096-character buffer; a missing key returns [Default], since the API
    ''' copies it into the buffer, and failure or zero length gives "".
    ''' </summary>
    Public Function readINI(ByVal Section As String, ByVal Key As String, ByVal FileName As String, ByVal [Default] As String) As String
        Try
            Dim RetVal As Integer
            Dim sBuffer As New Text.StringBuilder(4096)
            RetVal = GetPrivateProfileString(Section, Key, [Default], sBuffer, sBuffer.Capacity, FileName)
            If RetVal > 0 Then
                ' RetVal is the number of characters copied, so Left trims the unused buffer
                ' space.
                readINI = Left(sBuffer.ToString, RetVal)
            Else
                readINI = ""
            End If
        Catch ex As Exception
            readINI = ""
        End Try
    End Function
    Private Declare Function GetPrivateProfileString Lib "kernel32.dll" Alias "GetPrivateProfileStringA" (ByVal lpApplicationName As String, ByVal lpKeyName As String, ByVal lpDefault As String, ByVal lpReturnedString As System.Text.StringBuilder, ByVal nSize As Integer, ByVal lpFileName As String) As Integer
    Private Declare Function WritePrivateProfileString Lib "kernel32.dll" Alias "WritePrivateProfileStringA" (ByVal lpApplicationName As String, ByVal lpKeyName As String, ByVal lpString As String, ByVal lpFileName As String) As Integer
    Private Declare Function GetPrivateProfileInt Lib "kernel32.dll" Alias "GetPrivateProfileIntA" (ByVal lpApplicationName As String, ByVal lpKeyName As String, ByVal nDefault As Integer, ByVal lpFileName As String) As Integer
    ''' <summary>
    ''' A second name for WritePrivateProfileStringA with Integer arguments, so writeINI can pass 0
    ''' as null pointers for the flush call.
    ''' </summary>
    Private Declare Function FlushPrivateProfileString Lib "kernel32.dll" Alias "WritePrivateProfileStringA" (ByVal lpApplicationName As Integer, ByVal lpKeyName As Integer, ByVal lpString As Integer, ByVal lpFileName As String) As Integer


    ' PROGRAM GENERAL FUNCTIONS

    Private Declare Function SHChangeNotify Lib "Shell32.dll" (ByVal wEventID As Integer, ByVal uFlags As Integer, ByVal dwItem1 As Integer, ByVal dwItem2 As Integer) As Integer
    ''' <summary>
    ''' Used by isScreenSaverRunning; the ByRef parameter receives the BOOL that the query writes
    ''' back.
    ''' </summary>
    Public Declare Auto Function SystemParametersInfo Lib "user32.dll" Alias "SystemParametersInfoA" (ByVal uAction As Integer, ByVal uParam As Integer, ByRef lpvParam As Integer, ByVal fuWinIni As Integer) As Integer
    Private Declare Function OpenDesktop Lib "user32" Alias "OpenDesktopA" (ByVal lpszDesktop As String, ByVal dwFlags As Integer, ByVal fInherit As Boolean, ByVal dwDesiredAccess As Integer) As Integer
    Private Declare Function CloseDesktop Lib "user32" (ByVal hDesktop As Integer) As Integer
    Private Declare Function SwitchDesktop Lib "user32" (ByVal hDesktop As Integer) As Integer
    Private Const DESKTOP_CREATEMENU As Integer = &H4
    Private Const DESKTOP_CREATEWINDOW As Integer = &H2
    Private Const DESKTOP_ENUMERATE As Integer = &H40
    Private Const DESKTOP_HOOKCONTROL As Integer = &H8
    Private Const DESKTOP_READOBJECTS As Integer = &H1
    Private Const DESKTOP_SWITCHDESKTOP As Integer = &H100
    Private Const DESKTOP_WRITEOBJECTS As Integer = &H80
    Private Const GENERIC_WRITE As Integer = &H40000000
    Private Const HWND_BROADCAST As Integer = &HFFFF
    Private Const WM_HOTKEY As Integer = &H312
    Private Const MOD_ALT As Integer = &H1
    Private Const MOD_CONTROL As Integer = &H2
    Private Const VK_DELETE As Integer = &H2E
    Private Const UOI_NAME As Integer = &H2
    ''' <summary>
    ''' Module-level handle and results for isWinLocked; concurrent calls share these fields.
    ''' </summary>
    Private p_lngHwnd As Integer
    Private p_lngRtn As Integer
    Private p_lngErr As Integer

    Public Enum POWER_PARAM
        SPI_GETSCREENSAVERRUNNING = &H72
    End Enum

    Public Function getProgramSettingsDirectoryIn_AppDataRoaming() As String
        ' The folder is AppData\Roaming\<SCN><major> with no space, unlike the registry key, for
        ' example "X3" for SCN "X" and version 3.
        Dim targetDir As String = Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData) & "\" & JupiterSettings.SCN & Application.ProductVersion.Split(".")(0)
        If Not checkFolder(targetDir) Then
            Try
                ' Creation errors are ignored and the path is returned anyway, so callers may
                ' receive a folder that does not exist.
                MkDir(targetDir)
            Catch ex As Exception

            End Try
        End If
        Return targetDir
    End Function

    ''' <summary>
    ''' Sets a control's Text from any thread; on a worker thread it calls itself again through
    ''' Invoke, and on the second pass InvokeRequired is False, so the assignment runs on the UI
    ''' thread.
    ''' </summary>
    Public Sub backgroundWorker_setControlTxt(ByVal text As String, ByVal cntrl As Control)
        ' AVOID CROSS-THREADING - Controls created on one thread cannot be accessed other thread
        If cntrl.InvokeRequired Then
            ' Invoke is synchronous, so the worker waits until the text is set.
            cntrl.Invoke(New setControlTxtInvoker(AddressOf backgroundWorker_setControlTxt), text, cntrl)
        Else
            cntrl.Text = text
        End If
    End Sub

    ''' <summary>
    ''' Gives a form the executable's own icon and a caption such as "Title 3.05 / 64bit"; any
    ''' failure leaves the form as it was.
    ''' </summary>
    Public Sub windowCaptionAndIcon(ByVal theForm As Form)
        Try
            theForm.Icon = Icon.ExtractAssociatedIcon(Application.ExecutablePath)
            Dim software_Bits As String
            If Environment.Is64BitProcess Then
                software_Bits = "64bit"
            Else
                software_Bits = "32bit"
            End If
            theForm.Text = JupiterSettings.softwareTitle & " " & getApplicationVersion(True) & " / " & software_Bits
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Returns the file version's major part, optionally with the minor part padded to two digits:
    ''' 3.5 gives "3.05", 3.12 gives "3.12"; on failure it gives "0" or "0.00".
    ''' </summary>
    Public Function getApplicationVersion(ByVal includeMinor As Boolean) As String
        Try
            getApplicationVersion = Version.Parse(FileVersionInfo.GetVersionInfo(Application.ExecutablePath).FileVersion).Major
            If includeMinor Then
                getApplicationVersion &= "."
                Dim prelimRes As String = Version.Parse(FileVersionInfo.GetVersionInfo(Application.ExecutablePath).FileVersion).Minor
                ' Padding keeps the minor part two digits wide, so text comparisons in
                ' whichUPDATEavailable see "3.05" and "3.5" as the same form.
                If Len(prelimRes) = 1 Then
                    getApplicationVersion &= "0"
                End If
                getApplicationVersion &= prelimRes
            End If
        Catch ex As Exception
            getApplicationVersion = "0"
            If includeMinor Then getApplicationVersion = "0.00"
        End Try
    End Function

    ' AVOID UNNECESSARY FORM SCROLL REDUAL IN VS 2013 PANELS MANAGEMENT
    Public Sub panelShow(ByVal panelName As Object, ByVal formOnWhichThisPanelLocated As Form)
        formOnWhichThisPanelLocated.SuspendLayout()
        panelName.Top = 0
        panelName.Left = 0
        ' The frame width and caption height are derived from the current form: a 816x639 form
        ' with a 800x600 client area gives border 8 and caption 639-600-16 = 23.
        Dim borderWidth As Integer = (formOnWhichThisPanelLocated.Width - formOnWhichThisPanelLocated.ClientSize.Width) / 2
        Dim captionHeight As Integer = formOnWhichThisPanelLocated.Height - formOnWhichThisPanelLocated.ClientSize.Height - 2 * borderWidth
        formOnWhichThisPanelLocated.Width = panelName.width + (borderWidth * 2)
        ' Continuing the example, a 500x300 panel makes the form 516 wide and 300+23+16 = 339
        ' high.
        formOnWhichThisPanelLocated.Height = panelName.height + captionHeight + (borderWidth * 2)
        formOnWhichThisPanelLocated.ResumeLayout()
        ' DoEvents processes pending messages so the resize is painted before the caller goes on.
        Application.DoEvents()
    End Sub

    ''' <summary>
    ''' Hides a panel by moving it 2000 pixels past the form's right edge instead of changing
    ''' Visible; panelShow brings it back by resetting Left to 0.
    ''' </summary>
    Public Sub panelHide(ByVal panelName As Object, ByVal formOnWhichThisPanelLocated As Form)
        formOnWhichThisPanelLocated.SuspendLayout()
        panelName.Top = 0
        panelName.Left = formOnWhichThisPanelLocated.Width + 2000
        formOnWhichThisPanelLocated.ResumeLayout()
        Application.DoEvents()
    End Sub

    ''' <summary>
    ''' Starts a program through the shell, with the "runas" verb on Windows 6.0 and later so the
    ''' elevation prompt appears; errors, including a declined prompt, are ignored.
    ''' </summary>
    Public Sub runAppAsAdministrator(ByVal FilePath As String, ByVal Argums As String, ByVal WStyle As ProcessWindowStyle)
        Dim startedProcess As Process = Nothing
        Dim startInfo As New ProcessStartInfo
        startInfo.FileName = FilePath
        If Environment.OSVersion.Version.Major >= 6 Then ' Windows Vista or higher
            startInfo.Verb = "runas"
        Else ' No need to prompt for Administrator credentials on Windows XP
        End If
        startInfo.Arguments = Argums
        startInfo.WindowStyle = WStyle
        ' Verbs such as "runas" only take effect with UseShellExecute True.
        startInfo.UseShellExecute = True
        Try
            startedProcess = Process.Start(startInfo)
        Catch ex As Exception

        Finally
            ' Dispose only releases this process handle; the started program keeps running.
            If Not startedProcess Is Nothing Then startedProcess.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Creates a .lnk through the late-bound WScript.Shell COM object, pointing at
    ''' thePath2exe\exeFile with that folder as the working directory and the exe's first icon.
    ''' </summary>
    Public Sub createAppShortcut(ByVal ShortcutNameAndLocation As String, ByVal thePath2exe As String, ByVal exeFile As String, ByVal ArgumentsIs As String)
        Try
            Dim WshShell
            WshShell = CreateObject("WScript.Shell")
            Dim MyShortcut
            MyShortcut = WshShell.CreateShortcut(ShortcutNameAndLocation)
            MyShortcut.TargetPath = thePath2exe & "\" & exeFile
            MyShortcut.WorkingDirectory = thePath2exe
            ' Window style 1 opens the target in a normal window.
            MyShortcut.WindowStyle = 1
            MyShortcut.IconLocation = thePath2exe & "\" & exeFile & ", 0"
            MyShortcut.Arguments = ArgumentsIs
            MyShortcut.Save()
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Creates a shortcut whose target is a URL; the extension of Where (.lnk or .url) decides what
    ''' kind of shortcut file WScript.Shell writes.
    ''' </summary>
    Public Sub createWebShortcut(ByVal Where As String, ByVal URL As String)
        Try
            Dim WshShell
            WshShell = CreateObject("WScript.Shell")
            Dim MyShortcut
            MyShortcut = WshShell.CreateShortcut(Where)
            MyShortcut.TargetPath = URL
            MyShortcut.Save()
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Checks whether the current token is in the built-in Administrators role; under UAC a
    ''' non-elevated admin process normally gives False; errors give False.
    ''' </summary>
    Public Function isRunningAsAdministrator() As Boolean
        Try
            Dim identity = Security.Principal.WindowsIdentity.GetCurrent()
            Dim principal = New Security.Principal.WindowsPrincipal(identity)
            isRunningAsAdministrator = principal.IsInRole(Security.Principal.WindowsBuiltInRole.Administrator)
        Catch ex As Exception
            isRunningAsAdministrator = False
        End Try
    End Function

    ''' <summary>
    ''' Returns the FileSystemObject volume serial as hex, or "00000000" if the drive is not ready
    ''' or the call fails, so it returns a value rather than throwing.
    ''' </summary>
    Public Function getDiskSerialNumber(ByVal DriveLetter As String) As String
        Try
            Dim FSO
            FSO = CreateObject("Scripting.FileSystemObject")
            Dim drv
            drv = FSO.GetDrive(DriveLetter)
            If drv.IsReady Then
                Return Hex(drv.SerialNumber)
            Else
                Return "00000000"
            End If
        Catch ex As Exception
            Return "00000000"
        End Try
    End Function

    ''' <summary>
    ''' MD5 of the ASCII bytes as 32 lowercase hex characters; an exception gives "".
    ''' </summary>
    Public Function getMD5string(ByVal theString As String) As String
        Dim sb As New Text.StringBuilder
        Try
            Dim hash As System.Security.Cryptography.MD5 = System.Security.Cryptography.MD5.Create()
            Dim ByteSourceText As Byte() = System.Text.Encoding.ASCII.GetBytes(theString)
            Dim ByteHash As Byte() = hash.ComputeHash(ByteSourceText)
            For i As Integer = 0 To ByteHash.Length - 1
                sb.Append(ByteHash(i).ToString("x2"))
            Next
        Catch e As System.Exception
        End Try
        Return sb.ToString
    End Function

    ''' <summary>
    ''' MD5 of a file's bytes as 32 uppercase hex characters, unlike getMD5string's lowercase.
    ''' </summary>
    Public Function getMD5file(ByVal filePath As String) As String
        Dim md5 As New Security.Cryptography.MD5CryptoServiceProvider
        Try
            Dim ourFILE As New IO.FileStream(filePath, IO.FileMode.Open, IO.FileAccess.Read, IO.FileShare.Read, 8192)
            ' If the file cannot be opened, no hash is computed and reading md5.Hash below throws,
            ' so the result stays "".
            md5.ComputeHash(ourFILE)
            ourFILE.Close()
        Catch ex As Exception
        End Try
        getMD5file = ""
        Try
            Dim hash As Byte() = md5.Hash
            Dim sb As New Text.StringBuilder
            For Each b As Byte In hash
                sb.Append(String.Format("{0:X2}", b))
            Next
            getMD5file = sb.ToString
        Catch ex As Exception
        End Try
    End Function

    ''' <summary>
    ''' Standard reflected CRC-32 with polynomial EDB88320, initial value all ones and a final
    ''' inversion; for "123456789" it gives CBF43926.
    ''' </summary>
    Public Function getCRC32string(ByVal myString As String) As String
        Dim polynomial As UInteger = &HEDB88320UI
        Dim crc32table(&HFF) As UInteger
        Dim crcValue As UInteger = 0
        Dim tableEntry As UInteger
        ' The 256-entry table is rebuilt on every call, since nothing keeps it between calls.
        For tableEntry = 0 To crc32table.Length - 1
            crcValue = tableEntry
            For Z As Integer = 8 To 1 Step -1
                If (crcValue And 1) = 1 Then
                    crcValue = CType((crcValue >> 1) Xor polynomial, UInteger)
                Else
                    crcValue >>= 1
                End If
            Next
            crc32table(tableEntry) = crcValue
        Next
        Dim myStringByte() As Byte = Text.Encoding.UTF8.GetBytes(myString)
        Dim localCRC As UInteger = UInteger.MaxValue
        Dim tableIndex As Byte
        For e As Integer = 0 To myStringByte.Length - 1
            ' The low byte of the running CRC XOR the next UTF-8 byte selects the table entry, and
            ' the CRC is shifted right 8 bits before the XOR.
            tableIndex = CType((localCRC And &HFF) Xor myStringByte(e), Byte)
            localCRC = (localCRC >> 8) Xor crc32table(tableIndex)
        Next
        ' Hex drops leading zeros, so a CRC of 0012ABCD comes back as "12ABCD".
        Return Hex(Not localCRC) ' bring it back to normal
    End Function

    ''' <summary>
    ''' Sums the sizes of all files in the folder and every subfolder; any exception, such as one
    ''' unreadable subfolder, makes the whole result 0.
    ''' </summary>
    Public Function getFolderSize(ByVal folderPath As String) As Long
        Dim ret As Long = 0
        Try
            Dim x = New System.IO.DirectoryInfo(folderPath)
            For Each z As System.IO.FileInfo In x.GetFiles("*.*", System.IO.SearchOption.AllDirectories)
                ret += z.Length
            Next
        Catch ex As Exception
            Return 0
        End Try
        Return ret
    End Function

    ''' <summary>
    ''' Seconds from the Unix epoch to the given time; the input must already be UTC, since the
    ''' start date has no kind and DateDiff does not convert zones.
    ''' </summary>
    Public Function getUnixTime(ByVal dateTimeUTCnow As DateTime) As Long
        Try
            Dim dateStart As DateTime = New DateTime(1970, 1, 1)

            Return DateDiff(DateInterval.Second, dateStart, dateTimeUTCnow)
        Catch ex As Exception
            ' A failure returns 1, which throttle callers treat as a very old timestamp.
            Return 1
        End Try

    End Function

    ''' <summary>
    ''' Returns False both for a missing file and for a path that FileInfo rejects.
    ''' </summary>
    Public Function checkFile(ByVal FileName As String) As Boolean
        Try
            Dim fInfo As New System.IO.FileInfo(FileName)
            Return fInfo.Exists
        Catch ex As Exception
        End Try
        Return False
    End Function

    Public Function checkFolder(ByVal FolderName As String) As Boolean
        Try
            Dim fInfo As New System.IO.DirectoryInfo(FolderName)
            Return fInfo.Exists
        Catch ex As Exception
        End Try
        Return False
    End Function

    ''' <summary>
    ''' Returns True when the file is absent or deleted, and False only when Kill fails.
    ''' </summary>
    Public Function killFileIfExists(ByVal path2file) As Boolean
        If Not checkFile(path2file) Then Return True
        Try
            Kill(path2file)
        Catch ex As Exception
            Return False
        End Try
        Return True
    End Function

    ''' <summary>
    ''' Asks SystemParametersInfo whether a screen saver is running; the Boolean goes through the
    ''' ByRef Integer parameter and is converted back; errors give False.
    ''' </summary>
    Public Function isScreenSaverRunning() As Boolean

        Try
            Dim screenSaverRunning As Boolean = True
            SystemParametersInfo(POWER_PARAM.SPI_GETSCREENSAVERRUNNING, 0, screenSaverRunning, 0)
            Return screenSaverRunning
        Catch ex As Exception
            Return False
        End Try

    End Function

    ''' <summary>
    ''' Returns True when the "Default" desktop can be opened but SwitchDesktop fails with no error
    ''' code set, which happens while the secure desktop (locked screen) has input.
    ''' </summary>
    Public Function isWinLocked() As Boolean
        Try
            ' Only switch access is requested; a zero handle means the desktop could not be opened
            ' and the function returns False.
            p_lngHwnd = OpenDesktop("Default", 0, False, DESKTOP_SWITCHDESKTOP)
        Catch ex As Exception
            Return False
        End Try
        If p_lngHwnd = 0 Then
            isWinLocked = False
            Exit Function
        Else
            Try
                p_lngRtn = SwitchDesktop(p_lngHwnd)
                ' The error code must be read right after SwitchDesktop, before another API call
                ' can overwrite it.
                p_lngErr = Err.LastDllError
            Catch ex As Exception
            End Try
            If p_lngRtn = 0 Then
                If p_lngErr = 0 Then
                    isWinLocked = True
                Else
                    isWinLocked = False
                End If
            Else
                isWinLocked = False
            End If
            Try
                ' The handle is closed on every path that opened it; the variable then holds
                ' CloseDesktop's result, not a handle.
                p_lngHwnd = CloseDesktop(p_lngHwnd)
            Catch ex As Exception
                Return False
            End Try
        End If

    End Function


    '/////////////////////////////////////////////////////////////////////////////////////////////////////////////////
    '/////////DON'T TRY TO SIMPLIFY IT BY SPLITING IN PARTS OR CHANGING THE ORDER - praise the lord instead  ///////
    '/////////////////////////////////////////////////////////////////////////////////////////////////////////////////

    Private initVector() As Byte = {&HF0, &H3, &H2D, &H1D, &H0, &H4C, &HAD, &H3B}

    ''' <summary>
    ''' Reverses encrypt: Base64 text to Triple-DES plaintext decoded as UTF-8; a wrong password,
    ''' bad Base64 or damaged data gives "", as does empty input.
    ''' </summary>
    Public Function decrypt(ByVal sEncryptedVal As String, ByVal Password As String) As String

        If Len(sEncryptedVal) = 0 Then Return ""
        Dim des As New Security.Cryptography.TripleDESCryptoServiceProvider
        Dim md5 As New Security.Cryptography.MD5CryptoServiceProvider
        Try
            Dim buffer() As Byte = Convert.FromBase64String(sEncryptedVal)
            ' The key is the 16-byte MD5 of the ASCII password, which TripleDES accepts as a
            ' two-part key; encrypt derives it the same way, so both must stay in step.
            des.Key = md5.ComputeHash(System.Text.Encoding.ASCII.GetBytes(Password))
            ' encrypt uses the same initVector; changing those bytes makes text already encrypted
            ' unreadable.
            des.IV = initVector
            decrypt = System.Text.Encoding.UTF8.GetString(des.CreateDecryptor().TransformFinalBlock(buffer, 0, buffer.Length))
        Catch ex As Exception
            decrypt = ""
        Finally
            ' Clear wipes key material from both providers whether decryption succeeded or not.
            des.Clear()
            md5.Clear()
            des = Nothing
            md5 = Nothing
        End Try

    End Function


    ''' <summary>
    ''' Encrypts UTF-8 text with Triple-DES using the MD5-of-password key and initVector and returns
    ''' Base64; any exception gives "".
    ''' </summary>
    Public Function encrypt(ByVal sInputVal As String, ByVal Password As String) As String
        Dim des As New Security.Cryptography.TripleDESCryptoServiceProvider
        Dim md5 As New Security.Cryptography.MD5CryptoServiceProvider
        Try
            Dim buffer() As Byte = System.Text.Encoding.UTF8.GetBytes(sInputVal)
            des.Key = md5.ComputeHash(System.Text.Encoding.ASCII.GetBytes(Password))
            des.IV = initVector
            sInputVal = Convert.ToBase64String(des.CreateEncryptor().TransformFinalBlock(buffer, 0, buffer.Length))
            Return sInputVal
        Catch ex As Security.Cryptography.CryptographicException
            Return ""
        Catch ex As FormatException
            Return ""
        Catch ex As Exception
            Return ""
        Finally
            des.Clear()
            md5.Clear()
            des = Nothing
            md5 = Nothing
        End Try
    End Function

    ''' <summary>
    ''' Sends the shell event &amp;H8000000 (SHCNE_ASSOCCHANGED), which makes Explorer refresh icons
    ''' and associations; only a failed call returns False.
    ''' </summary>
    Public Function refreshDesktop() As Boolean
        Try
            SHChangeNotify(&H8000000, 0, 0, 0)
        Catch ex As Exception
            Return False
        End Try
        Return True
    End Function

    ''' <summary>
    ''' Returns a new bitmap with the image's alpha multiplied by imgOpac, so 0.5 halves each
    ''' pixel's opacity; on failure it returns the input image itself, so callers cannot assume a
    ''' copy.
    ''' </summary>
    Public Function SetImgOpacity(ByVal imgPic As System.Drawing.Image, ByVal imgOpac As Single) As System.Drawing.Image
        Try
            Dim bmp As System.Drawing.Bitmap = New System.Drawing.Bitmap(imgPic.Width, imgPic.Height)
            Dim imgGraphics As System.Drawing.Graphics = System.Drawing.Graphics.FromImage(bmp)
            Dim imgColorMatrix As New System.Drawing.Imaging.ColorMatrix()
            Dim imgAttribute As New System.Drawing.Imaging.ImageAttributes()
            ' The ColorMatrix starts as the identity, and Matrix33 scales only the alpha channel.
            imgColorMatrix.Matrix33 = imgOpac
            imgAttribute.SetColorMatrix(imgColorMatrix, System.Drawing.Imaging.ColorMatrixFlag.[Default], System.Drawing.Imaging.ColorAdjustType.Bitmap)
            imgGraphics.DrawImage(imgPic, New System.Drawing.Rectangle(0, 0, bmp.Width, bmp.Height), 0, 0, imgPic.Width, imgPic.Height, System.Drawing.GraphicsUnit.Pixel, imgAttribute)
            imgGraphics.Dispose()
            imgAttribute.Dispose()
            Return bmp
        Catch ex As Exception
            Return imgPic
        End Try
    End Function


End Module
