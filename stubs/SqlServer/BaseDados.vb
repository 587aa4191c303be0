' Part of the SQL Server stand-in: carries the T-SQL that Salários sends over to SQLite, which does
' the real work. It rewrites what SQLite does not take (IF EXISTS ... ELSE ..., Convert(real, x),
' INSERT without INTO) and gives each column of a result its declared SQL Server type.
Imports System.Globalization
Imports System.Text.RegularExpressions
Imports Microsoft.Data.Sqlite

''' <summary>
''' Runs the program's T-SQL against one SQLite file, which is built from the schema script when the
''' file does not yet exist, and every call is serialized through one lock on one open connection. A
''' leading IF [NOT] EXISTS is settled by a SELECT EXISTS query, and only the chosen branch runs.
''' Result values are recast by each column's declared type into int, bigint, real, float, datetime
''' or string. Unlike SQL Server, a Date parameter is stored as an integer made of its yyyyMMdd
''' digits, so its time of day is dropped.
''' </summary>
Friend Class BaseDados

    Private ReadOnly m_con As SqliteConnection
    Private ReadOnly m_trinco As New Object

    Public Sub New(ByVal strFicheiro As String, ByVal strEsquema As String)
        Dim bolNovo As Boolean = Not File.Exists(strFicheiro)
        m_con = New SqliteConnection("Data Source=" & strFicheiro)
        m_con.Open()
        If bolNovo Then
            Using cmd As SqliteCommand = m_con.CreateCommand()
                cmd.CommandText = File.ReadAllText(strEsquema)
                cmd.ExecuteNonQuery()
            End Using
        End If
    End Sub

    Public Function funExecutar(ByVal strSql As String, ByVal parâmetros As Dictionary(Of String, Object)) As List(Of Resultado)
        SyncLock m_trinco
            Dim resultados As New List(Of Resultado)
            subInstrução(strSql.Trim().TrimEnd(";"c).Trim(), parâmetros, resultados)
            Return resultados
        End SyncLock
    End Function

    ''' <summary>Runs one statement; IF [NOT] EXISTS (SELECT ...) a ELSE b runs a or b.</summary>
    Private Sub subInstrução(ByVal strSql As String, ByVal parâmetros As Dictionary(Of String, Object), ByVal resultados As List(Of Resultado))
        Dim mIf As Match = Regex.Match(strSql, "^IF\s+(NOT\s+)?EXISTS\s*\(", RegexOptions.IgnoreCase)
        If mIf.Success Then
            Dim intAbre As Integer = mIf.Index + mIf.Length - 1
            Dim intFecha As Integer = funFimParêntese(strSql, intAbre)
            Dim strCondição As String = strSql.Substring(intAbre + 1, intFecha - intAbre - 1)
            Dim strResto As String = strSql.Substring(intFecha + 1)
            Dim intElse As Integer = funProcurarPalavra(strResto, "ELSE")
            Dim strEntão As String = If(intElse < 0, strResto, strResto.Substring(0, intElse))
            Dim strSenão As String = If(intElse < 0, "", strResto.Substring(intElse + 4))
            Dim existe As Resultado = funCorrer("SELECT EXISTS(" & strCondição & ")", parâmetros)
            Dim bolExiste As Boolean = Convert.ToInt64(existe.Linhas(0)(0)) <> 0
            If mIf.Groups(1).Success Then bolExiste = Not bolExiste
            Dim strEscolha As String = If(bolExiste, strEntão, strSenão).Trim()
            If strEscolha <> "" Then subInstrução(strEscolha, parâmetros, resultados)
            Exit Sub
        End If
        resultados.Add(funCorrer(strSql, parâmetros))
    End Sub

    Private Function funCorrer(ByVal strSql As String, ByVal parâmetros As Dictionary(Of String, Object)) As Resultado
        Using cmd As SqliteCommand = m_con.CreateCommand()
            cmd.CommandText = funTraduzir(strSql)
            For Each kv As KeyValuePair(Of String, Object) In parâmetros
                If Regex.IsMatch(cmd.CommandText, Regex.Escape(kv.Key) & "(?![\w])", RegexOptions.IgnoreCase) Then
                    cmd.Parameters.AddWithValue(kv.Key, funValorSqlite(kv.Value))
                End If
            Next
            Dim r As New Resultado
            Using leitor As SqliteDataReader = cmd.ExecuteReader()
                If leitor.FieldCount = 0 Then
                    r.Contagem = Math.Max(leitor.RecordsAffected, 0)
                    Return r
                End If
                r.TemLinhas = True
                Dim bolPrimeira As Boolean = True
                While leitor.Read()
                    If bolPrimeira Then subColunas(leitor, r) : bolPrimeira = False
                    Dim linha(leitor.FieldCount - 1) As Object
                    For i As Integer = 0 To leitor.FieldCount - 1
                        linha(i) = funValorSaída(r.Colunas(i).Tipo, leitor.GetValue(i))
                    Next
                    r.Linhas.Add(linha)
                End While
                If bolPrimeira Then subColunas(leitor, r)
                r.Contagem = r.Linhas.Count
            End Using
            Return r
        End Using
    End Function

    Private Shared Sub subColunas(ByVal leitor As SqliteDataReader, ByVal r As Resultado)
        For i As Integer = 0 To leitor.FieldCount - 1
            Dim strDecl As String
            Try
                strDecl = leitor.GetDataTypeName(i).ToLowerInvariant()
            Catch ex As Exception
                strDecl = ""
            End Try
            Dim strTipo As String
            If strDecl = "int" Then
                strTipo = "int"
            ElseIf strDecl.StartsWith("int") Then
                strTipo = "bigint"
            ElseIf strDecl = "real" Then
                strTipo = "real"
            ElseIf strDecl.StartsWith("float") OrElse strDecl.StartsWith("double") Then
                strTipo = "float"
            ElseIf strDecl.StartsWith("date") Then
                strTipo = "datetime"
            Else
                strTipo = "nvarchar"
            End If
            r.Colunas.Add(New Coluna With {.Nome = leitor.GetName(i), .Tipo = strTipo})
        Next
    End Sub

#Region "Valores"

    ''' <summary>Dates are kept as yyyyMMdd numbers, as the program writes them.</summary>
    Private Shared Function funValorSqlite(ByVal v As Object) As Object
        ' A date becomes an integer, so two moments on the same day bind to the same value.
        If TypeOf v Is Date Then Return CLng(CDate(v).ToString("yyyyMMdd", CultureInfo.InvariantCulture))
        Return v
    End Function

    Private Shared Function funValorSaída(ByVal strTipo As String, ByVal v As Object) As Object
        If v Is Nothing OrElse TypeOf v Is DBNull Then Return DBNull.Value
        Dim n As Double
        Select Case strTipo
            Case "int", "bigint", "real", "float"
                If TypeOf v Is String Then
                    If Not Double.TryParse(CStr(v).Trim(), NumberStyles.Float, CultureInfo.InvariantCulture, n) Then Return DBNull.Value
                Else
                    n = Convert.ToDouble(v, CultureInfo.InvariantCulture)
                End If
                If strTipo = "int" Then Return CInt(Math.Round(n))
                If strTipo = "bigint" Then Return CLng(Math.Round(n))
                If strTipo = "real" Then Return CSng(n)
                Return n
            Case "datetime"
                Dim d As Date
                Dim s As String = Convert.ToString(v, CultureInfo.InvariantCulture).Trim()
                If Date.TryParseExact(s, "yyyyMMdd", CultureInfo.InvariantCulture, DateTimeStyles.None, d) Then Return d
                If Date.TryParse(s, CultureInfo.InvariantCulture, DateTimeStyles.None, d) Then Return d
                Return DBNull.Value
            Case Else
                If TypeOf v Is Double Then Return CDbl(v).ToString("R", CultureInfo.InvariantCulture)
                Return Convert.ToString(v, CultureInfo.InvariantCulture)
        End Select
    End Function

#End Region

#Region "Tradução"

    ''' <summary>Rewrites Convert(type, x) as CAST(x AS type) and INSERT t as INSERT INTO t.</summary>
    Private Shared Function funTraduzir(ByVal strSql As String) As String
        Do
            Dim m As Match = Regex.Match(strSql, "\bConvert\s*\(", RegexOptions.IgnoreCase)
            If Not m.Success Then Exit Do
            Dim intAbre As Integer = m.Index + m.Length - 1
            Dim intFecha As Integer = funFimParêntese(strSql, intAbre)
            Dim strDentro As String = strSql.Substring(intAbre + 1, intFecha - intAbre - 1)
            Dim intVírgula As Integer = strDentro.IndexOf(","c)
            Dim strTipo As String = strDentro.Substring(0, intVírgula).Trim().ToLowerInvariant()
            ' Unlike SQL Server, which converts to the named type, every target other than real,
            ' float… or int… becomes TEXT here, so Convert(datetime, x) or Convert(decimal, x)
            ' yields text rather than a date or a number.
            Dim strAfinidade As String = If(strTipo = "real" OrElse strTipo.StartsWith("float"), "REAL", If(strTipo.StartsWith("int"), "INTEGER", "TEXT"))
            strSql = strSql.Substring(0, m.Index) & "CAST(" & strDentro.Substring(intVírgula + 1) & " AS " & strAfinidade & ")" & strSql.Substring(intFecha + 1)
        Loop
        Return Regex.Replace(strSql, "^\s*INSERT\s+(?!INTO\b)", "INSERT INTO ", RegexOptions.IgnoreCase)
    End Function

    ''' <summary>The index of the parenthesis that closes the one at intAbre, passing over quoted text.</summary>
    Private Shared Function funFimParêntese(ByVal s As String, ByVal intAbre As Integer) As Integer
        Dim intNível As Integer = 0
        Dim i As Integer = intAbre
        While i < s.Length
            Select Case s(i)
                Case "'"c
                    i = s.IndexOf("'"c, i + 1)
                    If i < 0 Then Exit While
                Case "("c
                    intNível += 1
                Case ")"c
                    intNível -= 1
                    If intNível = 0 Then Return i
            End Select
            i += 1
        End While
        Throw New ErroSql("Incorrect syntax: unclosed parenthesis.")
    End Function

    ''' <summary>The index of a keyword outside quotes and parentheses, or -1.</summary>
    Private Shared Function funProcurarPalavra(ByVal s As String, ByVal palavra As String) As Integer
        Dim intNível As Integer = 0
        Dim i As Integer = 0
        While i < s.Length
            Dim c As Char = s(i)
            If c = "'"c Then
                i = s.IndexOf("'"c, i + 1)
                If i < 0 Then Return -1
            ElseIf c = "("c Then
                intNível += 1
            ElseIf c = ")"c Then
                intNível -= 1
            ElseIf intNível = 0 AndAlso String.Compare(s, i, palavra, 0, palavra.Length, StringComparison.OrdinalIgnoreCase) = 0 _
                AndAlso (i = 0 OrElse Not Char.IsLetterOrDigit(s(i - 1))) _
                AndAlso (i + palavra.Length >= s.Length OrElse Not Char.IsLetterOrDigit(s(i + palavra.Length))) Then
                Return i
            End If
            i += 1
        End While
        Return -1
    End Function

#End Region

End Class
