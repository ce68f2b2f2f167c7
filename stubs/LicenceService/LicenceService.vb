' Stand-in for the licence service behind DayLic.MakeLicense, whose fixed address is never
' called. It listens on 127.0.0.1 only, at the port of the setting http_proxy, which points the
' program's web client at it, and answers every MakeLicense operation with an empty result: it
' always refuses.
Imports System.IO
Imports System.Net
Imports System.Net.Sockets
Imports System.Text

Module LicenceService
    Sub Main()
        Dim listener As New TcpListener(IPAddress.Loopback, New Uri(Environment.GetEnvironmentVariable("http_proxy")).Port)
        listener.Start()
        Console.WriteLine("Licence service stand-in on " & listener.LocalEndpoint.ToString())
        Do
            Using client As TcpClient = listener.AcceptTcpClient()
                Answer(client.GetStream())
            End Using
        Loop
    End Sub

    ' Reads one SOAP request and answers it with the operation's response holding an empty result.
    Sub Answer(ByVal stream As NetworkStream)
        Dim reader As New StreamReader(stream, Encoding.GetEncoding(28591))
        Dim operation As String = "", length As Integer = 0, line As String = reader.ReadLine()
        Do While Not String.IsNullOrEmpty(line)
            Dim colon As Integer = line.IndexOf(":"c)
            Dim name As String = If(colon > 0, line.Substring(0, colon).Trim().ToLowerInvariant(), "")
            Dim value As String = If(colon > 0, line.Substring(colon + 1).Trim(), "")
            If name = "soapaction" Then operation = value.Trim(""""c).Split("/"c).Last()
            If name = "content-length" Then length = CInt(value)
            If name = "expect" Then Send(stream, "HTTP/1.1 100 Continue" & vbCrLf & vbCrLf)
            line = reader.ReadLine()
        Loop
        Dim body(length - 1) As Char
        Dim read As Integer = 0
        Do While read < length
            read += reader.Read(body, read, length - read)
        Loop
        Console.WriteLine(operation & ": " & New String(body))
        Dim xml As String = "<?xml version=""1.0"" encoding=""utf-8""?><soap:Envelope xmlns:soap=""http://schemas.xmlsoap.org/soap/envelope/""><soap:Body>" &
            "<" & operation & "Response xmlns=""http://tempuri.org/DayLicense/MakeLicense""><" & operation & "Result /></" & operation & "Response></soap:Body></soap:Envelope>"
        Send(stream, "HTTP/1.1 200 OK" & vbCrLf & "Content-Type: text/xml; charset=utf-8" & vbCrLf & "Content-Length: " & xml.Length & vbCrLf &
             "Connection: close" & vbCrLf & vbCrLf & xml)
    End Sub

    Sub Send(ByVal stream As NetworkStream, ByVal text As String)
        Dim bytes() As Byte = Encoding.UTF8.GetBytes(text)
        stream.Write(bytes, 0, bytes.Length)
    End Sub
End Module
