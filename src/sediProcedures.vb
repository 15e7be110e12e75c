''' <summary>
''' Keeps each hidden disk as a numbered folder under the program's roaming settings directory, with
''' its settings ini beside the folder, and shows or removes it as a drive letter through Windows'
''' subst. secretDisk_initialization must run first, because every other routine builds its paths
''' from SD_Folder, which is empty until then. Opening clears the folder's hidden and system
''' attributes before mapping it. Closing unmaps the letter, hides the folder again and, unless the
''' GetSize setting holds a value, stores the folder's size in the disk's ini.
''' </summary>
Module sediProcedures
    Public SD_Folder As String = ""
    Public SD_ActivePartitionNumber As String = "1"

    ' Disk n is the folder SD_Folder\n, its settings SD_Folder\ntrivio.ini and its picture SD_Folder\n.png
    Public Sub secretDisk_initialization()
        SD_Folder = sysCore.getProgramSettingsDirectoryIn_AppDataRoaming()
    End Sub

    Public Sub secretDisk_makeSureThatCurrentPartitionExists(ByVal partitionNumber As String)
        If (sysCore.checkFolder(SD_Folder & "\" & partitionNumber) = False) Then
            MkDir(SD_Folder & "\" & partitionNumber)
            ' The folder stays hidden and system while closed; secretDisk_openDisk clears both
            ' attributes and secretDisk_closeDisk sets them again.
            SetAttr(SD_Folder & "\" & partitionNumber, vbHidden + vbSystem)
        End If
        ' The ini sits beside the folder, not inside it: disk 2 gives SD_Folder\2trivio.ini. A
        ' missing one is created holding an empty NAME under MAIN.
        If (sysCore.checkFile(SD_Folder & "\" & partitionNumber & "trivio.ini") = False) Then
            sysCore.writeINI("MAIN", "NAME", "", SD_Folder & "\" & partitionNumber & "trivio.ini")
        End If
    End Sub

    Public Sub secretDisk_superWarning()
        ' Once "Shown" is saved, the warning is not shown again.
        If (sysCore.sGet("SuperWarning", "") = "Shown") Then Exit Sub
        MsgBox(getTranslation("168"), vbExclamation, softwareTitle)
        sysCore.sSave("SuperWarning", "Shown", "")
    End Sub

    Public Function secretDisk_openDisk(ByVal diskLetter As String, ByVal partitionNumber As String) As Boolean
        ' The attributes are cleared even if the mapping then fails.
        SetAttr(SD_Folder & "\" & partitionNumber, vbNormal)
        runSubst(diskLetter & ": """ & SD_Folder & "\" & partitionNumber & """")
        ' runSubst swallows subst's errors, so whether the letter's root can be reached is the
        ' only sign of success.
        Return sysCore.checkFolder(diskLetter & ":\")
    End Function

    Public Sub secretDisk_closeDisk(ByVal diskLetter As String, ByVal partitionNumber As String)
        runSubst(diskLetter & ": /D")
        SetAttr(SD_Folder & "\" & partitionNumber, vbHidden + vbSystem)
        ' Any non-empty GetSize value skips walking the folder for its size, and SIZE keeps its
        ' previous value.
        If (sysCore.sGet("GetSize", "") = "") Then
            sysCore.writeINI("MAIN", "SIZE", sysCore.getFolderSize(SD_Folder & "\" & partitionNumber), SD_Folder & "\" & partitionNumber & "trivio.ini")
        End If
    End Sub

    ' Windows' subst shows a folder as a drive letter (subst L: "folder") and removes it again (subst L: /D)
    Private Sub runSubst(ByVal arguments As String)
        Dim substInfo As New ProcessStartInfo("subst", arguments)
        substInfo.WindowStyle = ProcessWindowStyle.Hidden
        Try
            ' A failure to start subst is ignored. WaitForExit makes the mapping change happen
            ' before secretDisk_openDisk checks the letter.
            Process.Start(substInfo).WaitForExit()
        Catch ex As Exception
        End Try
        ' "accelerate" (PRO) leaves out the pause that keeps the processing panel up
        If (sysCore.softwareActivated = True And sysCore.sGet("Acc", "") = "U") Then Exit Sub
        ' 151 passes of 10 ms keep the caller busy for about 1.5 s, and DoEvents keeps the window
        ' painting meanwhile.
        For i As Integer = 0 To 150
            System.Threading.Thread.Sleep(10)
            Application.DoEvents()
        Next
    End Sub
End Module
