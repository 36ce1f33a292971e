' The module's jobs, with the web stand-in from stubs/ run in this process where a job asks the web site.
Public Class FunctionsTests
    Private Shared Function Free_Port() As Integer
        ' Port 0 lets the system choose an unused loopback port, which is released at once for the
        ' caller to use.
        Dim my_Listener As New Net.Sockets.TcpListener(Net.IPAddress.Loopback, 0)
        my_Listener.Start()
        Free_Port = CType(my_Listener.LocalEndpoint, Net.IPEndPoint).Port
        my_Listener.Stop()
    End Function

    ' Starts the stand-in serving my_Release and points the settings file at it.
    Friend Shared Sub Use_Stub(ByVal my_Release As String)
        Dim my_Port As String = Free_Port().ToString
        ' A background thread, so WebStub's endless request loop does not keep the test process
        ' alive.
        Dim my_Thread As New Threading.Thread(Sub() WebStub.Main({my_Port, my_Release})) With {.IsBackground = True}
        my_Thread.Start()
        ' The trailing "/" matters because WEB_Read appends page names directly.
        Config_Write("webURL", "http://127.0.0.1:" & my_Port & "/")
        ' Polls /version up to 100 times, 50 ms apart (about 5 s), until the listener answers; a
        ' WebException means it is not listening yet.
        For i = 1 To 100
            Try
                Using my_Client As New Net.WebClient
                    my_Client.DownloadString("http://127.0.0.1:" & my_Port & "/version")
                End Using
                Exit Sub
            Catch ex As Net.WebException
                Threading.Thread.Sleep(50)
            End Try
        Next
    End Sub

    Friend Shared Sub Use_Nothing()
        ' Nothing listens on this port, so every request fails and WEB_Read returns Nothing.
        Config_Write("webURL", "http://127.0.0.1:" & Free_Port() & "/")
    End Sub

    Friend Shared ReadOnly Program_Exe As String = GetType(Form_Main).Assembly.Location

    <Test>
    Public Sub Config_Read_Saves_A_Missing_Key_Only_When_Asked()
        Assert.That(Config_Read("testKey", "one", False), [Is].EqualTo("one"))
        ' Without save, the missing key is not written.
        Assert.That(IO.File.ReadAllText(PRG_Config_File), Does.Not.Contain("testKey"))
        Assert.That(Config_Read("testKey", "two", True), [Is].EqualTo("two"))
        ' The saved "two" wins over the new default "three".
        Assert.That(Config_Read("testKey", "three", True), [Is].EqualTo("two"))
    End Sub

    <Test>
    Public Sub Update_Check_Answers_Newer_Latest_And_Cannot_Ask()
        Use_Stub(Program_Exe)
        ' Serving the program's own exe gives equal versions.
        Assert.That(Helpers.Answer(Sub() Helpers.Main.Button_CkUpd.PerformClick(), "OK"), [Is].EqualTo({"You are using the latest version (1.0.0.0)."}))
        Use_Stub(GetType(FunctionsTests).Assembly.Location)
        ' The test assembly has the higher version, so an update is offered; answering "No" keeps
        ' a browser from opening.
        Assert.That(Helpers.Answer(Sub() Helpers.Main.Button_CkUpd.PerformClick(), "No")(0), Does.StartWith("A new version (9.0.0.0) is available."))
        Use_Nothing()
        Assert.That(Helpers.Answer(Sub() Helpers.Main.Button_CkUpd.PerformClick(), "OK")(0), Does.StartWith("Cannot check for updates now."))
        ' Silent mode with no server returns False and shows no box at all.
        Assert.That(Helpers.Answer(Sub() Assert.That(WEB_CheckUpdate(True, Nothing), [Is].False)), [Is].Empty)
    End Sub

    <Test>
    Public Sub Usage_Stats_Timer_Runs_And_Names_The_Program()
        Assert.That(Helpers.Main.Timer_Update.Enabled, [Is].True)
        Use_Nothing()
        Assert.That(WEB_Generate_Stats_URL(), [Is].EqualTo(Config_Read("webURL", "", False) & "stats?name=My%20Disk%20Wiper&ver=1.0.0.0"))
    End Sub

    <Test>
    Public Sub MD5_Check_Closes_Only_A_Changed_Program()
        Dim changed_Exe As String = IO.Path.GetTempFileName()
        IO.File.Copy(Program_Exe, changed_Exe, True)
        IO.File.AppendAllText(changed_Exe, " ")
        Try
            Use_Stub(Program_Exe)
            Assert.That(Helpers.Answer(AddressOf WEB_Verify_MD5_EXE), [Is].Empty)
            Assert.That(PRG_Exit, [Is].False)
            Use_Stub(GetType(FunctionsTests).Assembly.Location)
            ' WebStub answers 404 for a version other than its release, so WEB_Read gets Nothing
            ' and the check is skipped.
            Assert.That(Helpers.Answer(AddressOf WEB_Verify_MD5_EXE), [Is].Empty)
            Assert.That(PRG_Exit, [Is].False)
            ' One appended space changes the copy's hash, so the server's hash no longer matches
            ' the running file.
            Use_Stub(changed_Exe)
            Assert.That(Helpers.Answer(AddressOf WEB_Verify_MD5_EXE, "OK")(0), Does.StartWith("WARNING: the program file has been changed"))
            Assert.That(PRG_Exit, [Is].True)
        Finally
            ' Reset so later tests see PRG_Exit False again.
            PRG_Exit = False
            IO.File.Delete(changed_Exe)
        End Try
    End Sub

    <Test>
    Public Sub Donate_Check_States_And_Reminder()
        Config_Write("donateCode", "")
        Donate_Check(30)
        Assert.That(PRG_Donate_Last_State, [Is].EqualTo("N"))
        ' firstRun is no older than this test run, so 30 days have not passed and no window opens.
        Assert.That(My.Forms.Form_Donate.Visible, [Is].False)
        Donate_Check(0)
        ' With 0 days the reminder opens at once.
        Assert.That(My.Forms.Form_Donate.Visible, [Is].True)
        My.Forms.Form_Donate.Close()
        Config_Write("donateCode", "CODE-1")
        Use_Nothing()
        Donate_Check(30)
        ' A saved code with no reachable server gives "E".
        Assert.That(PRG_Donate_Last_State, [Is].EqualTo("E"))
        Assert.That(PRG_Donate, [Is].False)
    End Sub
End Class
