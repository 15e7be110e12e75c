' Stand-in for the maker's server, for hiddis on this machine: an HttpListener on 127.0.0.1.
' Usage: mono server.exe <port> <setup folder> <outbox file>
'   /core-public/scripts4apps/connect.pl (POST action=...): "Updates" answers from the setup file in the setup
'       folder (its version from its name, such as Hidden_Disk_1.05.exe); every licence action is refused.
'   /core-public/scripts4apps/hiddis-pass-recovery.pl?email=...&np=...: adds "email<TAB>password" to the outbox file.
'   /setup/<file name>: the setup file itself.
Module Program

    Sub Main(ByVal args() As String)
        Dim listener As New Net.HttpListener
        listener.Prefixes.Add("http://127.0.0.1:" & args(0) & "/")
        listener.Start()
        Console.WriteLine("Server stand-in on http://127.0.0.1:" & args(0) & "/")
        Do
            Dim context As Net.HttpListenerContext = listener.GetContext()
            Dim answer() As Byte
            Try
                answer = respond(context.Request, args(1), args(2))
                If answer Is Nothing Then
                    context.Response.StatusCode = 404
                    answer = Text.Encoding.UTF8.GetBytes("Not found")
                End If
            Catch ex As Exception
                context.Response.StatusCode = 500
                answer = Text.Encoding.UTF8.GetBytes(ex.Message)
            End Try
            context.Response.ContentLength64 = answer.Length
            context.Response.OutputStream.Write(answer, 0, answer.Length)
            context.Response.Close()
        Loop
    End Sub

    Private Function respond(ByVal request As Net.HttpListenerRequest, ByVal setupFolder As String, ByVal outboxFile As String) As Byte()
        Dim path As String = request.Url.AbsolutePath
        If path.StartsWith("/setup/") Then Return IO.File.ReadAllBytes(IO.Path.Combine(setupFolder, IO.Path.GetFileName(Uri.UnescapeDataString(path))))
        If path = "/core-public/scripts4apps/hiddis-pass-recovery.pl" Then
            IO.File.AppendAllText(outboxFile, request.QueryString("email") & vbTab & request.QueryString("np") & vbLf)
            Return Text.Encoding.UTF8.GetBytes("[OK]")
        End If
        If path = "/core-public/scripts4apps/connect.pl" Then
            Dim form As Specialized.NameValueCollection = Web.HttpUtility.ParseQueryString(New IO.StreamReader(request.InputStream).ReadToEnd())
            Return Text.Encoding.UTF8.GetBytes(connect(form("action"), setupFolder, request.Url.Authority))
        End If
        Return Nothing
    End Function

    ' The answer: NAME=VALUE lines; ERROR=text when the action fails
    Private Function connect(ByVal action As String, ByVal setupFolder As String, ByVal authority As String) As String
        If action = "Updates" Then
            For Each setupFile As IO.FileInfo In New IO.DirectoryInfo(setupFolder).GetFiles()
                Dim version As Text.RegularExpressions.Match = Text.RegularExpressions.Regex.Match(setupFile.Name, "\d+\.\d+")
                If version.Success Then
                    Return "System-Version=" & version.Value & vbLf &
                        "System-SetupEXE=http://" & authority & "/setup/" & Uri.EscapeDataString(setupFile.Name) & vbLf &
                        "System-SetupSize=" & setupFile.Length & vbLf &
                        "System-ReleaseDate=" & CLng((setupFile.LastWriteTimeUtc - New DateTime(1970, 1, 1)).TotalSeconds)
                End If
            Next
            Return "ERROR=No setup has been published."
        End If
        If action.StartsWith("Activation:") Then Return "System-ActivationResult=2" & vbLf & "System-ActivationStatus=0"
        Return "System-ActivationStatus=0" & vbLf & "ERROR=The licence server refused: " & action
    End Function
End Module
