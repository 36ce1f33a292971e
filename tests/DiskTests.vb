' The disk jobs run on the drive "/" of the list, which under MONO_IOMAP=all is the folder "/:";
' each test makes that folder and removes it, and nothing else is wiped.
Public Class DiskTests
    Private Const Root As String = "/:"

    <SetUp>
    Public Sub Make_Root()
        IO.Directory.CreateDirectory(Root & "/d1/d2")
        IO.File.WriteAllText(Root & "/a.txt", "root file")
        IO.File.WriteAllText(Root & "/d1/b.txt", "folder file")
        IO.File.WriteAllText(Root & "/d1/d2/c.txt", "sub-folder file")
        ' The drive's root is "/:\": without MONO_IOMAP=all it is not this folder, so stop here.
        Assert.That(IO.Directory.Exists("/:\"), [Is].True, "MONO_IOMAP=all is not set")
        ' Each test starts with no drive selected and the system-disk box unchecked; a click
        ' toggles the box, so it is clicked only when checked.
        Helpers.Main.ListView_HardDisk.SelectedItems.Clear()
        If Helpers.Main.CK_SystemDisk.Checked Then Helpers.Click(Helpers.Main.CK_SystemDisk)
    End Sub

    <TearDown>
    Public Sub Remove_Root()
        ' Checked first because some tests delete the folder themselves, through a wipe or
        ' directly.
        If IO.Directory.Exists(Root) Then IO.Directory.Delete(Root, True)
    End Sub

    ' The tests run as root, whom no folder denies: this thread reads the disk as "nobody".
    Private Declare Function setfsuid Lib "libc" (ByVal my_Uid As Integer) As Integer
    Private Declare Function chmod Lib "libc" (ByVal my_Path As String, ByVal my_Mode As Integer) As Integer

    ''' <summary>
    ''' Checking the box allows the system drive, which is otherwise refused.
    ''' </summary>
    Private Shared Sub Select_Allowed_System_Drive()
        Helpers.Click(Helpers.Main.CK_SystemDisk)
        Helpers.SystemDrive.Selected = True
    End Sub

    Private Shared Function Wipe(ParamArray my_Buttons() As String) As List(Of String)
        ' Clicks Wipe, answers the boxes in order with my_Buttons, and returns their texts.
        Return Helpers.Answer(Sub() Helpers.Main.Button_Disk_Wipe.PerformClick(), my_Buttons)
    End Function

    <Test>
    Public Sub System_Disk_Marked_Until_Allowed_Also_After_Refresh()
        ' "S" with strikeout marks a blocked system disk and "W" an allowed one; the refresh
        ' clicks check that the state survives relisting the drives.
        Assert.That(Helpers.SystemDrive.ImageKey, [Is].EqualTo("S"))
        Assert.That(Helpers.SystemDrive.Font.Strikeout, [Is].True)
        Helpers.Click(Helpers.Main.CK_SystemDisk)
        Assert.That(Helpers.SystemDrive.ImageKey, [Is].EqualTo("W"))
        Assert.That(Helpers.SystemDrive.Font.Strikeout, [Is].False)
        Helpers.Main.Button_Refresh_Drives.PerformClick()
        Assert.That(Helpers.SystemDrive.ImageKey, [Is].EqualTo("W"))
        Helpers.Click(Helpers.Main.CK_SystemDisk)
        Assert.That(Helpers.SystemDrive.ImageKey, [Is].EqualTo("S"))
        Helpers.Main.Button_Refresh_Drives.PerformClick()
        Assert.That(Helpers.SystemDrive.ImageKey, [Is].EqualTo("S"))
    End Sub

    <Test>
    Public Sub Analyze_Counts_Root_And_Folder_Files()
        Assert.That(Helpers.Answer(Sub() Helpers.Main.Button_Disk_Analyze.PerformClick(), "OK"), [Is].EqualTo({"Select a disk!"}))
        Helpers.SystemDrive.Selected = True
        Helpers.Main.Button_Disk_Analyze.PerformClick()
        Assert.That(Helpers.Main.Label_TotFiles.Text, [Is].EqualTo("3"))
        ' Tag holds the count as a number, Text the shown string.
        Assert.That(Helpers.Main.Label_TotFiles.Tag, [Is].EqualTo(3))
        ' Mode 0 on d2 while reading as uid 65534 hides c.txt, so only a.txt and b.txt are
        ' counted: 2.
        chmod(Root & "/d1/d2", 0)
        setfsuid(65534)
        Try
            Helpers.Main.Button_Disk_Analyze.PerformClick()
        Finally
            ' Restored in Finally so later tests do not run as "nobody".
            setfsuid(0)
        End Try
        Assert.That(Helpers.Main.Label_TotFiles.Tag, [Is].EqualTo(2))
    End Sub

    <Test>
    Public Sub Analyze_And_Wipe_Report_A_Drive_That_Is_Gone()
        Select_Allowed_System_Drive()
        ' The drive is selected first and its folder removed afterwards, so both jobs meet a drive
        ' that cannot be read.
        IO.Directory.Delete(Root, True)
        Assert.That(Helpers.Answer(Sub() Helpers.Main.Button_Disk_Analyze.PerformClick(), "OK"), [Is].EqualTo({"Cannot read the disk [/:]!"}))
        ' Skip(2) drops the two boxes answered "Yes", leaving the read error and the empty-disk
        ' notice.
        Assert.That(Wipe("Yes", "Yes", "OK", "OK").Skip(2), [Is].EqualTo({"Cannot read the disk [/:]!", "No files present on the selected disk!"}))
        ' Both buttons are usable again after the failed jobs.
        Assert.That(Helpers.Main.Button_Disk_Analyze.Enabled And Helpers.Main.Button_Disk_Wipe.Enabled, [Is].True)
    End Sub

    <Test>
    Public Sub Wipe_Refuses_No_Drive_And_System_Disk()
        Assert.That(Wipe("OK"), [Is].EqualTo({"Select a disk!"}))
        Helpers.SystemDrive.Selected = True
        Assert.That(Wipe("OK")(0), Does.StartWith("This is a system disk!"))
        ' The refused wipe leaves all three files in place.
        Assert.That(IO.Directory.GetFiles(Root, "*", IO.SearchOption.AllDirectories).Length, [Is].EqualTo(3))
    End Sub

    <Test>
    Public Sub Wipe_Deletes_Every_File_And_Folder()
        Select_Allowed_System_Drive()
        Dim my_Texts As List(Of String) = Wipe("Yes", "Yes", "Yes", "OK")
        Assert.That(my_Texts.Count, [Is].EqualTo(4))
        Assert.That(my_Texts(3), [Is].EqualTo("Disk wiped correctly. All the files have been deleted."))
        Assert.That(IO.Directory.Exists(Root), [Is].False)
    End Sub

    <Test>
    Public Sub Wipe_Counts_A_Locked_File_And_Keeps_The_Folders()
        Select_Allowed_System_Drive()
        Dim my_Texts As List(Of String)
        ' FileShare.None keeps the wipe from opening b.txt. The expected entries show that d1 and
        ' d2 are kept while a.txt and c.txt are removed.
        Using my_Lock As New IO.FileStream(Root & "/d1/b.txt", IO.FileMode.Open, IO.FileAccess.Read, IO.FileShare.None)
            my_Texts = Wipe("Yes", "Yes", "Yes", "OK")
        End Using
        Assert.That(my_Texts(3), Does.StartWith("Warning: 1 files cannot be wiped"))
        Assert.That(IO.Directory.GetFileSystemEntries(Root, "*", IO.SearchOption.AllDirectories).Select(Function(f) f.Replace("\", "/")), [Is].EquivalentTo({Root & "/d1", Root & "/d1/d2", Root & "/d1/b.txt"}))
    End Sub

    <Test>
    Public Sub WipeFile_Overwrites_Then_Wipe_FileName_Deletes()
        Assert.That(WipeFile(Root & "/a.txt", 1), [Is].True)
        ' After WipeFile the file keeps its length but holds only zero bytes: "root file" has 9
        ' characters, hence New Byte(8) {}, nine zeros.
        Assert.That(IO.File.ReadAllBytes(Root & "/a.txt"), [Is].EqualTo(New Byte("root file".Length - 1) {}))
        Assert.That(Wipe_FileName(Root & "/a.txt"), [Is].True)
        Assert.That(IO.Directory.GetFiles(Root), [Is].Empty)
    End Sub

    <Test>
    Public Sub Stop_Ends_The_Wipe_After_The_Current_File()
        Select_Allowed_System_Drive()
        Dim my_Stop As EventHandler = Sub() Helpers.Main.Button_Stop_Wipe.PerformClick()
        ' Stop is clicked as soon as the byte label first changes, that is, during the first file.
        AddHandler Helpers.Main.Label_Wipe_Bytes.TextChanged, my_Stop
        Try
            ' A stopped wipe shows one box fewer than the four of a full run.
            Assert.That(Wipe("Yes", "Yes", "Yes").Count, [Is].EqualTo(3))
        Finally
            RemoveHandler Helpers.Main.Label_Wipe_Bytes.TextChanged, my_Stop
        End Try
        Dim my_Contents = IO.Directory.GetFiles(Root, "*", IO.SearchOption.AllDirectories).Select(Function(f) IO.File.ReadAllText(f))
        ' All three files remain, and exactly one of them holds only zero bytes: the file that was
        ' being wiped when Stop came.
        Assert.That(my_Contents.Count(Function(c) c.Trim(Chr(0)) = ""), [Is].EqualTo(1))
        Assert.That(my_Contents.Count, [Is].EqualTo(3))
    End Sub
End Class
