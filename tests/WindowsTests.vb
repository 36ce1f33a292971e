''' <summary>
''' Drives the About and donate windows and the main window's donate controls through their buttons.
''' The tests check the texts shown, the saved settings and the registration globals. The
''' registration test points webURL at the local WebStub server, whose register page answers "N" to
''' every code.
''' </summary>
Public Class WindowsTests
    <Test>
    Public Sub About_Shows_Name_And_Version()
        Helpers.Main.Button_About.PerformClick()
        Dim my_About As Form_About = My.Forms.Form_About
        Assert.That(my_About.Visible, [Is].True)
        Assert.That(my_About.Label_Name.Text, [Is].EqualTo("My Disk Wiper"))
        Assert.That(my_About.Label_Version.Text, [Is].EqualTo("Version 1.0.0.0"))
        my_About.Button_OK.PerformClick()
        ' OK closes the window, and the closed default instance ends up disposed.
        Assert.That(my_About.IsDisposed, [Is].True)
    End Sub

    <Test>
    Public Sub Register_Refuses_Empty_And_Wrong_Codes()
        Helpers.Click(Helpers.Main.Label_Donate)
        Dim my_Donate As Form_Donate = My.Forms.Form_Donate
        Config_Write("donateCode", "")
        ' A single space trims to empty, so it is refused and nothing is saved.
        my_Donate.TextBox_Code.Text = " "
        Assert.That(Helpers.Answer(Sub() my_Donate.Button_Register.PerformClick(), "OK"), [Is].EqualTo({"Enter the registration code!"}))
        Assert.That(Config_Read("donateCode", "", False), [Is].Empty)
        FunctionsTests.Use_Stub(FunctionsTests.Program_Exe)
        my_Donate.TextBox_Code.Text = "CODE-2"
        Assert.That(Helpers.Answer(Sub() my_Donate.Button_Register.PerformClick(), "OK"), [Is].EqualTo({"The registration code is not valid."}))
        ' A refused code stays saved in the settings.
        Assert.That(Config_Read("donateCode", "", False), [Is].EqualTo("CODE-2"))
        Assert.That(PRG_Donate_Last_State, [Is].EqualTo("N"))
        Assert.That(PRG_Donate, [Is].False)
        my_Donate.Close()
    End Sub

    <Test>
    Public Sub Donate_Set_Hides_Donate_Once_Registered()
        PRG_Donate = True
        Helpers.Main.Donate_Set()
        ' With PRG_Donate True both the picture and the label are hidden; with False both show
        ' again.
        Assert.That(Helpers.Main.PB_Donate.Visible Or Helpers.Main.Label_Donate.Visible, [Is].False)
        PRG_Donate = False
        Helpers.Main.Donate_Set()
        Assert.That(Helpers.Main.PB_Donate.Visible And Helpers.Main.Label_Donate.Visible, [Is].True)
    End Sub
End Class
