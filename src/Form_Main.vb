''' <summary>
''' Lists the computer's fixed and removable drives, lets the user analyze one to collect every
''' readable file path on it, then overwrites and deletes those files while showing progress.
''' Analysis stores the file arrays in a hashtable keyed by drive, and the wipe handler reruns the
''' analysis before reading that entry, so a wipe always works from a fresh list. The drive holding
''' the user's application-data folder is marked as a system disk and refused unless the checkbox
''' allows it. The shared flags PRG_Exit and GLB_BlockWipe end the wipe loop between files, and
''' DoEvents calls keep the form responsive so the Stop button can set them. A timer first checks
''' for program updates, then switches to sending statistics.
''' </summary>
Public Class Form_Main
    ''' <summary>
    ''' Maps a drive string such as "D:" to an ArrayList of String arrays built by the last analysis
    ''' of that drive; the wipe handler reads the entry back with the same key.
    ''' </summary>
    Dim PRV_HT_Files As Hashtable

    Private Sub Form_Main_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' The wipe loop checks this flag after each file, so closing the form during a wipe stops
        ' it after the current file.
        PRG_Exit = True
    End Sub

    Private Sub Form_Main_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Held True only while the startup calls below run, and cleared before the exit check.
        PRG_Loading = True
        Call Init_PRG_Data(Application.ExecutablePath)
        Me.Text = PRG_Name
        Call Admin_Rights_Check()
        Label_TotFiles.Text = ""
        Label_TotBytes.Text = ""
        ' A height of one pixel turns each label into a thin divider line.
        Label_Line_1.Size = New System.Drawing.Size(Label_Line_1.Width, 1)
        Label_Line_2.Size = New System.Drawing.Size(Label_Line_2.Width, 1)
        Label_Progress_Total.Location = Label_Progress_Border.Location
        ' The fill label starts at zero width over its border label; Update_Progress_Bar later
        ' widens it in proportion to the work done.
        Label_Progress_Total.Size = New System.Drawing.Size(0, Label_Progress_Border.Size.Height)
        Label_Progress_File.Location = Label_Progress_File_Border.Location
        Label_Progress_File.Size = New System.Drawing.Size(0, Label_Progress_File_Border.Size.Height)
        Label_Wipe_File.Text = ""
        Label_Wipe_Bytes.Text = ""
        ' Created before any analysis can run, so ContainsKey and Add in the analyze handler
        ' always have a table.
        PRV_HT_Files = New Hashtable()
        Call PRG_CheckUpdates(False)
        Call WEB_Verify_MD5_EXE()
        Call Donate_Check(PRG_Donate_Days)
        PRG_Loading = False
        ' A startup routine may have set PRG_Exit; Application.Exit does not return from this
        ' handler, so initDrives below still runs.
        If PRG_Exit Then
            Application.Exit()
        End If
        Call initDrives()
    End Sub

    Sub Donate_Set()
        ' Both controls show only while PRG_Donate is False; the timer calls this only when the
        ' donate state changes.
        PB_Donate.Visible = Not PRG_Donate
        Label_Donate.Visible = Not PRG_Donate
    End Sub

    Private Sub Timer_Update_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer_Update.Tick
        Dim curDonate As Boolean
        Dim dataOk As Boolean
        Dim ck_NotifyIcon As System.Windows.Forms.NotifyIcon
        Try
            ' The timer is stopped for the tick and later ticks come every 30 seconds; it is
            ' re-enabled at the end only if dataOk stays True, so a tick that loads the stats page
            ' leaves it off.
            Timer_Update.Enabled = False
            Timer_Update.Interval = 30000
            dataOk = True
            ' In stats mode a count above 5 sends stats even without a reported network; in update
            ' mode a count above 10 gives up. Example: a failed update check on tick 11 switches
            ' to stats mode.
            GLB_Timer_CK_count = GLB_Timer_CK_count + 1
            If (GLB_Timer_CK_onlyStats) Then
                'check only stats
                If (My.Computer.Network.IsAvailable) Or (GLB_Timer_CK_count > 5) Then
                    dataOk = False
                    Me.WebBrowser_Stats.Navigate(WEB_Generate_Stats_URL())
                    If (PRG_Donate_Last_State = "E") Or (PRG_Donate_Last_State = "") Then
                        curDonate = PRG_Donate
                        Call Donate_Check(PRG_Donate_Days)
                        ' The state is compared before and after the check, so the controls are
                        ' redrawn only on a change.
                        If (curDonate <> PRG_Donate) Then
                            Call Donate_Set()
                        End If
                    End If
                End If

            Else
                'chiama la funzione per controllare gli update del programma
                'check for updates
                ck_NotifyIcon = Nothing
                ' Either a completed update check or more than ten tries moves later ticks to
                ' stats-only mode.
                If WEB_CheckUpdate(True, ck_NotifyIcon) Then
                    'update task completed.
                    GLB_Timer_CK_onlyStats = True
                ElseIf (GLB_Timer_CK_count > 10) Then
                    'update fails: there are some problems. 
                    GLB_Timer_CK_onlyStats = True
                End If
            End If
            Timer_Update.Enabled = dataOk
        Catch ex As Exception
            ' An error skips the re-enable step, so the timer stays disabled after a failed tick.
            Call Update_LOG("ERROR [Timer_Update_Tick] [" & ex.Message & "]", False, "", False)
        End Try
    End Sub

    Private Sub Timer_Close_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer_Close.Tick
        Try
            PRG_Exit = True
            ' Any exception is swallowed so the timer cannot raise during shutdown.
            Application.Exit()
        Catch ex As Exception
        End Try
    End Sub

    Private Function initDrives(Optional ByVal my_ForceRescan As Boolean = False) As Boolean
        Dim cur_Drives() As System.IO.DriveInfo = System.IO.DriveInfo.GetDrives()
        Dim cur_Drive As System.IO.DriveInfo
        Dim cur_ListViewItem As ListViewItem
        Dim cur_Drive_Letter As String = ""
        Dim cur_Drive_GB As Long
        ListView_HardDisk.Items.Clear()
        For Each cur_Drive In cur_Drives
            Try
                ' The outer Try guards reading the drive type, the inner one reading label and
                ' size, so a drive that fails, such as an empty card slot, loses only its own row.
                If (cur_Drive.DriveType = System.IO.DriveType.Fixed) Or (cur_Drive.DriveType = System.IO.DriveType.Removable) Then
                    Try
                        ' Tag holds just the uppercase letter, e.g. "D" from "D:\"; the handlers
                        ' append ":" to it.
                        cur_Drive_Letter = Strings.Left(cur_Drive.Name, 1).ToUpper
                        cur_ListViewItem = New ListViewItem
                        cur_ListViewItem.Text = "[" & cur_Drive_Letter & "]"
                        cur_ListViewItem.SubItems.Add("[" & cur_Drive.VolumeLabel & "]")
                        ' Decimal gigabytes: 500,107,862,016 bytes divided by 10^9 is about 500.1,
                        ' which the Long assignment rounds to 500 and shows as "500 GB".
                        cur_Drive_GB = cur_Drive.TotalSize / 1000 / 1000 / 1000
                        cur_ListViewItem.SubItems.Add(FormatNumber(cur_Drive_GB, 0) & " GB")
                        If (cur_Drive.DriveType = System.IO.DriveType.Fixed) Then
                            cur_ListViewItem.Group = ListView_HardDisk.Groups("ListViewGroup_HD")
                        Else
                            cur_ListViewItem.Group = ListView_HardDisk.Groups("ListViewGroup_FD")
                        End If
                        cur_ListViewItem.Tag = cur_Drive_Letter
                        ' "W" marks a wipeable drive; CK_SystemDisk_Click may switch it to "S",
                        ' which the wipe handler refuses.
                        cur_ListViewItem.ImageKey = "W"
                        cur_ListViewItem.Font = New System.Drawing.Font("Courier New", 12, FontStyle.Regular, GraphicsUnit.Pixel)
                        ListView_HardDisk.Items.Add(cur_ListViewItem)
                    Catch ex As Exception
                        Call Update_LOG("[ERROR] initDrives.rescan(" & Strings.Left(cur_Drive.Name, 2) & "): " & ex.Message, False, "", False)
                    End Try
                End If
            Catch ex As Exception
                Call Update_LOG("[ERROR] initDrives.driveType: " & ex.Message, False, "", False)
            End Try
        Next
        ' Reapplies the checkbox to the freshly built list, so the system drive is marked again
        ' after every rescan.
        Call CK_SystemDisk_Click(Nothing, Nothing)
    End Function

    Private Sub CK_SystemDisk_Click(sender As Object, e As EventArgs) Handles CK_SystemDisk.Click
        Dim myItem As ListViewItem
        If (CK_SystemDisk.Checked) Then
            'get all i system
            For Each myItem In ListView_HardDisk.Items
                ' When the checkbox allows system wipes, every struck-out "S" item returns to "W"
                ' with the normal font.
                If (myItem.ImageKey = "S") Then
                    myItem.ImageKey = "W"
                    myItem.Font = New System.Drawing.Font("Courier New", 12, FontStyle.Regular, GraphicsUnit.Pixel)
                End If
            Next
            Exit Sub
        End If
        For Each myItem In ListView_HardDisk.Items
            ' The system drive is the one whose letter equals the first character of the current
            ' user's application-data path, e.g. "C" for a path under C:\.
            If (myItem.Tag = Strings.Left(My.Computer.FileSystem.SpecialDirectories.CurrentUserApplicationData, 1)) Then
                myItem.ImageKey = "S"
                myItem.Font = New System.Drawing.Font("Courier New", 12, FontStyle.Strikeout, GraphicsUnit.Pixel)
            End If
        Next
    End Sub

    Private Sub Button_Refresh_Drives_Click(sender As Object, e As EventArgs) Handles Button_Refresh_Drives.Click
        Call initDrives(True)
    End Sub

    Private Sub Button_Disk_Analyze_Click(sender As Object, e As EventArgs) Handles Button_Disk_Analyze.Click
        Dim cur_Dir As String
        Dim cur_Drive As String
        ' any code in here will fire when the button is clicked
        '   BASED ON:
        '   http://msdn.microsoft.com/en-us/library/ms143106(v=vs.80).aspx
        If (ListView_HardDisk.SelectedItems.Count = 0) Then
            Call my_MsgBox("Select a disk!", MessageBoxIcon.Exclamation, False)
            Exit Sub
        End If
        Label_TotBytes.Text = "Reading files info"
        Dim totFiles As Long
        Dim Dirs() As String
        Dim Files() As String
        Dim cur_Analyze_Result_AL As ArrayList = New ArrayList()
        cur_Drive = ListView_HardDisk.SelectedItems(0).Tag.ToString & ":"
        ' Both buttons stay disabled during the scan because the DoEvents calls below let clicks
        ' through.
        Button_Disk_Analyze.Enabled = False
        Button_Disk_Wipe.Enabled = False
        Application.DoEvents()
        Try
            ' Root folders and root files are read separately; the root files become the first
            ' array in the result list.
            Dirs = System.IO.Directory.GetDirectories(cur_Drive & "\")
            'tolgo i file di root
            Files = System.IO.Directory.GetFiles(cur_Drive & "\", "*.*", System.IO.SearchOption.TopDirectoryOnly)
        Catch ex As Exception
            ' The drive was removed or can't be read since it was listed: nothing is counted, so
            ' a wipe that called this stops at "No files present".
            Call Update_LOG("[ERROR] Disk_Analyze(" & cur_Drive & "): " & ex.Message, False, "", False)
            Call my_MsgBox("Cannot read the disk [" & cur_Drive & "]!", MessageBoxIcon.Exclamation, False)
            Label_TotBytes.Text = ""
            Label_TotFiles.Text = ""
            Label_TotFiles.Tag = 0
            Button_Disk_Analyze.Enabled = True
            Button_Disk_Wipe.Enabled = True
            Exit Sub
        End Try
        ' Each list entry is a String array: root files first, then one array per top-level folder
        ' that has files.
        cur_Analyze_Result_AL.Add(Files)
        totFiles = Files.Length
        For Each cur_Dir In Dirs
            Try
                ' Folder by folder, so an unreadable folder drops only its own files.
                Files = Get_Readable_Files(cur_Dir)
                If (Files.Length > 0) Then
                    cur_Analyze_Result_AL.Add(Files)
                    totFiles = totFiles + Files.Length
                    ' The count label is refreshed as each folder is added, so a long scan shows
                    ' progress.
                    Label_TotFiles.Text = FormatNumber(totFiles, 0)
                End If
                Application.DoEvents()
            Catch ex As Exception
                'nulla...
            End Try
        Next
        ' Removing the old entry first lets a re-analysis replace the list instead of failing on a
        ' duplicate key.
        If PRV_HT_Files.ContainsKey(cur_Drive) Then
            PRV_HT_Files.Remove(cur_Drive)
        End If
        PRV_HT_Files.Add(cur_Drive, cur_Analyze_Result_AL)
        Label_TotFiles.Text = FormatNumber(totFiles, 0)
        ' Tag keeps the raw count for the wipe handler; Text holds the version formatted with
        ' separators.
        Label_TotFiles.Tag = totFiles
        If totFiles = 0 Then
            Label_TotBytes.Text = "0"
        Else
            ' The byte figure is the whole drive's used space, taken from Update_FreeSpace, not a
            ' sum of the listed file sizes.
            Call Update_FreeSpace(cur_Drive)
        End If
        Button_Disk_Analyze.Enabled = True
        Button_Disk_Wipe.Enabled = True
    End Sub

    ' Lists the files of my_Dir and of every folder under it; a folder that can't be read is
    ' skipped alone.
    Private Function Get_Readable_Files(ByVal my_Dir As String) As String()
        Dim my_Files As New List(Of String)
        Try
            ' Files of my_Dir are added before its subfolders are listed, so a failure listing
            ' subfolders still returns them; each recursive call catches its own errors, so one
            ' unreadable subfolder does not stop its siblings.
            my_Files.AddRange(System.IO.Directory.GetFiles(my_Dir, "*.*", System.IO.SearchOption.TopDirectoryOnly))
            For Each my_SubDir As String In System.IO.Directory.GetDirectories(my_Dir)
                my_Files.AddRange(Get_Readable_Files(my_SubDir))
            Next
        Catch ex As Exception
        End Try
        Return my_Files.ToArray
    End Function

    Private Sub Button_Disk_Wipe_Click(sender As Object, e As EventArgs) Handles Button_Disk_Wipe.Click
        Dim cur_Drive As String
        Dim curDriveInfo As System.IO.DriveInfo
        Dim TotFiles As Double
        Dim curLabel As String
        Dim cur_Files As Object
        Dim curFileName As Object
        Dim curFileCount As Double
        Dim curFileCount_Err As Double
        Dim cur_Analyze_Result_AL As ArrayList
        ' Cleared on entry so a Stop pressed in an earlier run does not end this one.
        GLB_BlockWipe = False
        If (ListView_HardDisk.SelectedItems.Count = 0) Then
            Call my_MsgBox("Select a disk!", MessageBoxIcon.Exclamation, False)
            Exit Sub
        End If
        ' Only items still marked "S" are refused, which happens while the checkbox is unchecked.
        If (ListView_HardDisk.SelectedItems(0).ImageKey = "S") Then
            'system image
            Call my_MsgBox("This is a system disk!" & vbCrLf & vbCrLf & "To wipe it, the option 'Allow wipe of System Disk' must be selected.", MessageBoxIcon.Exclamation, False)
            Exit Sub
        End If
        cur_Drive = ListView_HardDisk.SelectedItems(0).Tag.ToString & ":"
        ' Even with system wipes allowed, the system drive needs one extra confirmation.
        If CStr(ListView_HardDisk.SelectedItems(0).Tag).ToUpper = Strings.Left(My.Computer.FileSystem.SpecialDirectories.CurrentUserApplicationData, 1).ToUpper Then
            'system drive
            If (my_MsgBox("WARNING: the selected disk is a SYSTEM drive!" & vbCrLf & vbCrLf & "Do you really want to wipe it?", MessageBoxIcon.Exclamation, True) = DialogResult.No) Then
                Exit Sub
            End If
        End If
        curLabel = ""
        Try
            ' The label is only shown in the prompts; if it can't be read, fallback text is used.
            curDriveInfo = New System.IO.DriveInfo(cur_Drive)
            curLabel = curDriveInfo.VolumeLabel
        Catch ex As Exception
            curLabel = "no volume label"
        End Try
        If (my_MsgBox("You are about to wipe ALL the data present on the drive:" & vbCrLf & vbCrLf & "[" & cur_Drive & "] [" & curLabel & "]" & vbCrLf & vbCrLf & "This operation will WIPE and DELETE all the files." & vbCrLf & "ALL the files will be UNRECOVERABLE." & vbCrLf & vbCrLf & "Do you really want to continue?", MessageBoxIcon.Exclamation, True) = DialogResult.No) Then
            Exit Sub
        End If
        'ora rifaccio l'analisi
        Call Button_Disk_Analyze_Click(Nothing, Nothing)
        TotFiles = Convert.ToDouble(Label_TotFiles.Tag)
        curFileCount = 0
        curFileCount_Err = 0
        If TotFiles = 0 Then
            Call my_MsgBox("No files present on the selected disk!", MessageBoxIcon.Exclamation, False)
            Exit Sub
        End If
        If (my_MsgBox("This is the last warning. You are about to DELETE the files present on the drive:" & vbCrLf & vbCrLf & "[" & cur_Drive & "] [" & curLabel & "]" & vbCrLf & vbCrLf & "This operation will WIPE and DELETE all the files." & vbCrLf & vbCrLf & "Total files to delete: " & Label_TotFiles.Text & " (" & Label_TotBytes.Text & " bytes)" & vbCrLf & vbCrLf & "Do you really want to continue?", MessageBoxIcon.Exclamation, True) = DialogResult.No) Then
            Exit Sub
        End If
        Button_Disk_Analyze.Enabled = False
        Button_Disk_Wipe.Enabled = False
        ' The Stop button takes the wipe button's place for the length of the run.
        Button_Stop_Wipe.Location = Button_Disk_Wipe.Location
        Button_Stop_Wipe.Visible = True
        Button_Disk_Wipe.Visible = False
        ' The entry is present here because the analysis just ran and did not return early.
        cur_Analyze_Result_AL = PRV_HT_Files.Item(cur_Drive)
        For Each cur_Files In cur_Analyze_Result_AL
            For Each curFileName In cur_Files
                curFileCount = curFileCount + 1
                Label_Wipe_File.Text = System.IO.Path.GetFileName(curFileName)
                Application.DoEvents()
                ' Wipe_FileName runs only when WipeFile returns True and Stop was not pressed
                ' meanwhile; a False result counts as an error.
                If (WipeFile(curFileName, 1)) Then
                    If Not (GLB_BlockWipe) Then
                        Call Wipe_FileName(curFileName)
                    End If
                Else
                    'cannot wipe file
                    curFileCount_Err = curFileCount_Err + 1
                End If
                ' This Exit For leaves only the current array, so the same check is repeated for
                ' the outer loop.
                If (PRG_Exit) Or (GLB_BlockWipe) Then Exit For
                ' Example: file 250 of 1,000 on a 400-pixel border gives a fill width of 100.
                Call Update_Progress_Bar(Label_Progress_Border, Label_Progress_Total, curFileCount, TotFiles)
                Call Update_FreeSpace(cur_Drive)
            Next
            If (PRG_Exit) Or (GLB_BlockWipe) Then Exit For
        Next
        If Not ((PRG_Exit) Or (GLB_BlockWipe)) Then
            ' Any failed file skips folder deletion, so the folders holding unwiped files stay.
            If (curFileCount_Err > 0) Then
                Call my_MsgBox("Warning: " & curFileCount_Err & " files cannot be wiped (probably are locked by system)." & vbCrLf & vbCrLf & "All the other files have been deleted correctly.", MessageBoxIcon.Hand, False)
            Else
                'delete directory
                Try
                    Label_Wipe_File.Text = "Deleting directories..."
                    Label_Wipe_Bytes.Text = ""
                    Application.DoEvents()
                    ' Recursive delete from the drive root; a failure is logged, and the success
                    ' message is still shown.
                    System.IO.Directory.Delete(cur_Drive & "\", True)
                Catch ex As Exception
                    Call Update_LOG("[WipeDirectories(" & cur_Drive & ")] [" & ex.Message & "]", False, "", False)
                End Try
                Call my_MsgBox("Disk wiped correctly. All the files have been deleted.", MessageBoxIcon.Asterisk, False)
            End If
        End If
        ' Labels and buttons are reset however the loop ended, whether finished, stopped or
        ' closing.
        Label_Wipe_File.Text = ""
        Label_Wipe_Bytes.Text = ""
        Label_TotBytes.Text = ""
        Label_TotFiles.Text = ""
        Button_Disk_Wipe.Enabled = True
        Button_Disk_Analyze.Enabled = True
        Button_Disk_Wipe.Visible = True
        Button_Stop_Wipe.Visible = False
    End Sub

    Private Sub Update_FreeSpace(ByVal my_Drive As String)
        Try
            Dim curDriveInfo As System.IO.DriveInfo = New System.IO.DriveInfo(my_Drive)
            ' Used bytes are total minus free; a 64,000,000,000-byte drive with 40,000,000,000
            ' free shows 24,000,000,000.
            Label_TotBytes.Text = FormatNumber(curDriveInfo.TotalSize - curDriveInfo.TotalFreeSpace, 0)
        Catch ex As Exception
            Label_TotBytes.Text = "?"
        End Try
    End Sub

    Public Sub Update_Progress_Bar(ByRef my_Label_Border As System.Windows.Forms.Label, ByRef my_Label_Progress As System.Windows.Forms.Label, ByVal my_CurPos As Long, ByVal my_Tot As Long, Optional my_UpdBytes As Boolean = False)
        Try
            Dim curX As Long
            Try
                ' A zero total gives an empty bar instead of a division by zero.
                If my_Tot > 0 Then
                    ' Example: position 3 of 7 on a 200-pixel border gives Floor(600 / 7) = 85;
                    ' widths past the border are clamped below.
                    curX = Math.Floor((my_CurPos * my_Label_Border.Width) / my_Tot)
                Else
                    curX = 0
                End If
            Catch ex As Exception
                curX = 0
            End Try
            If curX > my_Label_Border.Width Then curX = my_Label_Border.Width
            my_Label_Progress.Width = curX
            ' When asked, the label shows what remains, my_Tot minus my_CurPos.
            If (my_UpdBytes) Then Label_Wipe_Bytes.Text = FormatNumber(my_Tot - my_CurPos, 0)
            Application.DoEvents()
        Catch ex As Exception
            'nulla...
        End Try
    End Sub

    Private Sub Button_Stop_Wipe_Click(sender As Object, e As EventArgs) Handles Button_Stop_Wipe.Click
        ' Only sets the flag; the wipe loop sees it after the current file, since its DoEvents
        ' calls let this click run.
        GLB_BlockWipe = True
    End Sub

    Private Sub Button_CkUpd_Click(sender As Object, e As EventArgs) Handles Button_CkUpd.Click
        Dim ck_NotifyIcon As System.Windows.Forms.NotifyIcon
        ck_NotifyIcon = Nothing
        Call WEB_CheckUpdate(False, ck_NotifyIcon)
    End Sub

    Private Sub Button_About_Click(sender As Object, e As EventArgs) Handles Button_About.Click
        Form_About.Show()
    End Sub

    Private Sub PB_Donate_Click(sender As Object, e As EventArgs) Handles PB_Donate.Click, Label_Donate.Click
        Form_Donate.Show()
    End Sub

End Class
