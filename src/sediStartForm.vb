''' <summary>
''' Lists the numbered hidden disks kept under sediProcedures.SD_Folder and lets the user unlock one
''' with a password, then mount, unmount, rename, re-letter, decorate or delete it. Each disk N
''' consists of a folder N, an N &amp; "trivio.ini" settings file and an optional N.png picture.
''' getListOfFolders builds the chooser from those files. A double-click stores the chosen number in
''' the shared sediProcedures.SD_ActivePartitionNumber, which every later handler reads. The window
''' swaps panels by hiding one with sysCore.panelHide and showing the next with panelShowHIDDIS,
''' which also resizes the form. Label1 holds the active disk's drive letter, and
''' refreshDiskManagerWindow re-reads the ini file and drive state after each change.
''' </summary>
Public Class sediStartForm

    ''' <summary>
    ''' Places the panel at the top, just right of panelNavigator, and sizes the form so its client
    ''' area holds the navigator plus the panel. The frame is measured from the gap between outer
    ''' and client size. Example: outer width 816 with client width 800 gives borderWidth 8. Outer
    ''' height 639 with client height 600 then gives captionHeight 639 - 600 - 16 = 23. panelName is
    ''' typed Object, so Top, Left, width and height are resolved late at run time.
    ''' </summary>
    Public Sub panelShowHIDDIS(ByVal panelName As Object, ByVal formOnWhichThisPanelLocated As Form)
        ' Suspending layout makes the move and both resizes apply as one layout pass when
        ' ResumeLayout runs.
        formOnWhichThisPanelLocated.SuspendLayout()
        panelName.Top = 0
        panelName.Left = panelNavigator.Width + 1
        Dim borderWidth As Integer = ((formOnWhichThisPanelLocated.Width - formOnWhichThisPanelLocated.ClientSize.Width) / 2)
        Dim captionHeight As Integer = formOnWhichThisPanelLocated.Height - formOnWhichThisPanelLocated.ClientSize.Height - 2 * borderWidth
        formOnWhichThisPanelLocated.Width = panelName.width + borderWidth * 2 + panelNavigator.Width
        formOnWhichThisPanelLocated.Height = panelName.height + captionHeight + borderWidth * 2
        formOnWhichThisPanelLocated.ResumeLayout()
        ' Pumps messages so the newly shown panel paints even when the caller blocks right
        ' afterwards, as Button1_Click and Button2_Click do after showing panelProcessing.
        Application.DoEvents()
    End Sub
    Private Sub sediStartForm_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

    End Sub
    ''' <summary>
    ''' Candidate drive letters C through Z in order; A and B are never offered.
    ''' ListView1_DoubleClick scans this string backwards, and getFreeLetter uses its order as the
    ''' rotation order.
    ''' </summary>
    Dim letters As String = "CDEFGHIJKLMNOPQRSTUVWXYZ"
    ''' <summary>
    ''' Set while code changes checkboxes itself, so that proOptionChecked ignores those
    ''' programmatic CheckedChanged events.
    ''' </summary>
    Dim ignoredCheckChanges As Boolean = False
    ''' <summary>
    ''' If sysInitialization returns True, the form closes without further setup. Otherwise the
    ''' title and captions are filled, every panel is hidden, the disk list is built, old data is
    ''' migrated and the chooser is shown.
    ''' </summary>
    Private Sub sediStartForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If (sysConnect.sysInitialization(Me) = True) Then
            Me.Close()
        Else
            sysConnect.postInitialization(Me)
            Dim architecture As String
            ' The suffix reflects the bitness of this process, not of the operating system.
            If Environment.Is64BitProcess = True Then architecture = "64bit" Else architecture = "32bit"
            Me.Icon = System.Drawing.Icon.ExtractAssociatedIcon(Application.ExecutablePath)
            Me.Text = JupiterSettings.softwareTitle & " " & sysCore.getApplicationVersion(True) & " / " & architecture
            ' All six panels are hidden first, so only the panel shown at the end of Load is
            ' visible.
            sysCore.panelHide(panelAskPassword, Me)
            sysCore.panelHide(panelDiskOperations, Me)
            sysCore.panelHide(panelSetPassword, Me)
            sysCore.panelHide(panelProcessing, Me)
            sysCore.panelHide(panelChoosePartition, Me)
            sysCore.panelHide(panelSettings, Me)
            Me.Label12.Text = JupiterSettings.softwareTitle
            Me.changeLanguageLink.Text = getTranslation("C009")
            Me.Label2.Text = getTranslation("110")
            Me.Label3.Text = getTranslation("125")
            Me.Label4.Text = getTranslation("126")
            Me.Label5.Text = getTranslation("127")
            Me.Label6.Text = getTranslation("128")
            Me.Label7.Text = getTranslation("138")
            Me.Label8.Text = getTranslation("133")
            Me.Button2.Text = getTranslation("156")
            Me.Button7.Text = getTranslation("137")
            Me.Button8.Text = getTranslation("137")
            Me.LinkLabel1.Text = getTranslation("114")
            Me.LinkLabel2.Text = getTranslation("159")
            Me.LinkLabel3.Text = getTranslation("117")
            Me.LinkLabel5.Text = getTranslation("136")
            Me.LinkLabel7.Text = getTranslation("139")
            Me.LinkLabel8.Text = getTranslation("S023")
            Me.Button1.Text = getTranslation("157")
            Me.Button11.Text = getTranslation("143")
            Me.Button9.Text = getTranslation("144")
            Me.Label13.Text = getTranslation("145")
            Me.Label14.Text = getTranslation("146")
            Me.Label9.Text = getTranslation("143")
            Me.CheckBox1.Text = getTranslation("147")
            Me.CheckBox2.Text = getTranslation("162")
            Me.CheckBox3.Text = getTranslation("165")
            Me.CheckBox4.Text = getTranslation("166")
            Me.Label11.Text = getTranslation("148")
            Me.LinkLabel11.Text = getTranslation("149")
            Me.Label10.Text = getTranslation("150")
            Me.LinkLabel10.Text = getTranslation("152")
            Me.LinkLabel9.Text = getTranslation("153")
            Me.Button12.Text = getTranslation("158")
            Me.Button3.Text = getTranslation("160")
            Me.Button4.Text = getTranslation("161")
            ' LinkLabel6 stays blank unless whichUPDATEavailable is 2 or 3.
            Me.LinkLabel6.Text = ""
            If (sysCore.whichUPDATEavailable = 2) Then Me.LinkLabel6.Text = getTranslation("C001")
            If (sysCore.whichUPDATEavailable = 3) Then Me.LinkLabel6.Text = getTranslation("C002")
            ' Runs before the first listing of SD_Folder in this handler.
            sediProcedures.secretDisk_initialization()
            getListOfFolders()
            ' With no disk listed, sediProcedures is asked to ensure partition "1" exists, and the
            ' list is rebuilt.
            If (Me.ListView1.Items.Count = 0) Then
                sediProcedures.secretDisk_makeSureThatCurrentPartitionExists("1")
                getListOfFolders()
            End If
            '' obsolete. migrate data to new program location
            If (sysCore.checkFile(sediProcedures.SD_Folder & "\1\Desktop.ini") = True) Then
                ' Moves the MAIN and EML values out of 1\Desktop.ini into 1trivio.ini, encrypted
                ' with key "1trivio". That is the same number & "trivio" key pattern that
                ' ListView1_DoubleClick and authorization use to decrypt partition 1.
                Dim data As String = sysCore.readINI("SYSTEM", "MAIN", sediProcedures.SD_Folder & "\1\Desktop.ini", "")
                Dim dataEml As String = sysCore.readINI("SYSTEM", "EML", sediProcedures.SD_Folder & "\1\Desktop.ini", "")
                ' Migration runs when either value is non-empty. When both are empty, Desktop.ini
                ' is left in place.
                If (Len(data) > 0 Or Len(dataEml) > 0) Then
                    Try
                        sysCore.writeINI("SYSTEM", "MAIN", sysCore.encrypt(data, "1trivio"), sediProcedures.SD_Folder & "\1trivio.ini")
                        sysCore.writeINI("SYSTEM", "EML", sysCore.encrypt(dataEml, "1trivio"), sediProcedures.SD_Folder & "\1trivio.ini")
                        ' The old values are blanked before the file is deleted, so they are gone
                        ' even if the deletion fails. Any exception in this block is swallowed, so
                        ' start-up continues.
                        sysCore.writeINI("SYSTEM", "MAIN", "", sediProcedures.SD_Folder & "\1\Desktop.ini")
                        sysCore.writeINI("SYSTEM", "EML", "", sediProcedures.SD_Folder & "\1\Desktop.ini")
                        ' SetAttr replaces all attributes with Archive alone, which drops
                        ' ReadOnly, Hidden and System before the deletion.
                        SetAttr(sediProcedures.SD_Folder & "\1\Desktop.ini", vbArchive)
                        sysCore.killFileIfExists(sediProcedures.SD_Folder & "\1\Desktop.ini")
                    Catch ex As Exception

                    End Try
                End If
            End If
            ' The chooser is the first panel the user sees after a successful load.
            panelShowHIDDIS(panelChoosePartition, Me)

            sysConnect.pulse_CheckOrInvite_PurchasePRO()
        End If
    End Sub
    ''' <summary>
    ''' The partition number is read from the item's ToolTipText, where getListOfFolders stored it.
    ''' A selected item must exist when the double-click fires. Both the ini file and the folder
    ''' must be present, or the disk is refused with error 0577.
    ''' </summary>
    Private Sub ListView1_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListView1.DoubleClick
        sediProcedures.SD_ActivePartitionNumber = Me.ListView1.SelectedItems(0).ToolTipText
        If (sysCore.checkFile(SD_Folder & "\" & sediProcedures.SD_ActivePartitionNumber & "trivio.ini") = False Or sysCore.checkFolder(SD_Folder & "\" & sediProcedures.SD_ActivePartitionNumber) = False) Then
            MsgBox("ERROR #0577. Missing parts of hidden disk.", vbExclamation, softwareTitle)
        Else
            sysCore.panelHide(panelChoosePartition, Me)
            Me.TextBox1.Text = ""
            Me.Label1.Text = ""
            ' The saved letter wins. Without one, the highest letter whose root does not exist is
            ' taken, and "X" is the last resort.
            Dim lastUsedDiskLetter As String = sysCore.readINI("MAIN", "LAST-USED-LETTER", sediProcedures.SD_Folder & "\" & sediProcedures.SD_ActivePartitionNumber & "trivio.ini", "")
            If (Len(lastUsedDiskLetter) > 0) Then Me.Label1.Text = lastUsedDiskLetter
            If (Len(Me.Label1.Text) = 0) Then
                ' Scans from Z down to C. Example: if Z:\ exists and Y:\ does not, Label1 becomes
                ' "Y".
                For i As Integer = Len(letters) To 1 Step -1
                    Dim singleLetter As String = Mid(letters, i, 1)
                    If (sysCore.checkFolder(singleLetter & ":\") = False) Then
                        Me.Label1.Text = singleLetter
                        Exit For
                    End If
                Next
            End If
            ' Reached only when every root from C:\ to Z:\ exists.
            If (Len(Me.Label1.Text) = 0) Then Me.Label1.Text = "X"
            refreshDiskManagerWindow()
            ' The key is the partition number followed by "trivio", for example "3trivio" for disk
            ' 3. It must match the key used when Button3_Click and LinkLabel7_LinkClicked write
            ' MAIN.
            Dim savedSystemPassword As String = sysCore.decrypt(sysCore.readINI("SYSTEM", "MAIN", sediProcedures.SD_Folder & "\" & sediProcedures.SD_ActivePartitionNumber & "trivio.ini", ""), sediProcedures.SD_ActivePartitionNumber & "trivio")
            ' A non-empty stored password routes to the password panel. An empty one opens the
            ' operations panel directly.
            If (Len(savedSystemPassword) > 0) Then
                panelShowHIDDIS(panelAskPassword, Me)
                Me.Show()
                ' Focus puts the caret in the password box, so Enter reaches TextBox1_KeyDown and
                ' authorization.
                Me.TextBox1.Focus()
            Else
                panelShowHIDDIS(panelDiskOperations, Me)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Starts a second instance of this executable with argument "protocol1"; this window stays
    ''' open.
    ''' </summary>
    Private Sub LinkLabel6_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel6.LinkClicked
        System.Diagnostics.Process.Start(Application.ExecutablePath, "protocol1")
    End Sub

    Private Sub LinkLabel8_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel8.LinkClicked
        System.Diagnostics.Process.Start(Application.ExecutablePath, "protocol13")
    End Sub

    ''' <summary>
    ''' Starts a new instance with "protocol10". End then stops this process at once, without
    ''' raising the form's closing events.
    ''' </summary>
    Private Sub changeLanguageLink_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles changeLanguageLink.LinkClicked
        System.Diagnostics.Process.Start(Application.ExecutablePath, "protocol10")
        End
    End Sub

    ''' <summary>
    ''' Without activation, a "protocol8" instance is started on every click. Adding then continues
    ''' only while the list has 0 or 1 entries. Otherwise the first slot from 1 to 50 with neither a
    ''' folder nor an ini file is used. Example: with slots 1 and 3 taken, slot 2 is created.
    ''' </summary>
    Private Sub Button9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button9.Click
        If (sysCore.softwareActivated = False) Then
            System.Diagnostics.Process.Start(Application.ExecutablePath, "protocol8")
            If (Me.ListView1.Items.Count > 1) Then Exit Sub
        End If
        ' A slot counts as taken if either its folder or its ini file exists, so a stray ini file
        ' alone blocks that number.
        For i As Integer = 1 To 50
            If (sysCore.checkFolder(sediProcedures.SD_Folder & "\" & i) = False And sysCore.checkFile(sediProcedures.SD_Folder & "\" & i & "trivio.ini") = False) Then
                sediProcedures.secretDisk_makeSureThatCurrentPartitionExists(i.ToString)
                getListOfFolders()
                Exit Sub
            End If
        Next
        MsgBox("All slots are taken. Reached maximum capacity.", vbExclamation, softwareTitle)
    End Sub

    Private Sub LinkLabel5_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel5.LinkClicked
        MsgBox(getTranslation("134"), vbInformation, softwareTitle)
    End Sub

    ''' <summary>
    ''' Rebuilds the list and image list from scratch. Every "*trivio.ini" file whose matching
    ''' folder exists becomes one item, so an ini file without a folder is skipped.
    ''' </summary>
    Private Sub getListOfFolders()
        Me.ListView1.Items.Clear()
        Me.ImageList1.Images.Clear()
        ' The "default" image is re-added after Clear, so items without a picture still have an
        ' image key.
        Me.ImageList1.Images.Add("default", My.Resources.disk)
        Dim diskImage As Image
        Dim di As New IO.DirectoryInfo(sediProcedures.SD_Folder)
        Dim diar1 As IO.FileInfo() = di.GetFiles("*trivio.ini")
        Dim dra As IO.FileInfo
        For Each dra In diar1
            ' The partition number is the text before the first "t". Example: "12trivio.ini" gives
            ' "12".
            Dim getNumber As String() = dra.Name.Split("t"c)
            If (sysCore.checkFolder(sediProcedures.SD_Folder & "\" & getNumber(0)) = True) Then
                Dim imageKey As String = "default"
                If (sysCore.checkFile(sediProcedures.SD_Folder & "\" & getNumber(0) & ".png") = True) Then
                    ' The picture goes through a FileStream that is closed right away, rather than
                    ' Image.FromFile, which keeps the file locked. LinkLabel10 later overwrites
                    ' this .png and killThePartition deletes it.
                    Dim strm As New IO.FileStream(sediProcedures.SD_Folder & "\" & getNumber(0) & ".png", IO.FileMode.Open, IO.FileAccess.Read)
                    diskImage = Image.FromStream(strm)
                    strm.Close()
                    Me.ImageList1.Images.Add(getNumber(0).ToString, diskImage)
                    imageKey = getNumber(0).ToString
                End If
                Dim name1 As String = sysCore.readINI("MAIN", "NAME", sediProcedures.SD_Folder & "\" & getNumber(0) & "trivio.ini", "")
                ' A disk with no saved NAME is shown under translation "151".
                If (Len(name1) = 0) Then name1 = getTranslation("151")
                Dim lastUsedLetter As String = sysCore.readINI("MAIN", "LAST-USED-LETTER", sediProcedures.SD_Folder & "\" & dra.Name, "")
                If (Len(lastUsedLetter) = 0) Then
                    ' A disk without a saved letter gets one and keeps it in its ini file. The
                    ' call asks for the free letter after "W", so usually "X". If "W" is not free,
                    ' IndexOf gives -1, position becomes 0, and the first free letter, such as
                    ' "D", is returned.
                    Dim emergencyLetter As String = getFreeLetter("W", True, getNumber(0))
                    sysCore.writeINI("MAIN", "LAST-USED-LETTER", emergencyLetter, sediProcedures.SD_Folder & "\" & dra.Name)
                    lastUsedLetter = emergencyLetter
                End If
                ' The item text is the letter, a colon and the name. Example: "X: Photos".
                Me.ListView1.Items.Add(lastUsedLetter & ": " & name1, imageKey)
                Me.ListView1.Items(Me.ListView1.Items.Count - 1).ToolTipText = getNumber(0)
            End If
        Next
    End Sub
    ''' <summary>
    ''' Reloads the operations panel for the active disk. Setting TextBox5.Text raises TextChanged,
    ''' which writes the same NAME back to the ini file.
    ''' </summary>
    Private Sub refreshDiskManagerWindow()
        Me.TextBox5.Text = sysCore.readINI("MAIN", "NAME", sediProcedures.SD_Folder & "\" & sediProcedures.SD_ActivePartitionNumber & "trivio.ini", "")
        Me.LinkLabel12.Text = sysCore.readINI("MAIN", "SIZE", sediProcedures.SD_Folder & "\" & sediProcedures.SD_ActivePartitionNumber & "trivio.ini", "")
        If (Len(Me.LinkLabel12.Text) > 0) Then
            ' ImageKey keeps the raw SIZE value, so LinkLabel12_LinkClicked can show the exact
            ' byte count. The label shows whole megabytes of 1000 × 1000 bytes. Example:
            ' "2500000000" shows "2500 Mb". A non-numeric value is shown unchanged.
            Me.LinkLabel12.ImageKey = Me.LinkLabel12.Text
            If (IsNumeric(Me.LinkLabel12.Text) = True) Then Me.LinkLabel12.Text = Int(CDbl(Me.LinkLabel12.Text) / 1000 / 1000) & " Mb"
        End If
        ' Mount state is judged only by whether the root of Label1's letter exists. When it does
        ' not, letter changes (Button5, Button6) and opening (Button1) are enabled. When it does,
        ' only Button2 and the LinkLabel4 text are active.
        If (sysCore.checkFolder(Me.Label1.Text & ":\") = False) Then
            Me.Button5.Enabled = True
            Me.Button6.Enabled = True
            Me.LinkLabel4.Text = ""
            Me.Button2.Enabled = False
            Me.Button1.Enabled = True
        Else
            Me.Button5.Enabled = False
            Me.Button6.Enabled = False
            Me.LinkLabel4.Text = getTranslation("154")
            Me.Button2.Enabled = True
            Me.Button1.Enabled = False
        End If
        ' The .png is loaded through a stream that is closed at once, matching getListOfFolders.
        ' Without a file, the built-in disk picture is shown.
        If (sysCore.checkFile(sediProcedures.SD_Folder & "\" & sediProcedures.SD_ActivePartitionNumber & ".png") = True) Then
            Dim diskImage As Image
            Dim strm As New IO.FileStream(sediProcedures.SD_Folder & "\" & sediProcedures.SD_ActivePartitionNumber & ".png", IO.FileMode.Open, IO.FileAccess.Read)
            diskImage = Image.FromStream(strm)
            strm.Close()
            Me.PictureBox1.Image = diskImage
        Else
            Me.PictureBox1.Image = My.Resources.disk
        End If
    End Sub

    ''' <summary>
    ''' Starts from every letter in "letters". Removes each letter whose root exists, then the
    ''' LAST-USED-LETTER of every other disk, so two disks never get the same letter. Then steps one
    ''' place right or left from the given letter, wrapping at both ends. The excepted disk keeps
    ''' its own letter in the list, so that letter can serve as the starting point.
    ''' </summary>
    Private Function getFreeLetter(ByVal letter As String, ByVal moveRight As Boolean, ByVal exceptThisPartitionNumber As String) As String
        Dim freeLetters As String = letters
        For i As Integer = 1 To Len(letters)
            Dim singleLetter As String = Mid(letters, i, 1)
            If (sysCore.checkFolder(singleLetter & ":\") = True) Then
                freeLetters = freeLetters.Replace(singleLetter, "")
            End If
        Next
        Dim di As New IO.DirectoryInfo(sediProcedures.SD_Folder)
        Dim diar1 As IO.FileInfo() = di.GetFiles("*trivio.ini")
        Dim dra As IO.FileInfo
        For Each dra In diar1
            Dim getNumber As String() = dra.Name.Split("t"c)
            ' Partition numbers are compared as text, using the prefix before the first "t".
            If (Not getNumber(0) = exceptThisPartitionNumber) Then
                Dim ltr As String = sysCore.readINI("MAIN", "LAST-USED-LETTER", sediProcedures.SD_Folder & "\" & dra.Name, "")
                If (Len(ltr) > 0) Then freeLetters = freeLetters.Replace(ltr, "")
            End If
        Next
        ' IndexOf is zero-based, so adding 1 gives the position that Mid uses. Example:
        ' freeLetters "DEXYZ" with letter "Z" gives position 5. Moving right wraps to "D"; from
        ' "D" at position 1, moving left wraps to "Z".
        Dim position As Integer = freeLetters.IndexOf(letter) + 1
        If (moveRight = True) Then
            If (position = Len(freeLetters)) Then Return Mid(freeLetters, 1, 1) Else Return Mid(freeLetters, position + 1, 1)
        Else
            If (position = 1) Then Return Mid(freeLetters, Len(freeLetters), 1) Else Return Mid(freeLetters, position - 1, 1)
        End If
    End Function

    ''' <summary>
    ''' With showWarnings, three Yes/No dialogs must all be answered Yes, and any No returns before
    ''' anything is deleted. Without warnings, nothing is asked and a failed folder deletion passes
    ''' silently; authorization uses that silent mode after ten wrong passwords.
    ''' </summary>
    Private Sub killThePartition(ByVal partitionNumber As String, ByVal showWarnings As Boolean)
        If (showWarnings = True) Then
            Dim waitYouSure As MsgBoxResult
            waitYouSure = MsgBox(sysCore.getTranslation("121"), vbYesNo + vbInformation, softwareTitle)
            If (waitYouSure = MsgBoxResult.No) Then
                Exit Sub
            End If
            waitYouSure = MsgBox(sysCore.getTranslation("122"), vbExclamation + vbYesNo, softwareTitle)
            If (waitYouSure = MsgBoxResult.No) Then
                Exit Sub
            End If
            waitYouSure = MsgBox(sysCore.getTranslation("123"), vbCritical + vbYesNo, softwareTitle)
            If (waitYouSure = MsgBoxResult.No) Then
                Exit Sub
            End If
        End If
        Try
            ' vbNormal clears the Hidden and System attributes that Button3_Click and LinkLabel1
            ' put on the ini file. Both files share one Try, so a failure on the ini file skips
            ' the .png. The folder is still attempted in its own Try.
            SetAttr(sediProcedures.SD_Folder & "\" & partitionNumber & "trivio.ini", vbNormal)
            sysCore.killFileIfExists(sediProcedures.SD_Folder & "\" & partitionNumber & "trivio.ini")
            SetAttr(sediProcedures.SD_Folder & "\" & partitionNumber & ".png", vbNormal)
            sysCore.killFileIfExists(sediProcedures.SD_Folder & "\" & partitionNumber & ".png")
        Catch ex As Exception
        End Try
        Try
            ' The True argument deletes the folder with all its contents.
            System.IO.Directory.Delete(sediProcedures.SD_Folder & "\" & partitionNumber, True)
        Catch ex As Exception
            If (showWarnings = True) Then MsgBox(getTranslation("124"), vbCritical, softwareTitle)
        End Try
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        If (Len(TextBox2.Text) < 4) Then
            MsgBox(getTranslation("119"), vbExclamation, softwareTitle)
            Exit Sub
        End If
        If (Not TextBox2.Text = TextBox3.Text) Then
            MsgBox(getTranslation("120"), vbExclamation, softwareTitle)
            Exit Sub
        End If
        If (Len(TextBox4.Text) < 4) Then
            MsgBox(getTranslation("142"), vbExclamation, softwareTitle)
            Exit Sub
        End If
        If (TextBox4.Text.IndexOf("@") = -1) Then
            MsgBox(getTranslation("142"), vbExclamation, softwareTitle)
            Exit Sub
        End If
        If (TextBox4.Text.IndexOf(".") = -1) Then
            MsgBox(getTranslation("142"), vbExclamation, softwareTitle)
            Exit Sub
        End If
        ' Only the exact text "Yes" is treated as enabled when authorization reads DELALL and
        ' RESTART; unchecking writes an empty value.
        If (CheckBox3.Checked = True) Then
            sysCore.writeINI("SYSTEM", "DELALL", "Yes", sediProcedures.SD_Folder & "\" & sediProcedures.SD_ActivePartitionNumber & "trivio.ini")
        Else
            sysCore.writeINI("SYSTEM", "DELALL", "", sediProcedures.SD_Folder & "\" & sediProcedures.SD_ActivePartitionNumber & "trivio.ini")

        End If
        If (CheckBox4.Checked = True) Then
            sysCore.writeINI("SYSTEM", "RESTART", "Yes", sediProcedures.SD_Folder & "\" & sediProcedures.SD_ActivePartitionNumber & "trivio.ini")
        Else
            sysCore.writeINI("SYSTEM", "RESTART", "", sediProcedures.SD_Folder & "\" & sediProcedures.SD_ActivePartitionNumber & "trivio.ini")
        End If
        ' IA counts failed password attempts. Setting a new password restarts the count at zero.
        sysCore.writeINI("SYSTEM", "IA", "0", sediProcedures.SD_Folder & "\" & sediProcedures.SD_ActivePartitionNumber & "trivio.ini")
        ' Password and lower-cased e-mail are encrypted with the partition number followed by
        ' "trivio", which decrypting code elsewhere on this form must reuse.
        sysCore.writeINI("SYSTEM", "MAIN", sysCore.encrypt(TextBox2.Text, sediProcedures.SD_ActivePartitionNumber & "trivio"), sediProcedures.SD_Folder & "\" & sediProcedures.SD_ActivePartitionNumber & "trivio.ini")
        sysCore.writeINI("SYSTEM", "EML", sysCore.encrypt(LCase(TextBox4.Text), sediProcedures.SD_ActivePartitionNumber & "trivio"), sediProcedures.SD_Folder & "\" & sediProcedures.SD_ActivePartitionNumber & "trivio.ini")
        ' The attribute set replaces any earlier attributes with Hidden and System.
        SetAttr(sediProcedures.SD_Folder & "\" & sediProcedures.SD_ActivePartitionNumber & "trivio.ini", vbHidden + vbSystem)
        refreshDiskManagerWindow()
        sysCore.panelHide(panelSetPassword, Me)
        panelShowHIDDIS(panelDiskOperations, Me)
    End Sub

    ''' <summary>
    ''' Cancels the password change and returns to the operations panel without writing anything.
    ''' </summary>
    Private Sub Button8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button8.Click
        sysCore.panelHide(panelSetPassword, Me)
        panelShowHIDDIS(panelDiskOperations, Me)
    End Sub
    ''' <summary>
    ''' Leaves the password prompt and returns to the chooser.
    ''' </summary>
    Private Sub Button7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button7.Click
        sysCore.panelHide(panelAskPassword, Me)
        panelShowHIDDIS(panelChoosePartition, Me)
    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        authorization()
    End Sub

    ''' <summary>
    ''' With no stored password, the counter is reset and the operations panel opens. A wrong entry
    ''' increments IA, reports the new count, may delete or restart, and then ends the process. A
    ''' correct entry warns if earlier failures were recorded, resets IA and opens the operations
    ''' panel.
    ''' </summary>
    Private Sub authorization()
        Dim savedSystemPassword As String = sysCore.decrypt(sysCore.readINI("SYSTEM", "MAIN", sediProcedures.SD_Folder & "\" & sediProcedures.SD_ActivePartitionNumber & "trivio.ini", ""), sediProcedures.SD_ActivePartitionNumber & "trivio")
        If (Len(savedSystemPassword) = 0) Then
            sysCore.writeINI("SYSTEM", "IA", "0", sediProcedures.SD_Folder & "\" & sediProcedures.SD_ActivePartitionNumber & "trivio.ini")
            panelShowHIDDIS(panelDiskOperations, Me)
        Else
            ' A missing IA key reads as "0".
            Dim intentosAutentificacion As String = sysCore.readINI("SYSTEM", "IA", sediProcedures.SD_Folder & "\" & sediProcedures.SD_ActivePartitionNumber & "trivio.ini", "0")
            If (Not savedSystemPassword = Me.TextBox1.Text) Then
                ' Example: a stored IA of "9" becomes 10. That reaches the deletion check below,
                ' which removes the disk silently only if DELALL is "Yes".
                Dim newIA As Integer = Int(CDbl(intentosAutentificacion) + 1)
                sysCore.writeINI("SYSTEM", "IA", CStr(newIA), sediProcedures.SD_Folder & "\" & sediProcedures.SD_ActivePartitionNumber & "trivio.ini")
                MsgBox(sysCore.getTranslation("118") & vbCrLf & vbCrLf & sysCore.getTranslation("164") & " " & newIA, vbCritical, softwareTitle)
                '' delete files on wrong pass (10 atempts)
                If (newIA >= 10) Then
                    ' The RESTART check that follows runs on every wrong password, not only from
                    ' the tenth, and the process ends either way.
                    If (sysCore.readINI("SYSTEM", "DELALL", sediProcedures.SD_Folder & "\" & sediProcedures.SD_ActivePartitionNumber & "trivio.ini", "") = "Yes") Then
                        killThePartition(sediProcedures.SD_ActivePartitionNumber, False)
                        MsgBox("Partition has been deleted", vbCritical, softwareTitle)
                    End If
                End If
                '' restart pc on wrong password
                If (sysCore.readINI("SYSTEM", "RESTART", sediProcedures.SD_Folder & "\" & sediProcedures.SD_ActivePartitionNumber & "trivio.ini", "") = "Yes") Then System.Diagnostics.Process.Start("ShutDown", "/r /t 00")
                End
            Else
                ' A counter other than "0" means earlier failed attempts. Translation "167" is
                ' shown before the counter is cleared.
                If (intentosAutentificacion <> "0") Then MsgBox(getTranslation("167"), vbExclamation, softwareTitle)
                sysCore.writeINI("SYSTEM", "IA", "0", sediProcedures.SD_Folder & "\" & sediProcedures.SD_ActivePartitionNumber & "trivio.ini")
                sysCore.panelHide(panelAskPassword, Me)
                panelShowHIDDIS(panelDiskOperations, Me)

            End If
        End If
    End Sub
    ''' <summary>
    ''' The process ends after the call whether the user confirmed the deletion or answered No.
    ''' </summary>
    Private Sub LinkLabel3_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel3.LinkClicked
        killThePartition(sediProcedures.SD_ActivePartitionNumber, True)
        End
    End Sub

    ''' <summary>
    ''' Needs a stored e-mail; otherwise translation "140" is shown. A new seven-digit password is
    ''' drawn, the processing panel waits about ten seconds, and then the server is asked to send
    ''' it. The new password is stored only when the reply contains "[OK]".
    ''' </summary>
    Private Sub LinkLabel7_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel7.LinkClicked
        Dim emailDelDUENO As String = sysCore.decrypt(sysCore.readINI("SYSTEM", "EML", sediProcedures.SD_Folder & "\" & sediProcedures.SD_ActivePartitionNumber & "trivio.ini", ""), sediProcedures.SD_ActivePartitionNumber & "trivio")
        If (Len(emailDelDUENO) = 0) Then
            MsgBox(getTranslation("140"), vbExclamation, softwareTitle)
            Exit Sub
        End If
        Dim rng As New System.Security.Cryptography.RNGCryptoServiceProvider
        ' Bounds 0 to 3 give the four bytes that BitConverter.ToUInt32 reads.
        Dim rndBytes(3) As Byte
        rng.GetBytes(rndBytes)
        ' The result lies between 1000000 and 9999998, so it is always seven digits. Example: a
        ' random value of 20000000 mod 8999999 is 2000002, giving "3000002".
        Dim npass As String = CStr(1000000 + (BitConverter.ToUInt32(rndBytes, 0) Mod 8999999UI))

        sysCore.panelHide(panelAskPassword, Me)
        panelShowHIDDIS(panelProcessing, Me)
        ' 1001 sleeps of 10 ms come to about ten seconds. DoEvents keeps the window painting and
        ' responsive meanwhile.
        For i As Integer = 0 To 1000
            System.Threading.Thread.Sleep(10)
            Application.DoEvents()
        Next
        Dim recoveryAnswer As String = ""
        Try
            Dim myWebClient As New System.Net.WebClient
            ' EscapeDataString keeps characters such as "+" or "&" in the address from breaking
            ' the query string.
            recoveryAnswer = myWebClient.DownloadString(sysConnect.serverURL() & "/core-public/scripts4apps/hiddis-pass-recovery.pl?email=" & Uri.EscapeDataString(emailDelDUENO) & "&np=" & npass)
        Catch ex As Exception
            MsgBox(ex.Message, vbExclamation, softwareTitle)
        End Try
        sysCore.panelHide(panelProcessing, Me)
        panelShowHIDDIS(panelAskPassword, Me)
        ' When the download throws, recoveryAnswer stays "", so an empty box follows the exception
        ' message and MAIN is left unchanged.
        If (recoveryAnswer.IndexOf("[OK]") > -1) Then
            sysCore.writeINI("SYSTEM", "MAIN", sysCore.encrypt(npass, sediProcedures.SD_ActivePartitionNumber & "trivio"), sediProcedures.SD_Folder & "\" & sediProcedures.SD_ActivePartitionNumber & "trivio.ini")
            MsgBox(sysCore.getTranslation("141"), vbInformation, softwareTitle)
        Else
            MsgBox(recoveryAnswer, vbExclamation, softwareTitle)
        End If
    End Sub

    ''' <summary>
    ''' Enter in the password box does the same as Button4.
    ''' </summary>
    Private Sub TextBox1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox1.KeyDown
        If e.KeyCode.Equals(System.Windows.Forms.Keys.Enter) Then
            authorization()
        End If
    End Sub

    ''' <summary>
    ''' Shows the processing panel, shows the warning, and mounts the active disk on Label1's
    ''' letter. refreshDiskManagerWindow then flips the buttons once that root exists.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        sysCore.panelHide(panelDiskOperations, Me)
        panelShowHIDDIS(panelProcessing, Me)
        sediProcedures.secretDisk_superWarning()

        sediProcedures.secretDisk_openDisk(Me.Label1.Text, sediProcedures.SD_ActivePartitionNumber)
        refreshDiskManagerWindow()
        sysCore.panelHide(panelProcessing, Me)
        panelShowHIDDIS(panelDiskOperations, Me)
    End Sub

    ''' <summary>
    ''' Unmounts the disk from Label1's letter behind the processing panel, then refreshes the
    ''' button states.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        sysCore.panelHide(panelDiskOperations, Me)
        panelShowHIDDIS(panelProcessing, Me)

        sediProcedures.secretDisk_closeDisk(Me.Label1.Text, sediProcedures.SD_ActivePartitionNumber)

        refreshDiskManagerWindow()
        sysCore.panelHide(panelProcessing, Me)
        panelShowHIDDIS(panelDiskOperations, Me)
    End Sub

    ''' <summary>
    ''' Starting a drive root such as "X:\" opens it with the shell's default handler. Any failure
    ''' is shown as a message.
    ''' </summary>
    Private Sub LinkLabel4_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel4.LinkClicked
        Try
            System.Diagnostics.Process.Start(Me.Label1.Text & ":\")
        Catch ex As Exception
            MsgBox(ex.Message, vbExclamation, softwareTitle)
        End Try
    End Sub

    ''' <summary>
    ''' After confirmation, blanks the stored password and e-mail. The next double-click then opens
    ''' the disk without a prompt, and recovery reports that no e-mail exists. The Hidden and System
    ''' attributes are set again after the writes.
    ''' </summary>
    Private Sub LinkLabel1_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        Dim comp As MsgBoxResult
        comp = MsgBox(getTranslation("129"), vbYesNo + vbInformation, softwareTitle)
        If (comp = MsgBoxResult.No) Then
            Exit Sub
        Else
            sysCore.writeINI("SYSTEM", "MAIN", "", sediProcedures.SD_Folder & "\" & sediProcedures.SD_ActivePartitionNumber & "trivio.ini")
            sysCore.writeINI("SYSTEM", "EML", "", sediProcedures.SD_Folder & "\" & sediProcedures.SD_ActivePartitionNumber & "trivio.ini")
            SetAttr(sediProcedures.SD_Folder & "\" & sediProcedures.SD_ActivePartitionNumber & "trivio.ini", vbHidden + vbSystem)
            MsgBox(getTranslation("130"), vbInformation, softwareTitle)
            refreshDiskManagerWindow()
        End If
    End Sub

    ''' <summary>
    ''' Password fields start empty so Button3_Click's checks need a fresh entry. The e-mail field
    ''' is prefilled from the decrypted stored address.
    ''' </summary>
    Private Sub LinkLabel2_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel2.LinkClicked
        Me.TextBox2.Text = ""
        Me.TextBox3.Text = ""
        Me.TextBox4.Text = sysCore.decrypt(sysCore.readINI("SYSTEM", "EML", sediProcedures.SD_Folder & "\" & sediProcedures.SD_ActivePartitionNumber & "trivio.ini", ""), sediProcedures.SD_ActivePartitionNumber & "trivio")
        sysCore.panelHide(panelDiskOperations, Me)
        panelShowHIDDIS(panelSetPassword, Me)
    End Sub

    ''' <summary>
    ''' Moves the letter one free position left and saves it. The root is checked again before the
    ''' new letter is accepted. refreshDiskManagerWindow enables this button only while the disk is
    ''' not mounted.
    ''' </summary>
    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click
        Dim freeLetter As String = getFreeLetter(Me.Label1.Text, False, sediProcedures.SD_ActivePartitionNumber)
        If (sysCore.checkFolder(freeLetter & ":\") = False) Then
            Me.Label1.Text = freeLetter
            sysCore.writeINI("MAIN", "LAST-USED-LETTER", freeLetter, sediProcedures.SD_Folder & "\" & sediProcedures.SD_ActivePartitionNumber & "trivio.ini")

        End If
        refreshDiskManagerWindow()
    End Sub

    ''' <summary>
    ''' Same as Button6_Click, but moves one free position to the right.
    ''' </summary>
    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        Dim freeLetter As String = getFreeLetter(Me.Label1.Text, True, sediProcedures.SD_ActivePartitionNumber)
        If (sysCore.checkFolder(freeLetter & ":\") = False) Then
            Me.Label1.Text = freeLetter
            sysCore.writeINI("MAIN", "LAST-USED-LETTER", freeLetter, sediProcedures.SD_Folder & "\" & sediProcedures.SD_ActivePartitionNumber & "trivio.ini")
        End If
        refreshDiskManagerWindow()
    End Sub

    ''' <summary>
    ''' Same as Button5_Click, but refuses with translation "155" while the disk is mounted, because
    ''' this link is not disabled by refreshDiskManagerWindow.
    ''' </summary>
    Private Sub LinkLabel11_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel11.LinkClicked
        If (sysCore.checkFolder(Me.Label1.Text & ":\") = True) Then
            MsgBox(getTranslation("155"), vbExclamation, softwareTitle)
            Exit Sub
        End If
        Dim freeLetter As String = getFreeLetter(Me.Label1.Text, True, sediProcedures.SD_ActivePartitionNumber)
        If (sysCore.checkFolder(freeLetter & ":\") = False) Then
            Me.Label1.Text = freeLetter
            sysCore.writeINI("MAIN", "LAST-USED-LETTER", freeLetter, sediProcedures.SD_Folder & "\" & sediProcedures.SD_ActivePartitionNumber & "trivio.ini")
        End If
        refreshDiskManagerWindow()
    End Sub

    ''' <summary>
    ''' Rebuilds the list before returning, so name and letter changes made in the operations panel
    ''' show in the chooser.
    ''' </summary>
    Private Sub Button10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button10.Click
        getListOfFolders()
        sysCore.panelHide(panelDiskOperations, Me)
        panelShowHIDDIS(panelChoosePartition, Me)
    End Sub

    ''' <summary>
    ''' Writes NAME on every keystroke, so no separate save step exists. An empty name is stored
    ''' empty, and the chooser then shows translation "151".
    ''' </summary>
    Private Sub TextBox5_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox5.TextChanged
        sysCore.writeINI("MAIN", "NAME", Me.TextBox5.Text, sediProcedures.SD_Folder & "\" & sediProcedures.SD_ActivePartitionNumber & "trivio.ini")
    End Sub

    ''' <summary>
    ''' Refused with translation "155" while mounted. The list is rebuilt and the chooser shown even
    ''' when the user answers No in killThePartition.
    ''' </summary>
    Private Sub LinkLabel9_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel9.LinkClicked
        If (sysCore.checkFolder(Me.Label1.Text & ":\") = True) Then
            MsgBox(getTranslation("155"), vbExclamation, softwareTitle)
            Exit Sub
        End If
        killThePartition(sediProcedures.SD_ActivePartitionNumber, True)
        getListOfFolders()
        sysCore.panelHide(panelDiskOperations, Me)
        panelShowHIDDIS(panelChoosePartition, Me)
    End Sub

    ''' <summary>
    ''' Browses from the DiskImages folder beside the executable if it exists, else from the shared
    ''' desktop. A chosen file is copied to N.png and test-loaded. A file that fails to load as an
    ''' image is deleted again and the default picture returns. Cancelling also deletes any custom
    ''' picture, so Cancel acts as "remove picture".
    ''' </summary>
    Private Sub LinkLabel10_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel10.LinkClicked
        If (sysCore.checkFolder(Application.StartupPath & "\DiskImages") = True) Then
            Me.OpenFileDialog1.InitialDirectory = Application.StartupPath & "\DiskImages"
        Else
            Me.OpenFileDialog1.InitialDirectory = Environment.GetFolderPath(Environment.SpecialFolder.CommonDesktopDirectory)
        End If
        If (Me.OpenFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK) Then
            FileCopy(Me.OpenFileDialog1.FileName, sediProcedures.SD_Folder & "\" & sediProcedures.SD_ActivePartitionNumber & ".png")
            Dim strm As New IO.FileStream(sediProcedures.SD_Folder & "\" & sediProcedures.SD_ActivePartitionNumber & ".png", IO.FileMode.Open, IO.FileAccess.Read)
            Try
                Dim diskImage As Image = Image.FromStream(strm)
                strm.Close()
                Me.PictureBox1.Image = diskImage
            Catch ex As Exception
                strm.Close()
                MsgBox(ex.Message, vbExclamation, softwareTitle)
                Me.PictureBox1.Image = My.Resources.disk
                sysCore.killFileIfExists(sediProcedures.SD_Folder & "\" & sediProcedures.SD_ActivePartitionNumber & ".png")
            End Try
        Else
            Me.PictureBox1.Image = My.Resources.disk
            sysCore.killFileIfExists(sediProcedures.SD_Folder & "\" & sediProcedures.SD_ActivePartitionNumber & ".png")
        End If
    End Sub

    ''' <summary>
    ''' Checkboxes are loaded before the settings panel is shown.
    ''' </summary>
    Private Sub Button11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button11.Click
        sysCore.panelHide(panelChoosePartition, Me)
        loadSettingsNow()
        panelShowHIDDIS(panelSettings, Me)
    End Sub

    ''' <summary>
    ''' Settings are saved only when leaving through this button.
    ''' </summary>
    Private Sub Button12_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button12.Click
        sysCore.panelHide(panelSettings, Me)
        saveSettingsNow()
        panelShowHIDDIS(panelChoosePartition, Me)
    End Sub

#Region "settings"
    ''' <summary>
    ''' Does nothing once the software is activated, or while ignoredCheckChanges is set. Otherwise
    ''' it unchecks the box and starts a "protocol8" instance. Unchecking raises CheckedChanged
    ''' again, and the flag makes that nested call return at once.
    ''' </summary>
    Private Sub proOptionChecked(ByVal proCheckbox As CheckBox)
        If (sysCore.softwareActivated = True) Then
            Exit Sub
        End If
        If (ignoredCheckChanges = True) Then Exit Sub
        ignoredCheckChanges = True
        proCheckbox.Checked = False
        ignoredCheckChanges = False
        System.Diagnostics.Process.Start(Application.ExecutablePath, "protocol8")
    End Sub
    ''' <summary>
    ''' The flag stays set while both boxes are assigned, so proOptionChecked ignores these changes.
    ''' CheckBox1 is checked when "Acc" is "U". CheckBox2 is checked when "GetSize" is empty.
    ''' </summary>
    Private Sub loadSettingsNow()
        ignoredCheckChanges = True
        If (sysCore.sGet("Acc", "") = "U") Then
            Me.CheckBox1.Checked = True
        Else
            Me.CheckBox1.Checked = False
        End If
        If (sysCore.sGet("GetSize", "") = "") Then
            Me.CheckBox2.Checked = True
        Else
            Me.CheckBox2.Checked = False
        End If
        ignoredCheckChanges = False
    End Sub
    ''' <summary>
    ''' Mirror of loadSettingsNow. A checked CheckBox2 stores an empty "GetSize", and an unchecked
    ''' one stores "No".
    ''' </summary>
    Private Sub saveSettingsNow()
        If (Me.CheckBox1.Checked = True) Then
            sysCore.sSave("Acc", "U", "")
        Else
            sysCore.sSave("Acc", "", "")
        End If
        If (Me.CheckBox2.Checked = True) Then
            sysCore.sSave("GetSize", "", "")
        Else
            sysCore.sSave("GetSize", "No", "")
        End If
    End Sub
    ''' <summary>
    ''' CheckBox1 and CheckBox3 go through proOptionChecked; CheckBox2 and CheckBox4 have no handler
    ''' here.
    ''' </summary>
    Private Sub CheckBox1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox1.CheckedChanged
        proOptionChecked(Me.CheckBox1)
    End Sub

    ''' <summary>
    ''' Shows the exact byte count that refreshDiskManagerWindow kept in ImageKey.
    ''' </summary>
    Private Sub LinkLabel12_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel12.LinkClicked
        MsgBox(getTranslation("163") & vbCrLf & vbCrLf & Me.LinkLabel12.ImageKey & " bytes", vbInformation, softwareTitle)
    End Sub

    Private Sub ListView1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListView1.SelectedIndexChanged

    End Sub

    Private Sub CheckBox3_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox3.CheckedChanged
        proOptionChecked(Me.CheckBox3)
    End Sub

    Private Sub Label10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label10.Click

    End Sub

    ''' <summary>
    ''' Starts another instance of this executable with "protocol5"; this window stays open.
    ''' </summary>
    Private Sub LinkLabel13_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel13.LinkClicked
        System.Diagnostics.Process.Start(Application.ExecutablePath, "protocol5")
    End Sub

    ''' <summary>
    ''' Same launch as LinkLabel6_LinkClicked, with "protocol1".
    ''' </summary>
    Private Sub LinkLabel14_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel14.LinkClicked
        System.Diagnostics.Process.Start(Application.ExecutablePath, "protocol1")
    End Sub
#End Region
End Class
