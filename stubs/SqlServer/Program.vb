' Stand-in for SQL Server, which cannot be had here. It listens on this machine's loopback for the
' TDS that Mono's SqlClient speaks, hands the program's T-SQL on to SQLite (one file given at
' start; a new file gets the schema src/Salários.sql) and sends the results back as SQL Server
' would. It also answers SQL Server Browser requests (SSRP, UDP 1434) for the SMO stand-in.
' Sign-in is not rebuilt: any login and password are accepted.
'
' Use: SqlServer <data.db> <schema.sql> [tcp port, 1433]
Imports System.Net
Imports System.Net.Sockets

Module Program

    Friend Const strNomeInstância As String = "MSSQLSERVER"

    Function Main(ByVal args As String()) As Integer
        If args.Length < 2 Then
            Console.Error.WriteLine("Use: SqlServer <data.db> <schema.sql> [tcp port]")
            Return 2
        End If
        Dim intPorta As Integer = If(args.Length > 2, Integer.Parse(args(2)), 1433)
        Dim bd As New BaseDados(args(0), args(1))

        Dim ouvintes As New List(Of TcpListener) From {New TcpListener(IPAddress.Loopback, intPorta)}
        If Socket.OSSupportsIPv6 Then ouvintes.Add(New TcpListener(IPAddress.IPv6Loopback, intPorta))
        For Each ouvinte As TcpListener In ouvintes.ToArray()
            Try
                ouvinte.Start()
                Dim t As New Thread(Sub() subAceitar(ouvinte, bd)) With {.IsBackground = True}
                t.Start()
            Catch ex As SocketException
                If ouvinte Is ouvintes(0) Then Throw
                ouvintes.Remove(ouvinte)
            End Try
        Next

        Dim tBrowser As New Thread(Sub() subBrowser(intPorta)) With {.IsBackground = True}
        tBrowser.Start()

        Console.WriteLine("SqlServer stand-in listening on 127.0.0.1:" & intPorta & ", data in " & args(0))
        Thread.Sleep(Timeout.Infinite)
        Return 0
    End Function

    Private Sub subAceitar(ByVal ouvinte As TcpListener, ByVal bd As BaseDados)
        Do
            Dim cliente As TcpClient = ouvinte.AcceptTcpClient()
            Dim t As New Thread(Sub()
                                    Try
                                        Using cliente
                                            Dim sessão As New SessãoTds(cliente.GetStream(), bd)
                                            sessão.subCorrer()
                                        End Using
                                    Catch ex As Exception
                                        Console.Error.WriteLine("connection ended: " & ex.Message)
                                    End Try
                                End Sub) With {.IsBackground = True}
            t.Start()
        Loop
    End Sub

    ''' <summary>SQL Server Browser: answers every request with this server's one instance.</summary>
    Private Sub subBrowser(ByVal intPorta As Integer)
        Try
            Using udp As New UdpClient(New IPEndPoint(IPAddress.Loopback, 1434))
                Do
                    Dim origem As New IPEndPoint(IPAddress.Any, 0)
                    Dim pedido As Byte() = udp.Receive(origem)
                    If pedido.Length = 0 OrElse pedido(0) < &H1 OrElse pedido(0) > &H4 Then Continue Do
                    Dim texto As String = "ServerName;" & Dns.GetHostName() & ";InstanceName;" & strNomeInstância & ";IsClustered;No;Version;15.0.2000.5;tcp;" & intPorta & ";;"
                    Dim dados As Byte() = Encoding.ASCII.GetBytes(texto)
                    Dim resposta(dados.Length + 2) As Byte
                    resposta(0) = &H5
                    resposta(1) = CByte(dados.Length And &HFF)
                    resposta(2) = CByte(dados.Length >> 8)
                    Array.Copy(dados, 0, resposta, 3, dados.Length)
                    udp.Send(resposta, resposta.Length, origem)
                Loop
            End Using
        Catch ex As SocketException
            Console.Error.WriteLine("SQL Server Browser not started: " & ex.Message)
        End Try
    End Sub

End Module
