''' <summary>
''' Checks the main window's title and that the only listed drive is "[/]", placed in the hard-disk
''' group.
''' </summary>
Public Class StartTests
    <Test>
    Public Sub Start_Lists_The_Drives()
        Assert.That(Helpers.Main.Text, [Is].EqualTo("My Disk Wiper"))
        Assert.That(Helpers.Main.ListView_HardDisk.Items.Cast(Of ListViewItem).Select(Function(i) i.Text), [Is].EqualTo({"[/]"}))
        Assert.That(Helpers.SystemDrive.Group.Name, [Is].EqualTo("ListViewGroup_HD"))
    End Sub
End Class
