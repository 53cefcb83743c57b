' Stand-in for the test tool that starts and drives SapGuiController, which can't be had here. It
' does the host's part and no more: it listens on a free loopback port, starts
' SapGuiController.exe under mono with that port, sends "start" on the control connection and
' takes the worker connection. Each line read from standard input is one request, its fields
' split by "|"; the reply is printed. When input ends it sends "stop" and waits for the program.

Imports System.Net
Imports System.Net.Sockets
Imports System.Text

Module Peer

    Sub Send(ByVal sock As Socket, ByVal text As String)
        Dim bytes As Byte() = Encoding.UTF8.GetBytes(text & vbNullChar)
        sock.Send(bytes)
    End Sub

    Function Receive(ByVal sock As Socket) As String
        Dim reply As New IO.MemoryStream()
        Dim one(0) As Byte
        While sock.Receive(one) = 1 AndAlso one(0) <> 0
            reply.WriteByte(one(0))
        End While
        Return Encoding.UTF8.GetString(reply.ToArray())
    End Function

    Sub Main()
        Dim listener As New TcpListener(IPAddress.Loopback, 0)
        listener.Start()
        Dim port As Integer = CType(listener.LocalEndpoint, IPEndPoint).Port
        Dim exe As String = IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "SapGuiController.exe")
        Dim info As New ProcessStartInfo("mono", """" & exe & """ " & port)
        info.UseShellExecute = False
        Using controller As Process = Process.Start(info)
            Using control As Socket = listener.AcceptSocket()
                Send(control, "start")
                Using worker As Socket = listener.AcceptSocket()
                    Dim line As String = Console.ReadLine()
                    While line IsNot Nothing
                        Send(worker, line.Replace("|", vbFormFeed))
                        Console.WriteLine(Receive(worker))
                        line = Console.ReadLine()
                    End While
                End Using
                Send(control, "stop")
            End Using
            controller.WaitForExit()
        End Using
        listener.Stop()
    End Sub

End Module
