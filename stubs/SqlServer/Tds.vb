' Part of the SQL Server stand-in: one TDS 7.4 connection. PRELOGIN is answered with no encryption,
' LOGIN7 is accepted, and SQL batches and RPC sp_executesql calls go to BaseDados.

''' <summary>One result of a statement: columns and rows, or only a row count.</summary>
Friend Class Resultado
    ''' <summary>
    ''' Reads each TDS message from the client, writes the reply as tokens into m_saída, and sends
    ''' that buffer as one response after each message, so a reply is built whole before any of it
    ''' goes out. Statements go to BaseDados, and each Resultado it returns becomes column metadata,
    ''' rows and a DONE token.
    ''' </summary>
    Public Colunas As New List(Of Coluna)
    Public Linhas As New List(Of Object())
    Public TemLinhas As Boolean
    Public Contagem As Long
End Class

Friend Class Coluna
    Public Nome As String
    ''' <summary>int, real, float, bigint, datetime or nvarchar.</summary>
    Public Tipo As String
End Class

Friend Class ErroSql
    Inherits Exception
    Public Sub New(ByVal mensagem As String)
        MyBase.New(mensagem)
    End Sub
End Class

Friend Class SessãoTds

    Private Const intTamanhoPacote As Integer = 4096
    Private ReadOnly m_stream As IO.Stream
    Private ReadOnly m_bd As BaseDados
    Private ReadOnly m_saída As New MemoryStream

    Public Sub New(ByVal stream As IO.Stream, ByVal bd As BaseDados)
        m_stream = stream
        m_bd = bd
    End Sub

    Public Sub subCorrer()
        Do
            Dim intTipo As Integer
            Dim mensagem As Byte() = funLerMensagem(intTipo)
            If mensagem Is Nothing Then Exit Sub
            Select Case intTipo
                ' The reply ignores the client's PRELOGIN and always says encryption is not
                ' supported, where SQL Server negotiates encryption from what the client asks for.
                Case &H12 : subPreLogin()
                Case &H10 : subLogin(mensagem)
                Case &H1 : subLote(mensagem)
                Case &H3 : subRpc(mensagem)
                Case &H6 : subDone(&H20, 0, False)
                Case Else : subDone(0, 0, False)
            End Select
            subEnviar()
        Loop
    End Sub

#Region "Pacotes"

    ''' <summary>Reads packets up to the one marked end of message; Nothing when the client closes.</summary>
    Private Function funLerMensagem(ByRef intTipo As Integer) As Byte()
        Dim corpo As New MemoryStream
        Do
            Dim cabeçalho As Byte() = funLerBytes(8)
            If cabeçalho Is Nothing Then Return Nothing
            intTipo = cabeçalho(0)
            Dim intComprimento As Integer = (CInt(cabeçalho(2)) << 8) Or cabeçalho(3)
            Dim dados As Byte() = funLerBytes(intComprimento - 8)
            If dados Is Nothing Then Return Nothing
            corpo.Write(dados, 0, dados.Length)
            If (cabeçalho(1) And &H1) <> 0 Then Exit Do
        Loop
        Return corpo.ToArray()
    End Function

    Private Function funLerBytes(ByVal n As Integer) As Byte()
        Dim b(n - 1) As Byte
        Dim lidos As Integer = 0
        While lidos < n
            Dim r As Integer = m_stream.Read(b, lidos, n - lidos)
            If r <= 0 Then Return Nothing
            lidos += r
        End While
        Return b
    End Function

    ''' <summary>Sends what was written as tabular-result packets (type 4).</summary>
    Private Sub subEnviar()
        Dim dados As Byte() = m_saída.ToArray()
        m_saída.SetLength(0)
        Dim pos As Integer = 0
        Dim intId As Integer = 1
        Do
            Dim n As Integer = Math.Min(intTamanhoPacote - 8, dados.Length - pos)
            Dim último As Boolean = pos + n >= dados.Length
            Dim pacote(n + 7) As Byte
            pacote(0) = &H4
            pacote(1) = If(último, CByte(1), CByte(0))
            pacote(2) = CByte((n + 8) >> 8)
            pacote(3) = CByte((n + 8) And &HFF)
            pacote(6) = CByte(intId And &HFF)
            Array.Copy(dados, pos, pacote, 8, n)
            m_stream.Write(pacote, 0, pacote.Length)
            pos += n
            intId += 1
            If último Then Exit Do
        Loop
        m_stream.Flush()
    End Sub

    Private Sub subB(ByVal ParamArray b As Byte())
        m_saída.Write(b, 0, b.Length)
    End Sub

    Private Sub subU16(ByVal v As Integer)
        subB(CByte(v And &HFF), CByte((v >> 8) And &HFF))
    End Sub

    Private Sub subU32(ByVal v As Long)
        subB(BitConverter.GetBytes(CUInt(v And &HFFFFFFFFL)))
    End Sub

    Private Sub subB_VarChar(ByVal s As String)
        subB(CByte(s.Length))
        subB(Encoding.Unicode.GetBytes(s))
    End Sub

    Private Sub subUS_VarChar(ByVal s As String)
        subU16(s.Length)
        subB(Encoding.Unicode.GetBytes(s))
    End Sub

#End Region

#Region "Início de sessão"

    Private Sub subPreLogin()
        ' VERSION, ENCRYPTION (2 = not supported), INSTOPT, THREADID, MARS (off).
        Dim opções As Byte()() = {New Byte() {15, 0, 7, &HD0, 0, 0}, New Byte() {2}, New Byte() {0}, New Byte() {0, 0, 0, 0}, New Byte() {0}}
        Dim intPos As Integer = opções.Length * 5 + 1
        For i As Integer = 0 To opções.Length - 1
            subB(CByte(i), CByte(intPos >> 8), CByte(intPos And &HFF), 0, CByte(opções(i).Length))
            intPos += opções(i).Length
        Next
        subB(&HFF)
        For Each o As Byte() In opções
            subB(o)
        Next
    End Sub

    Private Sub subLogin(ByVal login As Byte())
        Dim bolExtensão As Boolean = login.Length > 27 AndAlso (login(27) And &H10) <> 0
        ' The current database is always reported as Salários, whatever database the LOGIN7 names,
        ' where SQL Server switches to the requested database.
        subEnvChange(1, "Salários", "master")
        ' Collation Latin1_General_CI_AS.
        Dim colação As Byte() = {&H9, &H4, &HD0, &H0, &H34}
        subB(&HE3)
        subU16(3 + colação.Length)
        subB(7, CByte(colação.Length))
        subB(colação)
        subB(0)
        ' LOGINACK: SQL interface, TDS 7.4, program name and version.
        Dim nome As String = "Microsoft SQL Server"
        subB(&HAD)
        subU16(1 + 4 + 1 + nome.Length * 2 + 4)
        subB(1, &H74, 0, 0, &H4)
        subB_VarChar(nome)
        subB(15, 0, 7, &HD0)
        If bolExtensão Then subB(&HAE, &HFF)
        subEnvChange(4, intTamanhoPacote.ToString, intTamanhoPacote.ToString)
        subDone(0, 0, False)
    End Sub

    Private Sub subEnvChange(ByVal intTipo As Byte, ByVal novo As String, ByVal antigo As String)
        subB(&HE3)
        subU16(1 + 1 + novo.Length * 2 + 1 + antigo.Length * 2)
        subB(intTipo)
        subB_VarChar(novo)
        subB_VarChar(antigo)
    End Sub

#End Region

#Region "Pedidos"

    Private Shared Function funSaltarCabeçalhos(ByVal m As Byte()) As Integer
        ' ALL_HEADERS starts with its own total length.
        If m.Length < 4 Then Return 0
        Dim total As Integer = BitConverter.ToInt32(m, 0)
        If total < 4 OrElse total > m.Length Then Return 0
        Return total
    End Function

    Private Sub subLote(ByVal m As Byte())
        Dim p As Integer = funSaltarCabeçalhos(m)
        Dim strSql As String = Encoding.Unicode.GetString(m, p, m.Length - p)
        subExecutar(strSql, New Dictionary(Of String, Object)(StringComparer.OrdinalIgnoreCase), False)
    End Sub

    Private Sub subRpc(ByVal m As Byte())
        Dim p As Integer = funSaltarCabeçalhos(m)
        Dim intNome As Integer = BitConverter.ToUInt16(m, p)
        p += 2
        Dim strProc As String
        If intNome = &HFFFF Then
            strProc = If(BitConverter.ToUInt16(m, p) = 10, "sp_executesql", "proc " & BitConverter.ToUInt16(m, p))
            p += 2
        Else
            strProc = Encoding.Unicode.GetString(m, p, intNome * 2)
            p += intNome * 2
        End If
        p += 2 ' OptionFlags
        Dim valores As New List(Of KeyValuePair(Of String, Object))
        While p < m.Length
            Dim intLen As Integer = m(p)
            Dim strNome As String = Encoding.Unicode.GetString(m, p + 1, intLen * 2)
            p += 1 + intLen * 2 + 1
            valores.Add(New KeyValuePair(Of String, Object)(strNome, funLerValor(m, p)))
        End While
        If Not strProc.EndsWith("sp_executesql", StringComparison.OrdinalIgnoreCase) OrElse valores.Count = 0 Then
            ' Any procedure other than sp_executesql gets error 2812 here, where SQL Server would
            ' run the procedure.
            subErro("Could not find stored procedure '" & strProc & "'.", 2812)
            subDone(&H2, 0, False)
            Exit Sub
        End If
        Dim parâmetros As New Dictionary(Of String, Object)(StringComparer.OrdinalIgnoreCase)
        For i As Integer = 2 To valores.Count - 1
            parâmetros(valores(i).Key) = valores(i).Value
        Next
        subExecutar(CStr(valores(0).Value), parâmetros, True)
    End Sub

    ''' <summary>Reads one RPC parameter's TYPE_INFO and value.</summary>
    Private Shared Function funLerValor(ByVal m As Byte(), ByRef p As Integer) As Object
        Dim intTipo As Integer = m(p)
        p += 1
        Select Case intTipo
            Case &HE7, &HEF, &HA7, &HAF ' NVARCHAR, NCHAR, BIGVARCHAR, BIGCHAR
                Dim intMax As Integer = BitConverter.ToUInt16(m, p)
                p += 2 + 5
                Dim codificação As Encoding = If(intTipo = &HE7 OrElse intTipo = &HEF, Encoding.Unicode, Encoding.Latin1)
                If intMax = &HFFFF Then
                    Dim total As ULong = BitConverter.ToUInt64(m, p)
                    p += 8
                    If total = &HFFFFFFFFFFFFFFFFUL Then Return DBNull.Value
                    Dim partes As New MemoryStream
                    Do
                        Dim n As Integer = BitConverter.ToInt32(m, p)
                        p += 4
                        If n = 0 Then Exit Do
                        partes.Write(m, p, n)
                        p += n
                    Loop
                    Return codificação.GetString(partes.ToArray())
                End If
                Dim intLen As Integer = BitConverter.ToUInt16(m, p)
                p += 2
                If intLen = &HFFFF Then Return DBNull.Value
                Dim s As String = codificação.GetString(m, p, intLen)
                p += intLen
                Return s
            Case &H63, &H23 ' NTEXT, TEXT
                p += 4 + 5
                Dim intLen As Integer = BitConverter.ToInt32(m, p)
                p += 4
                If intLen = -1 Then Return DBNull.Value
                Dim s As String = If(intTipo = &H63, Encoding.Unicode, Encoding.Latin1).GetString(m, p, intLen)
                p += intLen
                Return s
            Case &H26, &H68, &H6D, &H6F ' INTN, BITN, FLTN, DATETIMN
                p += 1
                Dim intLen As Integer = m(p)
                p += 1
                Dim v As Object = DBNull.Value
                If intLen > 0 Then
                    Select Case intTipo
                        Case &H26, &H68
                            Select Case intLen
                                Case 1 : v = CLng(m(p))
                                Case 2 : v = CLng(BitConverter.ToInt16(m, p))
                                Case 4 : v = CLng(BitConverter.ToInt32(m, p))
                                Case Else : v = BitConverter.ToInt64(m, p)
                            End Select
                        Case &H6D
                            v = If(intLen = 4, CDbl(BitConverter.ToSingle(m, p)), BitConverter.ToDouble(m, p))
                        Case &H6F
                            Dim d As Date = New Date(1900, 1, 1).AddDays(BitConverter.ToInt32(m, p))
                            If intLen = 8 Then d = d.AddMilliseconds(BitConverter.ToUInt32(m, p + 4) * 10.0 / 3.0)
                            v = d
                    End Select
                End If
                p += intLen
                Return v
            Case &H6A, &H6C ' DECIMALN, NUMERICN
                p += 1
                Dim intEscala As Integer = m(p + 1)
                p += 2
                Dim intLen As Integer = m(p)
                p += 1
                If intLen = 0 Then Return DBNull.Value
                Dim valor As Decimal = 0
                For i As Integer = intLen - 1 To 1 Step -1
                    valor = valor * 256D + m(p + i)
                Next
                valor = valor / CDec(Math.Pow(10, intEscala))
                If m(p) = 0 Then valor = -valor
                p += intLen
                Return CDbl(valor)
            Case Else
                Throw New ErroSql("Parameter type 0x" & intTipo.ToString("X2") & " is not supported.")
        End Select
    End Function

    Private Sub subExecutar(ByVal strSql As String, ByVal parâmetros As Dictionary(Of String, Object), ByVal bolRpc As Boolean)
        Dim resultados As List(Of Resultado)
        Try
            resultados = m_bd.funExecutar(strSql, parâmetros)
        Catch ex As Exception
            Console.Error.WriteLine("error: " & ex.Message & " in: " & strSql)
            subErro(ex.Message, 50000)
            subDone(&H2, 0, bolRpc)
            If bolRpc Then subFimRpc()
            Exit Sub
        End Try
        For Each r As Resultado In resultados
            If r.TemLinhas Then subEscreverLinhas(r)
            subDone(&H10 Or If(bolRpc OrElse r IsNot resultados(resultados.Count - 1), 1, 0), r.Contagem, bolRpc, If(r.TemLinhas, &HC1, &HC3))
        Next
        If resultados.Count = 0 Then subDone(0, 0, bolRpc)
        If bolRpc Then subFimRpc()
    End Sub

    Private Sub subFimRpc()
        ' RETURNSTATUS 0 and DONEPROC.
        subB(&H79)
        subU32(0)
        subB(&HFE)
        subU16(0)
        subU16(0)
        subB(0, 0, 0, 0, 0, 0, 0, 0)
    End Sub

#End Region

#Region "Respostas"

    ''' <summary>DONE, or DONEINPROC within an RPC; SqlClient counts rows only where the command is not a SELECT (0xC1).</summary>
    Private Sub subDone(ByVal intEstado As Integer, ByVal lngContagem As Long, ByVal bolEmProc As Boolean, Optional ByVal intComando As Integer = &HC1)
        subB(If(bolEmProc, CByte(&HFF), CByte(&HFD)))
        subU16(intEstado)
        subU16(intComando)
        subB(BitConverter.GetBytes(lngContagem))
    End Sub

    Private Sub subErro(ByVal mensagem As String, ByVal intNúmero As Integer)
        Dim servidor As String = Net.Dns.GetHostName()
        subB(&HAA)
        subU16(4 + 1 + 1 + 2 + mensagem.Length * 2 + 1 + servidor.Length * 2 + 1 + 4)
        subU32(intNúmero)
        subB(1, 16)
        subUS_VarChar(mensagem)
        subB_VarChar(servidor)
        subB_VarChar("")
        subU32(1)
    End Sub

    Private Sub subEscreverLinhas(ByVal r As Resultado)
        subB(&H81)
        subU16(r.Colunas.Count)
        For Each c As Coluna In r.Colunas
            subU32(0)
            subU16(&H1) ' nullable
            Select Case c.Tipo
                Case "int" : subB(&H26, 4)
                Case "bigint" : subB(&H26, 8)
                Case "real" : subB(&H6D, 4)
                Case "float" : subB(&H6D, 8)
                Case "datetime" : subB(&H6F, 8)
                ' Any type other than these five is sent as nvarchar of up to 8000 bytes (4000
                ' characters), where SQL Server sends the column's own type.
                Case Else
                    subB(&HE7)
                    subU16(8000)
                    subB(&H9, &H4, &HD0, &H0, &H34)
            End Select
            subB_VarChar(c.Nome)
        Next
        For Each linha As Object() In r.Linhas
            subB(&HD1)
            For i As Integer = 0 To r.Colunas.Count - 1
                subEscreverValor(r.Colunas(i).Tipo, linha(i))
            Next
        Next
    End Sub

    Private Sub subEscreverValor(ByVal strTipo As String, ByVal v As Object)
        Dim bolNulo As Boolean = v Is Nothing OrElse TypeOf v Is DBNull
        Select Case strTipo
            Case "int", "bigint", "real", "float"
                If bolNulo Then
                    subB(0)
                ElseIf strTipo = "int" Then
                    subB(4) : subB(BitConverter.GetBytes(CInt(v)))
                ElseIf strTipo = "bigint" Then
                    subB(8) : subB(BitConverter.GetBytes(CLng(v)))
                ElseIf strTipo = "real" Then
                    subB(4) : subB(BitConverter.GetBytes(CSng(v)))
                Else
                    subB(8) : subB(BitConverter.GetBytes(CDbl(v)))
                End If
            Case "datetime"
                If bolNulo Then
                    subB(0)
                Else
                    Dim d As Date = CDate(v)
                    Dim base As New Date(1900, 1, 1)
                    subB(8)
                    subB(BitConverter.GetBytes(CInt((d.Date - base).TotalDays)))
                    subB(BitConverter.GetBytes(CUInt(Math.Round((d - d.Date).TotalMilliseconds * 0.3))))
                End If
            Case Else
                If bolNulo Then
                    subU16(&HFFFF)
                Else
                    Dim b As Byte() = Encoding.Unicode.GetBytes(Convert.ToString(v, Globalization.CultureInfo.InvariantCulture))
                    subU16(b.Length)
                    subB(b)
                End If
        End Select
    End Sub

#End Region

End Class
