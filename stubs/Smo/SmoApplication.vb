' Stand-in for SMO's SmoApplication (Microsoft.SqlServer.Management.Smo): only the two server list
' functions that clsSqlServer calls. The real package loads under Mono, but both calls throw there.
' They ask the SQL Server Browser (SSRP, UDP port 1434) and wait a bounded time for the answers.
' For the local network, this machine stands in for it: the request goes to this machine alone and
' nothing is sent past it.
Imports System.Net
Imports System.Net.Sockets
Imports System.Text

Namespace Microsoft.SqlServer.Management.Smo

    Public NotInheritable Class SmoApplication

        Private Const intPortaBrowser As Integer = 1434
        Private Const intEsperaMs As Integer = 1000

        Private Sub New()
        End Sub

        ''' <summary>The instances on the local network: this machine stands in for it.</summary>
        Public Shared Function EnumAvailableSqlServers() As DataTable
            Return funPerguntar(IPAddress.Loopback)
        End Function

        ''' <summary>The instances that the named computer's SQL Server Browser answers with.</summary>
        Public Shared Function EnumAvailableSqlServers(ByVal name As String) As DataTable
            Dim endereço As IPAddress = Nothing
            Try
                endereço = Array.Find(Dns.GetHostAddresses(name), Function(a) a.AddressFamily = AddressFamily.InterNetwork)
            Catch ex As SocketException
            End Try
            Return funPerguntar(endereço)
        End Function

        Private Shared Function funPerguntar(ByVal endereço As IPAddress) As DataTable
            Dim dt As New DataTable("SqlServers")
            dt.Columns.Add("Name", GetType(String))
            dt.Columns.Add("Server", GetType(String))
            dt.Columns.Add("Instance", GetType(String))
            dt.Columns.Add("IsClustered", GetType(Boolean))
            dt.Columns.Add("IsLocal", GetType(Boolean))
            If endereço Is Nothing Then Return dt

            Using udp As New UdpClient(AddressFamily.InterNetwork)
                ' CLNT_UCAST_EX: every instance of that computer.
                udp.Send(New Byte() {&H3}, 1, New IPEndPoint(endereço, intPortaBrowser))
                Dim limite As Date = Now.AddMilliseconds(intEsperaMs)
                Do
                    Dim resta As Integer = CInt((limite - Now).TotalMilliseconds)
                    If resta <= 0 Then Exit Do
                    udp.Client.ReceiveTimeout = resta
                    Dim origem As New IPEndPoint(IPAddress.Any, 0)
                    Dim resposta As Byte()
                    Try
                        resposta = udp.Receive(origem)
                    Catch ex As SocketException
                        Exit Do
                    End Try
                    ' SVR_RESP: 0x05, a 16-bit length, then "key;value;...;;" records.
                    If resposta.Length < 3 OrElse resposta(0) <> &H5 Then Continue Do
                    subLerInstâncias(Encoding.ASCII.GetString(resposta, 3, resposta.Length - 3), endereço, dt)
                    Exit Do
                Loop
            End Using
            Return dt
        End Function

        Private Shared Sub subLerInstâncias(ByVal texto As String, ByVal endereço As IPAddress, ByVal dt As DataTable)
            For Each registo As String In texto.Split(New String() {";;"}, StringSplitOptions.RemoveEmptyEntries)
                Dim campos As String() = registo.Split(";"c)
                Dim valores As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)
                For i As Integer = 0 To campos.Length - 2 Step 2
                    valores(campos(i)) = campos(i + 1)
                Next
                If Not valores.ContainsKey("ServerName") Then Continue For
                Dim servidor As String = valores("ServerName")
                Dim instância As String = If(valores.ContainsKey("InstanceName"), valores("InstanceName"), "")
                If instância.Equals("MSSQLSERVER", StringComparison.OrdinalIgnoreCase) Then instância = ""
                Dim local As Boolean = IPAddress.IsLoopback(endereço) OrElse servidor.Equals(Dns.GetHostName(), StringComparison.OrdinalIgnoreCase)
                Dim clustered As Boolean = valores.ContainsKey("IsClustered") AndAlso valores("IsClustered").Equals("Yes", StringComparison.OrdinalIgnoreCase)
                dt.Rows.Add(If(instância = "", servidor, servidor & "\" & instância), servidor, instância, clustered, local)
            Next
        End Sub

    End Class

End Namespace
