' Stand-in for the two servers ScreenSnap calls, on 127.0.0.1 and the port given first on the command
' line (WebHost.exe PORT FOLDER):
' - the image host: a POST with an "Authorization: Client-ID ..." header and the form field "image"
'   (base64) keeps the image and answers JSON with its "link", slashes escaped as \/, ending in .jpg;
'   without the header it is refused with an answer that holds no link. GET serves a kept image by
'   its link, with or without the .jpg;
' - the update server: GET serves the files of FOLDER, such as the version file.
Imports System.IO
Imports System.Net

Module WebHost

    Private ReadOnly Images As New Dictionary(Of String, Byte())

    Sub Main(Arguments As String())
        Dim Folder As String = Path.GetFullPath(Arguments(1))
        Dim Listener As New HttpListener()
        Listener.Prefixes.Add($"http://127.0.0.1:{Arguments(0)}/")
        Listener.Start()
        Do
            Dim Context As HttpListenerContext = Listener.GetContext()
            Try
                Answer(Context.Request, Context.Response, Folder)
            Catch Problem As Exception
                Context.Response.StatusCode = 500
            End Try
            Context.Response.Close()
        Loop
    End Sub

    Private Sub Answer(Request As HttpListenerRequest, Response As HttpListenerResponse, Folder As String)
        Dim Name As String = Uri.UnescapeDataString(Request.Url.AbsolutePath.TrimStart("/"c))
        Dim Body As Byte()
        If Request.HttpMethod = "POST" Then
            Response.ContentType = "application/json"
            If Not ("" & Request.Headers("Authorization")).StartsWith("Client-ID ") Then
                Response.StatusCode = 401
                Body = Text.Encoding.ASCII.GetBytes("{""data"":{""error"":""Authentication required""},""success"":false,""status"":401}")
            Else
                Dim Fields As New Dictionary(Of String, String)
                For Each Field As String In New StreamReader(Request.InputStream).ReadToEnd().Split("&"c)
                    Fields(WebUtility.UrlDecode(Field.Split("="c)(0))) = WebUtility.UrlDecode(Field.Substring(Field.IndexOf("="c) + 1))
                Next
                Dim Id As String = Guid.NewGuid().ToString("N").Substring(0, 7)
                Images(Id) = Convert.FromBase64String(Fields("image"))
                Body = Text.Encoding.ASCII.GetBytes($"{{""data"":{{""id"":""{Id}"",""link"":""http:\/\/{Request.Url.Authority}\/{Id}.jpg""}},""success"":true,""status"":200}}")
            End If
        ElseIf Images.ContainsKey(Path.GetFileNameWithoutExtension(Name)) Then
            Response.ContentType = "image/jpeg"
            Body = Images(Path.GetFileNameWithoutExtension(Name))
        ElseIf File.Exists(Path.Combine(Folder, Name)) Then
            Body = File.ReadAllBytes(Path.Combine(Folder, Name))
        Else
            Response.StatusCode = 404
            Body = New Byte() {}
        End If
        Response.OutputStream.Write(Body, 0, Body.Length)
    End Sub
End Module
