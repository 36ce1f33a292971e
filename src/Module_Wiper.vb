''' <summary>
''' Overwrites a file's contents in several passes, and separately destroys a file by renaming it to
''' a random name, cutting it to one character and deleting it. WipeFile and Wipe_FileName do not
''' call each other, and each catches its own errors, logs them through Update_LOG and returns
''' False. WipeFile checks the shared GLB_BlockWipe flag and PRG_Exit before every block, so setting
''' either one stops the wipe at the next block boundary. Application.DoEvents is called between
''' blocks and between passes, so the interface stays responsive during long writes.
''' </summary>
Module Module_Wiper
    '****************************************************************************
    'The Global Variables
    '****************************************************************************
    Public GLB_BlockWipe As Boolean = False
    '****************************************************************************
    'SUB Definitions
    '****************************************************************************
    Public Function WipeFile(ByVal my_File As String, ByVal my_Passes As Integer) As Boolean
        Dim file_D As System.IO.FileStream
        Dim str_Block As String
        Dim int_Blocksize As Integer
        Dim file_Initial_Length As Double
        Dim file_Length As Double
        Dim int_Blocksize_Pass As Integer
        Dim file_Finished As Boolean
        Dim int_Passes As Integer
        Dim my_Char As String
        Dim my_Rand As New Random
        Dim show_tooltips As Boolean
        Try
            my_Char = ""
            If Config_Read("hideWipingTooltip", "", True) = "Y" And Not DAT_Command = True Then
                show_tooltips = False
            Else
                show_tooltips = True
            End If
            ' A missing path skips all work and still returns True. A pass count below 1 does the
            ' same, since the loop then never runs.
            If System.IO.File.Exists(my_File) Then
                ' Subtracting a flag clears exactly that bit because the And test has just shown
                ' it is set. Clearing ReadOnly lets the ReadWrite open below succeed.
                If (System.IO.File.GetAttributes(my_File) And System.IO.FileAttributes.ReadOnly) Then
                    System.IO.File.SetAttributes(my_File, System.IO.File.GetAttributes(my_File) - System.IO.FileAttributes.ReadOnly)
                End If
                If (System.IO.File.GetAttributes(my_File) And System.IO.FileAttributes.Hidden) Then
                    System.IO.File.SetAttributes(my_File, System.IO.File.GetAttributes(my_File) - System.IO.FileAttributes.Hidden)
                End If
                If (System.IO.File.GetAttributes(my_File) And System.IO.FileAttributes.System) Then
                    System.IO.File.SetAttributes(my_File, System.IO.File.GetAttributes(my_File) - System.IO.FileAttributes.System)
                End If
                For int_Passes = 1 To my_Passes Step 1
                    ' The pattern depends only on the pass number: passes 1 and 5 use Chr(0),
                    ' passes 2 and 6 use Chr(1), and pass 4 alternates Chr(0) and Chr(1). Passes
                    ' 3, 7 and 8 onward each use one random lowercase letter.
                    Select Case int_Passes
                        Case 1, 5
                            my_Char = Chr(0)
                        Case 2, 6
                            my_Char = Chr(1)
                        Case 3, 7
                            ' NextDouble lies in [0,1), so Int gives 0 to 25 and the code is 97 to
                            ' 122, which is a to z.
                            my_Char = Chr(Int((my_Rand.NextDouble * 26) + 97))
                        Case 4
                            my_Char = Chr(0) + Chr(1)
                        Case Else
                            my_Char = Chr(Int((my_Rand.NextDouble * 26) + 97))
                    End Select
                    ' The file is reopened on every pass with no sharing and with WriteThrough, so
                    ' each pass starts again at the first byte.
                    file_D = New System.IO.FileStream(my_File, System.IO.FileMode.Open, System.IO.FileAccess.ReadWrite, System.IO.FileShare.None, 4096, System.IO.FileOptions.WriteThrough)
                    file_D.Seek(0, System.IO.SeekOrigin.Begin)
                    file_Length = file_D.Length
                    file_Initial_Length = file_D.Length
                    file_Finished = False
                    ' Files under 15,000,000 bytes get a block of 500,000 plus 0 to 49,999 random
                    ' bytes. Larger files get 4,000,000 plus 0 to 899,999. The block size
                    ' therefore differs between passes.
                    If file_Length < 1.5 * 10 ^ 7 Then
                        int_Blocksize = 500000
                        int_Blocksize_Pass = int_Blocksize + Int(my_Rand.NextDouble * 50000)
                    Else
                        int_Blocksize = 4000000 '4MB
                        int_Blocksize_Pass = int_Blocksize + Int(my_Rand.NextDouble * 900000)
                    End If
                    ' Replace turns n spaces into n copies of my_Char. For pass 4 that gives 2n
                    ' characters, so Left cuts the block back to n.
                    str_Block = Left(Replace(Space(int_Blocksize_Pass), " ", my_Char), int_Blocksize_Pass)
                    Do
                        ' An abort closes the stream and returns True, leaving the rest of the
                        ' file and any later passes unwritten.
                        If PRG_Exit = True Or GLB_BlockWipe = True Then
                            file_D.Close()
                            Return True
                        End If
                        Try
                            ' The empty Catch keeps progress errors from stopping the wipe.
                            Form_Main.Update_Progress_Bar(Form_Main.Label_Progress_File_Border, Form_Main.Label_Progress_File, file_Initial_Length - file_Length, file_Initial_Length, True)
                        Catch ex As Exception
                        End Try
                        ' The length is reduced before writing. Zero means this block ends the
                        ' file and is written as the last one. A negative result means this block
                        ' passes the end, so the next steps restore the remainder, shrink the
                        ' block to it and write it as the last one.
                        file_Length = file_Length - (str_Block.Length)
                        If file_Length = 0 Then file_Finished = True
                        ' Example: a 1,200,000 byte file with a 520,000 block leaves 680,000, then
                        ' 160,000, then -360,000. That is restored to 160,000, which becomes the
                        ' last block. A zero-length file ends after one empty write.
                        If file_Length < 0 Then
                            file_Length = file_Length + (str_Block.Length)
                            str_Block = Left(str_Block, Convert.ToInt32(file_Length))
                            Form_Main.Update_Progress_Bar(Form_Main.Label_Progress_File_Border, Form_Main.Label_Progress_File, file_Initial_Length, file_Initial_Length, True)
                            file_Finished = True
                        End If
                        Application.DoEvents()
                        ' Every fill character is below 128, so UTF-8 yields one byte per
                        ' character and str_Block.Length is also the byte count written.
                        file_D.Write(System.Text.Encoding.UTF8.GetBytes(str_Block), 0, str_Block.Length)
                        file_D.Flush()
                    Loop Until file_Finished = True
                    file_D.Flush()
                    file_D.Close()
                    file_D = Nothing
                    Application.DoEvents()
                Next int_Passes
            End If
            Return True
        Catch ex As Exception
            Update_LOG("ERROR [WipeFile(" & my_File & ")] [" & ex.Message & "]", False, "", False)
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Hides the original name before removing the file. The file is moved in place to a random
    ''' name, its contents are replaced, and then it is deleted.
    ''' </summary>
    Public Function Wipe_FileName(ByVal my_File As String) As Boolean
        Dim file_Info As System.IO.FileInfo
        Dim objWrite As System.IO.StreamWriter
        Dim i As Integer
        Dim myrandom As Random = New Random
        Dim str_randrep As String = ""
        Try
Reg_FileName:
            str_randrep = ""
            ' The new name has as many random uppercase letters as the old file name, extension
            ' included.
            For i = 1 To System.IO.Path.GetFileName(my_File).Length
                str_randrep = str_randrep & Chr(65 + (Int(myrandom.NextDouble * 26)))
            Next
            str_randrep = System.IO.Path.GetDirectoryName(my_File) & "\" & str_randrep
            ' If the random name already exists, a fresh name is drawn until one is free.
            If System.IO.File.Exists(str_randrep) Then
                Application.DoEvents()
                GoTo Reg_FileName
            End If
            file_Info = New System.IO.FileInfo(my_File)
            file_Info.MoveTo(str_randrep)
            System.Threading.Thread.Sleep(10)
            file_Info = Nothing
            ' Opening with append False truncates the file, so it holds a single Chr(0) when it is
            ' deleted.
            objWrite = New System.IO.StreamWriter(str_randrep, False)
            objWrite.Write(Chr(0))
            objWrite.Close()
            System.IO.File.Delete(str_randrep)
            Return True
        Catch ex As Exception
            Try
                Update_LOG("ERROR [Wipe_FileName(" & my_File & " -> " & str_randrep & ")] [" & ex.Message & "]", False, "", False)
                ' On any error the original path is deleted if it still exists. Every error path
                ' returns False, including the one that deletes the file, because the function
                ' then ends without setting a value.
                If System.IO.File.Exists(my_File) Then
                    System.IO.File.Delete(my_File)
                Else
                    Return False
                End If
            Catch ex2 As Exception
                Return False
            End Try
        End Try
    End Function
End Module
