' Stand-in for the tax office's e-Faktur validation server, for tries and tests on this machine.
' Usage: mono EFakturServer.exe <port> <folder>
' A GET of any path answers with <folder>/<id>.xml, where <id> is the last path segment.

Imports System.IO
Imports System.Net
Imports System.Text

Module Program

    ' The reply for an id that has no file; the real server also answers this in XML.
    Const NotFoundXml As String = "<?xml version=""1.0"" encoding=""UTF-8""?>" &
        "<resValidateFakturPm><statusApproval>Faktur tidak ditemukan</statusApproval></resValidateFakturPm>"

    Function Main(ByVal args() As String) As Integer
        If args.Length <> 2 Then
            Console.Error.WriteLine("Usage: mono EFakturServer.exe <port> <folder>")
            Return 2
        End If
        Dim port As Integer = Integer.Parse(args(0))
        Dim folder As String = Path.GetFullPath(args(1))

        ' Listen on the loopback address only.
        Dim listener As New HttpListener()
        listener.Prefixes.Add("http://127.0.0.1:" & port & "/")
        listener.Start()
        Console.WriteLine("e-Faktur stand-in listens on http://127.0.0.1:" & port & "/ serving " & folder)

        ' Serve one request at a time until the process is killed.
        Do
            Dim context As HttpListenerContext = listener.GetContext()
            Try
                Answer(context, folder)
            Catch ex As Exception
                Console.Error.WriteLine("Error: " & ex.Message)
            End Try
        Loop
    End Function

    Sub Answer(ByVal context As HttpListenerContext, ByVal folder As String)
        Dim response As HttpListenerResponse = context.Response
        ' The id is the last segment of the path, without slashes.
        Dim id As String = context.Request.Url.AbsolutePath.TrimEnd("/"c)
        id = Uri.UnescapeDataString(id.Substring(id.LastIndexOf("/"c) + 1))

        Dim body As String = NotFoundXml
        Dim found As Boolean = False
        ' Refuse ids that could leave the folder or are not plain file names.
        If id <> "" AndAlso id.IndexOf("..") < 0 AndAlso id.IndexOfAny(New Char() {"/"c, "\"c, ":"c}) < 0 _
           AndAlso id.IndexOfAny(Path.GetInvalidFileNameChars()) < 0 Then
            Dim file As String = Path.Combine(folder, id & ".xml")
            If System.IO.File.Exists(file) Then
                body = System.IO.File.ReadAllText(file, Encoding.UTF8)
                found = True
            End If
        End If
        Console.WriteLine(context.Request.HttpMethod & " " & context.Request.Url.AbsolutePath & " -> " &
                          If(found, id & ".xml", "not found"))

        ' Always status 200 with an XML body, like the real server.
        Dim bytes() As Byte = New UTF8Encoding(False).GetBytes(body)
        response.StatusCode = 200
        response.ContentType = "application/xml; charset=utf-8"
        response.ContentLength64 = bytes.Length
        response.OutputStream.Write(bytes, 0, bytes.Length)
        response.OutputStream.Close()
    End Sub

End Module
