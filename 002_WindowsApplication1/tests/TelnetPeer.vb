''' <summary>A Telnet server on loopback for one session: asks for the login, then keeps the session open.
''' It points the stand-in's setting at itself.</summary>
Friend NotInheritable Class TelnetPeer
    Implements IDisposable

    Private ReadOnly listener As New TcpListener(IPAddress.Loopback, 0)
    Friend ReadOnly LoggedIn As New Threading.ManualResetEventSlim()
    Friend Login As String

    Friend Sub New()
        listener.Start()
        Environment.SetEnvironmentVariable("TELNET_STUB_TARGET", "127.0.0.1:" & CType(listener.LocalEndpoint, IPEndPoint).Port)
        Dim server As New Threading.Thread(AddressOf Serve) With {.IsBackground = True}
        server.Start()
    End Sub

    Private Sub Serve()
        Try
            Using client As TcpClient = listener.AcceptTcpClient(), stream As NetworkStream = client.GetStream()
                Dim prompt As Byte() = Encoding.ASCII.GetBytes("login: ")
                stream.Write(prompt, 0, prompt.Length)
                Dim line As New StringBuilder()
                Dim b As Integer = stream.ReadByte()
                While b >= 0 AndAlso b <> 10
                    line.Append(ChrW(b))
                    b = stream.ReadByte()
                End While
                Login = line.ToString().TrimEnd(ControlChars.Cr)
                LoggedIn.Set()
                stream.ReadByte()
            End Using
        Catch ex As Exception
        End Try
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        listener.Stop()
    End Sub
End Class
