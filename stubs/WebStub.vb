' Stand-in for the program's web site, which can't be had here: it answers the update, MD5,
' stats and registration pages on 127.0.0.1 for one release exe.
' Start: mono WebStub.exe PORT RELEASE_EXE
Module WebStub
    Sub Main(ByVal args() As String)
        Dim release_Version As String = System.Reflection.AssemblyName.GetAssemblyName(args(1)).Version.ToString
        Dim release_MD5 As String
        Dim my_Listener As New System.Net.HttpListener
        Dim my_Context As System.Net.HttpListenerContext
        Dim my_Answer As String
        Using my_MD5 As System.Security.Cryptography.MD5 = System.Security.Cryptography.MD5.Create()
            release_MD5 = BitConverter.ToString(my_MD5.ComputeHash(System.IO.File.ReadAllBytes(args(1)))).Replace("-", "")
        End Using
        my_Listener.Prefixes.Add("http://127.0.0.1:" & args(0) & "/")
        my_Listener.Start()
        Console.WriteLine("WebStub: release " & release_Version & " on port " & args(0))
        Do
            my_Context = my_Listener.GetContext()
            Console.WriteLine(my_Context.Request.Url.PathAndQuery)
            my_Answer = ""
            Select Case my_Context.Request.Url.AbsolutePath
                Case "/version"
                    my_Answer = release_Version
                Case "/md5"
                    If my_Context.Request.QueryString("ver") = release_Version Then
                        my_Answer = release_MD5
                    Else
                        my_Context.Response.StatusCode = 404
                    End If
                Case "/stats"
                Case "/register"
                    ' A registration (licence) server stand-in: it refuses every code.
                    my_Answer = "N"
                Case Else
                    my_Context.Response.StatusCode = 404
            End Select
            Dim my_Bytes() As Byte = System.Text.Encoding.UTF8.GetBytes(my_Answer)
            my_Context.Response.OutputStream.Write(my_Bytes, 0, my_Bytes.Length)
            my_Context.Response.Close()
        Loop
    End Sub
End Module
