' Stand-in for the board host (ex14.2ch.net) and the update host (updates.example), which
' can't be reached here. An HTTP proxy on 127.0.0.1 (the program reaches it through the
' http_proxy setting): GET http://<host>/<path> answers the file <host>/<path> under its
' data folder. A missing dat under /news4vip/dat/ answers the board's page for a fallen
' thread (もうずっと人大杉); anything else missing is 404.
' Usage: BoardServer.exe <port> <data folder>
Imports System.IO
Imports System.Net
Imports System.Net.Sockets
Imports System.Text
Imports System.Threading

Public Module BoardServer

  Sub Main(ByVal args As String())
    Start(CInt(args(0)), args(1))
    Thread.Sleep(Timeout.Infinite)
  End Sub

  ' Serves on a background thread.
  Public Sub Start(ByVal port As Integer, ByVal folder As String)
    Dim listener As New TcpListener(IPAddress.Loopback, port)
    listener.Start()
    Dim t As New Thread(Sub() Accept(listener, folder))
    t.IsBackground = True
    t.Start()
  End Sub

  Private Sub Accept(ByVal listener As TcpListener, ByVal folder As String)
    Do
      Using client As TcpClient = listener.AcceptTcpClient()
        Answer(client.GetStream(), folder)
      End Using
    Loop
  End Sub

  Private Sub Answer(ByVal stream As NetworkStream, ByVal folder As String)
    Dim reader As New StreamReader(stream, Encoding.ASCII)
    Dim request As String() = reader.ReadLine().Split(" "c)
    While reader.ReadLine() <> ""
    End While
    Dim address As New Uri(request(1))
    Dim file As String = Path.Combine(folder, address.Host + Uri.UnescapeDataString(address.AbsolutePath))
    Dim status As String = "200 OK"
    Dim body As Byte() = New Byte() {}
    If IO.File.Exists(file) Then
      body = IO.File.ReadAllBytes(file)
    ElseIf address.AbsolutePath.StartsWith("/news4vip/dat/") Then
      body = Encoding.GetEncoding(932).GetBytes("<html><head><title>もうずっと人大杉</title></head><body>もうずっと人大杉</body></html>")
    Else
      status = "404 Not Found"
    End If
    Dim head As Byte() = Encoding.ASCII.GetBytes("HTTP/1.0 " + status + vbCrLf + "Content-Length: " + body.Length.ToString() + vbCrLf + "Connection: close" + vbCrLf + vbCrLf)
    stream.Write(head, 0, head.Length)
    stream.Write(body, 0, body.Length)
  End Sub
End Module
