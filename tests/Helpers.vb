' Starts the main window as the program's start does, and answers its message boxes as a user does.
<SetUpFixture>
Public Class Helpers
    Friend Shared Main As Form_Main

    <OneTimeSetUp>
    Public Sub Start()
        System.IO.File.Delete(System.IO.Path.ChangeExtension(Application.ExecutablePath, ".ini"))
        Main = My.Forms.Form_Main
        Main.Show()
        Application.DoEvents()
    End Sub

    <OneTimeTearDown>
    Public Sub Finish()
        Main.Close()
    End Sub

    ' Runs my_Action and clicks, on each message box it opens, the next of my_Buttons ("No" once
    ' they run out); returns the boxes' texts.
    Friend Shared Function Answer(ByVal my_Action As Action, ParamArray my_Buttons() As String) As List(Of String)
        Dim my_Texts As New List(Of String)
        Dim my_Queue As New Queue(Of String)(my_Buttons)
        Dim my_Timer As New Timer With {.Interval = 20}
        AddHandler my_Timer.Tick,
            Sub()
                For Each my_Box As Form In Application.OpenForms.Cast(Of Form).Where(Function(f) f.Modal AndAlso f.GetType.Name = "MessageBoxForm").ToArray
                    Dim my_Button As String = If(my_Queue.Count > 0, my_Queue.Dequeue, "No")
                    my_Texts.Add(my_Box.GetType.GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(my_Box))
                    my_Box.Controls.OfType(Of Button).First(Function(b) b.Text.Replace("&", "") = my_Button OrElse my_Button = "No").PerformClick()
                Next
            End Sub
        my_Timer.Start()
        Try
            my_Action()
        Finally
            my_Timer.Dispose()
        End Try
        Return my_Texts
    End Function

    ' Clicks a control that has no PerformClick (a check box, a picture, a label).
    Friend Shared Sub Click(ByVal my_Control As Control)
        GetType(Control).GetMethod("OnClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(my_Control, {EventArgs.Empty})
    End Sub

    Friend Shared Function SystemDrive() As ListViewItem
        Return Main.ListView_HardDisk.Items.Cast(Of ListViewItem).First(Function(i) i.Text = "[/]")
    End Function
End Class
