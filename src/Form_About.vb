''' <summary>
''' Shows the program name and version set by Init_PRG_Data when the window loads, and OK closes the
''' window.
''' </summary>
Public Class Form_About

    Private Sub Form_About_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Label_Name.Text = PRG_Name
        Label_Version.Text = "Version " & PRG_Version
    End Sub

    Private Sub Button_OK_Click(sender As Object, e As EventArgs) Handles Button_OK.Click
        Me.Close()
    End Sub

End Class
