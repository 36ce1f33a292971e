''' <summary>
''' Holds the program-wide state and the helpers the forms call: settings and log files next to the
''' exe, a key=value settings store, logging, message boxes, and requests to a web site whose base
''' address is the webURL setting. The settings and log helpers use the paths that Init_PRG_Data
''' fills, and those paths are empty until it runs. Every web request goes through WEB_Read, which
''' returns Nothing on any failure. The update, MD5 and registration checks each treat that Nothing
''' as "cannot ask" rather than as an error. Donate_Check sets PRG_Donate and PRG_Donate_Last_State,
''' which Form_Donate reads straight after calling it.
''' </summary>
Module Module_MyFunctions
    '****************************************************************************
    'The Global Variables
    '****************************************************************************
    Public PRG_Exit As Boolean = False
    Public PRG_Loading As Boolean = False
    Public PRG_Name As String = ""
    Public PRG_Version As String = ""
    Public PRG_Config_File As String = ""
    Public PRG_Log_File As String = ""
    ' PRG_Donate is True only when the registration server accepted the saved code.
    Public PRG_Donate As Boolean = False
    ''' <summary>
    ''' Number of days after the recorded first run before Donate_Check opens the donate window for
    ''' an unregistered user; Form_Donate passes this value.
    ''' </summary>
    Public PRG_Donate_Days As Integer = 30
    ' "" before any check, then "Y" or "N" as the server answered, "E" when it could not be asked.
    Public PRG_Donate_Last_State As String = ""
    Public GLB_Timer_CK_count As Integer = 0
    Public GLB_Timer_CK_onlyStats As Boolean = False
    ' The program has no command mode, so this stays False.
    Public DAT_Command As Boolean = False
    '****************************************************************************
    'SUB Definitions
    '****************************************************************************
    Public Sub Init_PRG_Data(ByVal my_Exe As String)
        ' Name and version are read from this program's own assembly, which is the running exe.
        Dim my_Info As New Microsoft.VisualBasic.ApplicationServices.AssemblyInfo(GetType(Module_MyFunctions).Assembly)
        PRG_Name = my_Info.Title
        PRG_Version = my_Info.Version.ToString
        ' ChangeExtension swaps only the last extension, so an exe at D:\x\app.exe gives
        ' D:\x\app.ini here and D:\x\app.log below.
        PRG_Config_File = System.IO.Path.ChangeExtension(my_Exe, ".ini")
        PRG_Log_File = System.IO.Path.ChangeExtension(my_Exe, ".log")
    End Sub

    ''' <summary>
    ''' Scans the lines in order and returns the value of the first line that starts with the key
    ''' and "=". The test is case-sensitive and exact, so a line "webURL =x" does not match. A key
    ''' present with an empty value returns "", not the default. A missing file, a missing key or a
    ''' read error falls through to the default.
    ''' </summary>
    Public Function Config_Read(ByVal my_Key As String, ByVal my_Default As String, ByVal my_Save As Boolean) As String
        Dim my_Line As String
        Try
            If System.IO.File.Exists(PRG_Config_File) Then
                For Each my_Line In System.IO.File.ReadAllLines(PRG_Config_File)
                    ' Substring skips the key and its "=": the line "donateCode=AB" gives "AB".
                    If my_Line.StartsWith(my_Key & "=") Then Return my_Line.Substring(my_Key.Length + 1)
                Next
            End If
        Catch ex As Exception
            Update_LOG("ERROR [Config_Read(" & my_Key & ")] [" & ex.Message & "]", False, "", False)
        End Try
        ' With my_Save the default is written, so the next read finds it; a later read with
        ' another default still returns this first value.
        If my_Save Then Call Config_Write(my_Key, my_Default)
        Return my_Default
    End Function

    ''' <summary>
    ''' Rewrites the whole file. It drops every existing line for the key, so duplicates collapse
    ''' into one line, and appends the new pair at the end. Errors are only logged, so callers
    ''' cannot tell that a write failed.
    ''' </summary>
    Public Sub Config_Write(ByVal my_Key As String, ByVal my_Value As String)
        Dim my_Lines As New List(Of String)
        Try
            If System.IO.File.Exists(PRG_Config_File) Then my_Lines.AddRange(System.IO.File.ReadAllLines(PRG_Config_File))
            my_Lines.RemoveAll(Function(my_Line) my_Line.StartsWith(my_Key & "="))
            my_Lines.Add(my_Key & "=" & my_Value)
            System.IO.File.WriteAllLines(PRG_Config_File, my_Lines)
        Catch ex As Exception
            Update_LOG("ERROR [Config_Write(" & my_Key & ")] [" & ex.Message & "]", False, "", False)
        End Try
    End Sub

    ' Every caller passes False, "", False: the line only goes to the log file.
    Public Sub Update_LOG(ByVal my_Text As String, ByVal my_Opt1 As Boolean, ByVal my_Opt2 As String, ByVal my_Opt3 As Boolean)
        Try
            ' One line per entry: a 24-hour timestamp, a space, then the text. The empty Catch
            ' keeps a log failure away from callers, which mostly call this from their own Catch
            ' blocks.
            System.IO.File.AppendAllText(PRG_Log_File, Format(Now, "yyyy-MM-dd HH:mm:ss") & " " & my_Text & vbCrLf)
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' The caption is always PRG_Name. The result lets callers compare against DialogResult.Yes
    ''' when my_YesNo asks for Yes/No buttons.
    ''' </summary>
    Public Function my_MsgBox(ByVal my_Text As String, ByVal my_Icon As MessageBoxIcon, ByVal my_YesNo As Boolean) As DialogResult
        If my_YesNo Then
            Return MessageBox.Show(my_Text, PRG_Name, MessageBoxButtons.YesNo, my_Icon)
        End If
        Return MessageBox.Show(my_Text, PRG_Name, MessageBoxButtons.OK, my_Icon)
    End Function

    Public Sub Admin_Rights_Check()
        Dim my_Principal As New System.Security.Principal.WindowsPrincipal(System.Security.Principal.WindowsIdentity.GetCurrent())
        ' Only warns; the program carries on without the rights.
        If Not my_Principal.IsInRole(System.Security.Principal.WindowsBuiltInRole.Administrator) Then
            Call my_MsgBox("The program is not running with administrator rights: some files may not be wiped.", MessageBoxIcon.Exclamation, False)
        End If
    End Sub

    '****************************************************************************
    'WEB Definitions: every page is asked at the settings key webURL
    '****************************************************************************
    Private Function WEB_Read(ByVal my_Page As String) As String
        ' Returns Nothing when the site cannot be asked: no webURL, no answer or an error page.
        Dim my_URL As String = Config_Read("webURL", "", True)
        Try
            ' The read above saves an empty webURL line when the key is missing. An empty value is
            ' thrown here so that it takes the same Nothing path as a network failure.
            If my_URL = "" Then Throw New Exception("no webURL in " & PRG_Config_File)
            Using my_Client As New System.Net.WebClient
                Return my_Client.DownloadString(my_URL & my_Page).Trim
            End Using
        Catch ex As Exception
            Update_LOG("ERROR [WEB_Read(" & my_Page & ")] [" & ex.Message & "]", False, "", False)
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' Returns False only when the version could not be fetched; it returns True otherwise, even
    ''' when the comparison threw. my_Silent hides the "cannot check" and "latest version" boxes but
    ''' never the offer of a newer version.
    ''' </summary>
    Public Function WEB_CheckUpdate(ByVal my_Silent As Boolean, ByRef my_NotifyIcon As NotifyIcon) As Boolean
        Dim web_Version As String = WEB_Read("version")
        Try
            If web_Version Is Nothing Then
                If Not my_Silent Then Call my_MsgBox("Cannot check for updates now. Please try again later.", MessageBoxIcon.Exclamation, False)
                Return False
            End If
            If New Version(web_Version) > New Version(PRG_Version) Then
                If my_MsgBox("A new version (" & web_Version & ") is available." & vbCrLf & vbCrLf & "Do you want to download it?", MessageBoxIcon.Question, True) = DialogResult.Yes Then
                    Process.Start(Config_Read("webURL", "", True) & "download")
                End If
            ElseIf Not my_Silent Then
                Call my_MsgBox("You are using the latest version (" & PRG_Version & ").", MessageBoxIcon.Asterisk, False)
            End If
        Catch ex As Exception
            Update_LOG("ERROR [WEB_CheckUpdate] [" & ex.Message & "]", False, "", False)
        End Try
        Return True
    End Function

    ''' <summary>
    ''' Arms the update timer and contacts nothing itself. It resets the count to 0 on every call
    ''' and records whether only statistics are wanted.
    ''' </summary>
    Public Sub PRG_CheckUpdates(ByVal my_OnlyStats As Boolean)
        GLB_Timer_CK_onlyStats = my_OnlyStats
        GLB_Timer_CK_count = 0
        Form_Main.Timer_Update.Enabled = True
    End Sub

    Public Function WEB_Generate_Stats_URL() As String
        ' EscapeDataString encodes unsafe characters, for example a space in the name, "A B",
        ' becomes "A%20B".
        Return Config_Read("webURL", "", True) & "stats?name=" & Uri.EscapeDataString(PRG_Name) & "&ver=" & Uri.EscapeDataString(PRG_Version)
    End Function

    ''' <summary>
    ''' Asks the server for the MD5 of the release matching PRG_Version and compares it with a hash
    ''' of the running assembly file. Without an answer it returns quietly, so no check happens
    ''' offline. A mismatch only sets PRG_Exit; closing the program is left to whoever reads it.
    ''' </summary>
    Public Sub WEB_Verify_MD5_EXE()
        Dim web_MD5 As String = WEB_Read("md5?ver=" & Uri.EscapeDataString(PRG_Version))
        Dim exe_MD5 As String
        If web_MD5 Is Nothing Then Exit Sub
        Try
            Using my_MD5 As System.Security.Cryptography.MD5 = System.Security.Cryptography.MD5.Create(), my_File As System.IO.FileStream = System.IO.File.OpenRead(GetType(Module_MyFunctions).Assembly.Location)
                ' BitConverter gives upper-case pairs such as "0A-1B-…"; removing the dashes
                ' leaves 32 hex characters.
                exe_MD5 = BitConverter.ToString(my_MD5.ComputeHash(my_File)).Replace("-", "")
            End Using
            ' OrdinalIgnoreCase lets a lower-case hex answer from the server match.
            If Not exe_MD5.Equals(web_MD5, StringComparison.OrdinalIgnoreCase) Then
                Call my_MsgBox("WARNING: the program file has been changed and is not the published version " & PRG_Version & "." & vbCrLf & vbCrLf & "The program will close.", MessageBoxIcon.Hand, False)
                PRG_Exit = True
            End If
        Catch ex As Exception
            Update_LOG("ERROR [WEB_Verify_MD5_EXE] [" & ex.Message & "]", False, "", False)
        End Try
    End Sub

    Public Sub Donate_Check(ByVal my_Days As Integer)
        Dim donate_Code As String = Config_Read("donateCode", "", False)
        ' Saved on the first call as today's date, so later calls measure days from the first
        ' check.
        Dim first_Run As String = Config_Read("firstRun", Format(Today, "yyyy-MM-dd"), True)
        Dim web_Answer As String
        ' An empty code is "N" without any request.
        If donate_Code = "" Then
            PRG_Donate_Last_State = "N"
        Else
            web_Answer = WEB_Read("register?code=" & Uri.EscapeDataString(donate_Code))
            If web_Answer Is Nothing Then
                PRG_Donate_Last_State = "E"
            ElseIf web_Answer = "Y" Then
                PRG_Donate_Last_State = "Y"
            Else
                PRG_Donate_Last_State = "N"
            End If
        End If
        ' "E" also clears PRG_Donate, so a site that cannot be reached never counts as registered.
        PRG_Donate = (PRG_Donate_Last_State = "Y")
        Try
            ' DateDiff counts whole days: a first run 30 days back and my_Days 30 gives 30 >= 30,
            ' so the window opens. With my_Days 0 it opens on the first day. This also happens for
            ' state "E". A firstRun value that is not in yyyy-MM-dd form throws and is logged.
            If Not PRG_Donate And DateDiff(DateInterval.Day, Date.ParseExact(first_Run, "yyyy-MM-dd", Globalization.CultureInfo.InvariantCulture), Today) >= my_Days Then
                Form_Donate.Show()
            End If
        Catch ex As Exception
            Update_LOG("ERROR [Donate_Check] [" & ex.Message & "]", False, "", False)
        End Try
    End Sub
End Module
