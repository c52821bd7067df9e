' Stand-in for the six services' update addresses, reached through the http_proxy setting.
' Usage: ServiceStandIn.exe PORT RECORDFILE. It listens on 127.0.0.1 only, takes each POST to an
' update address with its Basic login and text, appends "host<TAB>login<TAB>text" to RECORDFILE
' and answers 200 with a small XML status; any other request gets 404.
Imports System.IO
Imports System.Net
Imports System.Net.Sockets
Imports System.Text
Imports System.Web

Module ServiceStandIn
    ' Update address of each service and the form field that holds the text.
    ReadOnly TextFields As New Dictionary(Of String, String) From {
        {"twitter.com/statuses/update.xml", "status"},
        {"api.jiwai.de/statuses/update.xml", "status"},
        {"api.zuosa.com/statuses/update.xml", "status"},
        {"api.fanfou.com/statuses/update.xml", "status"},
        {"api.buboo.tw/update.xml", "message"},
        {"api.digu.com/statuses/update.xml", "content"}}

    Sub Main(ByVal args() As String)
        Dim listener As New TcpListener(IPAddress.Loopback, CInt(args(0)))
        listener.Start()
        Do
            Using client = listener.AcceptTcpClient(), stream = client.GetStream()
                Try
                    Answer(stream, args(1))
                Catch ex As IOException
                End Try
            End Using
        Loop
    End Sub

    Private Sub Answer(ByVal stream As Stream, ByVal recordFile As String)
        Dim requestLine() As String = ReadLine(stream).Split(" "c)
        Dim headers As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)
        Dim line As String = ReadLine(stream)
        Do While line <> ""
            Dim colon As Integer = line.IndexOf(":"c)
            If colon > 0 Then headers(line.Substring(0, colon).Trim()) = line.Substring(colon + 1).Trim()
            line = ReadLine(stream)
        Loop
        Dim body(If(headers.ContainsKey("Content-Length"), CInt(headers("Content-Length")), 0) - 1) As Byte
        Dim count As Integer = 0
        Do While count < body.Length
            Dim n As Integer = stream.Read(body, count, body.Length - count)
            If n = 0 Then Exit Do
            count += n
        Loop

        Dim uri As Uri = Nothing
        Dim field As String = Nothing
        Dim login As String = Nothing
        If requestLine.Length = 3 AndAlso requestLine(0) = "POST" AndAlso Uri.TryCreate(requestLine(1), UriKind.Absolute, uri) _
            AndAlso TextFields.TryGetValue(uri.Host & uri.AbsolutePath, field) AndAlso headers.ContainsKey("Authorization") _
            AndAlso headers("Authorization").StartsWith("Basic ") Then
            Dim credentials As String = Encoding.UTF8.GetString(Convert.FromBase64String(headers("Authorization").Substring(6)))
            ' Only the part of the Basic login before the first colon is kept, and the password is
            ' never checked, so any password is accepted here, unlike the real services, which
            ' refuse a wrong one with an error status.
            login = credentials.Split(":"c)(0)
        End If
        If login Is Nothing Then
            Reply(stream, "404 Not Found", "<error>Not found</error>")
            Return
        End If
        Dim text As String = HttpUtility.ParseQueryString(Encoding.UTF8.GetString(body), Encoding.UTF8)(field)
        File.AppendAllText(recordFile, uri.Host & vbTab & login & vbTab & text & vbLf)
        Reply(stream, "200 OK", "<status><text>" & HttpUtility.HtmlEncode(text) & "</text><user>" & HttpUtility.HtmlEncode(login) & "</user></status>")
    End Sub

    Private Function ReadLine(ByVal stream As Stream) As String
        Dim bytes As New List(Of Byte)
        Dim b As Integer = stream.ReadByte()
        Do While b >= 0 AndAlso b <> 10
            If b <> 13 Then bytes.Add(CByte(b))
            b = stream.ReadByte()
        Loop
        Return Encoding.UTF8.GetString(bytes.ToArray())
    End Function

    Private Sub Reply(ByVal stream As Stream, ByVal status As String, ByVal xml As String)
        Dim content() As Byte = Encoding.UTF8.GetBytes("<?xml version=""1.0"" encoding=""UTF-8""?>" & xml)
        Dim head() As Byte = Encoding.ASCII.GetBytes("HTTP/1.1 " & status & vbCrLf & "Content-Type: application/xml; charset=utf-8" & vbCrLf &
            "Content-Length: " & content.Length & vbCrLf & "Connection: close" & vbCrLf & vbCrLf)
        stream.Write(head, 0, head.Length)
        stream.Write(content, 0, content.Length)
    End Sub
End Module
