' Stand-in for the host server (a server of the maker's system): it listens on this machine at the port
' given as its argument and writes every line that a station sends it.
'   mono HostServer.exe 5150
Imports System.IO
Imports System.Net
Imports System.Net.Sockets
Imports System.Threading

Public Module HostServer

    Public Sub Main(Args As String())
        Dim Listener As New TcpListener(IPAddress.Loopback, CInt(Args(0)))
        Listener.Start()
        Console.WriteLine("Host server listening on 127.0.0.1:{0}", Args(0))
        Serve(Listener, Sub(Line) Console.WriteLine(Line))
    End Sub

    ''' <summary>Accepts stations until the listener stops, handing each line they send to Receive.</summary>
    Public Sub Serve(Listener As TcpListener, Receive As Action(Of String))
        Try
            Do
                Dim Client = Listener.AcceptTcpClient()
                Dim Reader As New Thread(Sub() ReadLines(Client, Receive)) With {.IsBackground = True}
                Reader.Start()
            Loop
        Catch ex As SocketException
        Catch ex As ObjectDisposedException
        End Try
    End Sub

    Private Sub ReadLines(Client As TcpClient, Receive As Action(Of String))
        Using Lines As New StreamReader(Client.GetStream())
            Do
                Dim Line = Lines.ReadLine()
                If Line Is Nothing Then Exit Do
                Receive(Line)
            Loop
        End Using
    End Sub

End Module
