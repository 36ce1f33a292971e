''' <summary>
''' Offers the web site's donate page and accepts a registration code. A code is saved to the
''' settings and checked at once through Donate_Check. The resulting PRG_Donate_Last_State chooses
''' the message shown, and the main window is refreshed only when the registered state changed.
''' </summary>
Public Class Form_Donate

    Private Sub Button_Donate_Click(sender As Object, e As EventArgs) Handles Button_Donate.Click
        Try
            Process.Start(Config_Read("webURL", "", True) & "donate")
        Catch ex As Exception
            Call Update_LOG("ERROR [Button_Donate_Click] [" & ex.Message & "]", False, "", False)
        End Try
    End Sub

    Private Sub Button_Register_Click(sender As Object, e As EventArgs) Handles Button_Register.Click
        ' Captured before the check so the comparison at the end can see a change, for example
        ' False before and True after a "Y" answer; only then does Donate_Set run.
        Dim curDonate As Boolean = PRG_Donate
        If TextBox_Code.Text.Trim = "" Then
            Call my_MsgBox("Enter the registration code!", MessageBoxIcon.Exclamation, False)
            Exit Sub
        End If
        ' Saved before checking because Donate_Check reads the code from the settings, not from
        ' the text box, so a refused code also stays saved.
        Call Config_Write("donateCode", TextBox_Code.Text.Trim)
        Call Donate_Check(PRG_Donate_Days)
        Select Case PRG_Donate_Last_State
            Case "Y"
                Call my_MsgBox("Thank you! The registration code has been accepted.", MessageBoxIcon.Asterisk, False)
            Case "E"
                Call my_MsgBox("The registration code cannot be checked now. Please try again later.", MessageBoxIcon.Exclamation, False)
            Case Else
                Call my_MsgBox("The registration code is not valid.", MessageBoxIcon.Hand, False)
        End Select
        If (curDonate <> PRG_Donate) Then
            Call Form_Main.Donate_Set()
        End If
    End Sub

End Class
