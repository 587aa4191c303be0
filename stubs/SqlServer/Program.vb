' Stand-in for SQL Server, which cannot be had here. It listens on this machine's addresses, as SQL
' Server does, for the TDS that Mono's SqlClient speaks, hands the program's T-SQL on to SQLite (one
' file given at start; a new file gets the schema src/Salários.sql) and sends the results back as SQL
' Server would. It also answers SQL Server Browser requests (SSRP, UDP 1434) for the SMO stand-in:
' on port 1433 it is the default instance; on another port it is the named instance SALARIOS, which
' a client finds through the Browser.
' Sign-in is not rebuilt: any login and password are accepted.
'
' Use: SqlServer <data.db> <schema.sql> [tcp port, 1433]
Imports System.Net
Imports System.Net.Sockets

Module Program

    Function Main(ByVal args As String()) As Integer
        If args.Length < 2 Then
            Console.Error.WriteLine("Use: SqlServer <data.db> <schema.sql> [tcp port]")
            Return 2
        End If
        Dim intPorta As Integer = If(args.Length > 2, Integer.Parse(args(2)), 1433)
        Dim bd As New BaseDados(args(0), args(1))

        ' Every address of this machine, IPv4 and IPv6.
        Dim ouvinte As TcpListener = TcpListener.Create(intPorta)
        ouvinte.Start()
        Dim t As New Thread(Sub() subAceitar(ouvinte, bd)) With {.IsBackground = True}
        t.Start()

        subBrowser(intPorta)

        Console.WriteLine("SqlServer stand-in listening on port " & intPorta & ", data in " & args(0))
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

    ''' <summary>
    ''' SQL Server Browser on each IPv4 address of this machine's interfaces, where the name that it
    ''' answers with leads: answers every request with this server's one instance.
    ''' </summary>
    Private Sub subBrowser(ByVal intPorta As Integer)
        Dim strNomeInstância As String = If(intPorta = 1433, "MSSQLSERVER", "SALARIOS")
        Dim texto As String = "ServerName;" & Dns.GetHostName() & ";InstanceName;" & strNomeInstância & ";IsClustered;No;Version;15.0.2000.5;tcp;" & intPorta & ";;"
        ' SVR_RESP: 0x05, the text's 16-bit length, then the text.
        Dim dados As Byte() = Encoding.ASCII.GetBytes(texto)
        Dim resposta(dados.Length + 2) As Byte
        resposta(0) = &H5
        resposta(1) = CByte(dados.Length And &HFF)
        resposta(2) = CByte(dados.Length >> 8)
        Array.Copy(dados, 0, resposta, 3, dados.Length)
        For Each endereço As IPAddress In From i In NetworkInformation.NetworkInterface.GetAllNetworkInterfaces() From u In i.GetIPProperties().UnicastAddresses Where u.Address.AddressFamily = AddressFamily.InterNetwork Select u.Address
            Try
                Dim udp As New UdpClient(New IPEndPoint(endereço, 1434))
                Dim t As New Thread(Sub() subResponder(udp, resposta)) With {.IsBackground = True}
                t.Start()
            Catch ex As SocketException
                Console.Error.WriteLine("SQL Server Browser not started on " & endereço.ToString() & ": " & ex.Message)
            End Try
        Next
    End Sub

    Private Sub subResponder(ByVal udp As UdpClient, ByVal resposta As Byte())
        Do
            Dim origem As New IPEndPoint(IPAddress.Any, 0)
            Dim pedido As Byte() = udp.Receive(origem)
            If pedido.Length = 0 OrElse pedido(0) < &H1 OrElse pedido(0) > &H4 Then Continue Do
            udp.Send(resposta, resposta.Length, origem)
        Loop
    End Sub

End Module
