Imports System.Net
Imports System.Net.Sockets
Imports System.Text

Public Class ProcessTests

    ''' <summary>
    ''' The executable is looked up in the test assembly's base directory, so it must be copied into
    ''' the test output folder.
    ''' </summary>
    Private Shared ReadOnly Exe As String = IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "SapGuiController.exe")

    Private Shared Function StartExe(ByVal arguments As String) As Process
        ' The program runs under mono, and its path is quoted so that spaces in the directory stay
        ' one argument.
        Dim info As New ProcessStartInfo("mono", """" & Exe & """ " & arguments)
        info.UseShellExecute = False
        info.RedirectStandardInput = True
        info.RedirectStandardOutput = True
        Return Process.Start(info)
    End Function

    Private Shared Sub Send(ByVal sock As Socket, ByVal text As String)
        ' Each message ends with a NUL byte, which is the terminator Receive stops on.
        sock.Send(Encoding.UTF8.GetBytes(text & vbNullChar))
    End Sub

    Private Shared Function Receive(ByVal sock As Socket) As String
        Dim buffer As New IO.MemoryStream()
        Dim one(0) As Byte
        ' Reads one byte at a time until a NUL arrives or the peer closes (Receive returns 0), so
        ' the terminator is never part of the result.
        While sock.Receive(one) = 1 AndAlso one(0) <> 0
            buffer.WriteByte(one(0))
        End While
        Return Encoding.UTF8.GetString(buffer.ToArray())
    End Function

    <Fact>
    Public Sub WithoutPortPrintsBannerAndEnds()
        Using proc As Process = StartExe("")
            ' Closing stdin before reading lets the program finish after printing its banner line.
            proc.StandardInput.Close()
            Dim banner As String = proc.StandardOutput.ReadLine()
            Assert.True(proc.WaitForExit(20000))
            Assert.Contains("SapGuiController", banner)
        End Using
    End Sub

    <Fact>
    Public Sub WithPortRunsRequestsUntilStop()
        ' Port 0 lets the OS choose a free port, which is read back below and passed as the
        ' program's only argument.
        Dim listener As New TcpListener(IPAddress.Loopback, 0)
        listener.Start()
        Dim port As Integer = CType(listener.LocalEndpoint, IPEndPoint).Port
        Using proc As Process = StartExe(CStr(port))
            listener.Server.ReceiveTimeout = 20000
            ' The program connects back twice: first a control connection, which is sent "start",
            ' then a worker connection.
            Using control As Socket = listener.AcceptSocket()
                Send(control, "start")
                Using worker As Socket = listener.AcceptSocket()
                    worker.ReceiveTimeout = 20000
                    ' Fields are separated by form feeds, and this request must get a reply
                    ' starting with EXCEPTION.
                    Send(worker, "0" & vbFormFeed & "50" & vbFormFeed & "99999" & vbFormFeed & "Length")
                    Assert.StartsWith("EXCEPTION", Receive(worker))
                    Send(worker, "0" & vbFormFeed & "3")
                    ' The "stop" reply ends the worker exchange, and sending "stop" on the control
                    ' socket next lets the process exit within the wait.
                    Assert.Equal("stop", Receive(worker))
                End Using
                Send(control, "stop")
                Assert.True(proc.WaitForExit(20000))
            End Using
        End Using
        listener.Stop()
    End Sub
End Class
