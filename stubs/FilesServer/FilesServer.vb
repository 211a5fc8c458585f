' Stand-in for the files server that Retr0 Tool downloads its programs from. On 127.0.0.1 and the
' port given, it answers GET /<name>/zip/master with a zip, made on the fly, of the folder <name>
' of the folder given, every entry under <name>-master/; anything else gets 404.
' Usage: FilesServer.exe PORT FOLDER
Imports System.IO
Imports System.IO.Compression
Imports System.Net

Public Module FilesServer
    Sub Main(args As String())
        Start(CInt(args(0)), args(1))
        Threading.Thread.Sleep(Threading.Timeout.Infinite)
    End Sub

    ''' <summary>Serves on a background thread until the listener is stopped.</summary>
    Public Function Start(port As Integer, folder As String) As HttpListener
        Dim listener As New HttpListener()
        listener.Prefixes.Add("http://127.0.0.1:" & port & "/")
        listener.Start()
        Dim serving As New Threading.Thread(
            Sub()
                Try
                    While True
                        Answer(listener.GetContext(), folder)
                    End While
                Catch When Not listener.IsListening
                End Try
            End Sub) With {.IsBackground = True}
        serving.Start()
        Return listener
    End Function

    Private Sub Answer(context As HttpListenerContext, folder As String)
        Dim parts As String() = context.Request.Url.AbsolutePath.Split("/"c)
        Dim source As String = Path.Combine(folder, parts(1))
        If context.Request.HttpMethod = "GET" AndAlso parts.Length = 4 AndAlso parts(2) = "zip" AndAlso
                parts(3) = "master" AndAlso parts(1) <> "" AndAlso Directory.Exists(source) Then
            Using zip As New MemoryStream()
                Using archive As New ZipArchive(zip, ZipArchiveMode.Create, True)
                    For Each file As String In Directory.GetFiles(source, "*", SearchOption.AllDirectories)
                        archive.CreateEntryFromFile(file, parts(1) & "-master/" & file.Substring(source.Length + 1))
                    Next
                End Using
                context.Response.ContentType = "application/zip"
                context.Response.ContentLength64 = zip.Length
                zip.WriteTo(context.Response.OutputStream)
            End Using
        Else
            context.Response.StatusCode = 404
        End If
        context.Response.Close()
    End Sub
End Module
