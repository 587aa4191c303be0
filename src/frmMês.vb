Imports System.Data.SqlClient

''' <summary>
''' Monthly pay data. The calendar picks the month, the two buttons switch to the holiday (Mês 14) or
''' Christmas (Mês 13) bonus, and the selected employee's Mês record for that period is shown and
''' saved.
''' </summary>
Public Class frmMês

    ''' <summary>
    ''' Set to 30 by subFormataCalendário for every month, whatever its real length, so a February
    ''' record also gets a default DiasMês of 30.
    ''' </summary>
    Dim intDiasTotaisMês As Integer
    ''' <summary>
    ''' The active month's count of days that are neither weekends nor holidays, from
    ''' subFormataCalendário. It is the default DiasSubRefeição for a new month record. For example,
    ''' a 30-day month starting on a Monday with no holidays gives 22.
    ''' </summary>
    Dim intDiasÚteis As Integer
    ''' <summary>
    ''' "Férias", "Natal" or the month's number, as in frmDeclaraçãoRetençãoImpostos.
    ''' </summary>
    Dim strMês As String
    ''' <summary>
    ''' Stays empty until subCarregaValores looks up the selected name's number, and
    ''' subRebuildArvore empties it again. btnGravar refuses to save while it is empty.
    ''' </summary>
    Dim strNúmeroFuncionário As String = ""
    ''' <summary>
    ''' Set in Load's Finally, so any MonthChanged raised while Load is still running does nothing,
    ''' because Load runs the same steps itself. Being in Finally, it also lets month changes work
    ''' after a failed load.
    ''' </summary>
    Dim bolFimLoad As Boolean = False

#Region "Eventos do Form"

    ''' <summary>
    ''' The order matters: subFormataCalendário must run before any subCarregaValores, because it
    ''' sets the day counts that are used as defaults. The tree is then rebuilt for the month and
    ''' the fields are left blank until an employee is picked.
    ''' </summary>
    Private Sub frmMês_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            ' The form always opens on the current month's own period, not on a bonus.
            strMês = Today.Month.ToString
            Me.calMês.SelectDate(Today)
            Me.subFormataCalendário(Me.calMês.ActiveMonth.Year, Me.calMês.ActiveMonth.Month)
            Me.subRebuildArvore()
            Me.subLimpaValores()
        Catch ex As Exception
            modLog.subErro(ex)
        Finally
            ' In Finally, so the period buttons reflect strMês even when the load fails.
            subBotõesPeríodo(strMês, Me.btnMêsCorrente, Me.btnSubsídioFérias, Me.btnSubsídioNatal)
            bolFimLoad = True
        End Try
    End Sub

#End Region

#Region "Eventos dos controlos"

    ''' <summary>
    ''' A month change always goes back to that month's own period, recounts the days, lists that
    ''' month's employees and clears the fields. This happens because rebuilding the tree drops the
    ''' selection, so nothing is loaded until a new pick.
    ''' </summary>
    Private Sub calMês_MonthChanged(ByVal sender As Object, ByVal e As Pabo.Calendar.MonthChangedEventArgs) Handles calMês.MonthChanged
        Try
            If bolFimLoad Then
                strMês = Me.calMês.ActiveMonth.Month.ToString
                Me.subFormataCalendário(Me.calMês.ActiveMonth.Year, Me.calMês.ActiveMonth.Month)
                Me.subRebuildArvore()
                Me.subLimpaValores()
                subBotõesPeríodo(strMês, Me.btnMêsCorrente, Me.btnSubsídioFérias, Me.btnSubsídioNatal)
            End If
        Catch ex As Exception
            modLog.subErro(ex)
        End Try
    End Sub

    ''' <summary>
    ''' The period buttons keep the selected employee and only reload that employee's record for the
    ''' new period. The calendar still supplies the year.
    ''' </summary>
    Private Sub btnMêsCorrente_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMêsCorrente.Click
        strMês = Me.calMês.ActiveMonth.Month.ToString
        subBotõesPeríodo(strMês, Me.btnMêsCorrente, Me.btnSubsídioFérias, Me.btnSubsídioNatal)
        Me.subCarregaValores()
    End Sub

    ''' <summary>
    ''' Férias and Natal keep the active year, so the record is keyed by that year and the bonus
    ''' period.
    ''' </summary>
    Private Sub btnSubsídioFérias_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSubsídioFérias.Click
        strMês = "Férias"
        subBotõesPeríodo(strMês, Me.btnMêsCorrente, Me.btnSubsídioFérias, Me.btnSubsídioNatal)
        Me.subCarregaValores()
    End Sub

    Private Sub btnSubsídioNatal_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSubsídioNatal.Click
        strMês = "Natal"
        subBotõesPeríodo(strMês, Me.btnMêsCorrente, Me.btnSubsídioFérias, Me.btnSubsídioNatal)
        Me.subCarregaValores()
    End Sub

    ''' <summary>
    ''' Selecting the root node only clears the fields, because subCarregaValores stops there.
    ''' </summary>
    Private Sub tvwFuncionários_AfterSelect(ByVal sender As System.Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles tvwFuncionários.AfterSelect
        Me.subCarregaValores()
    End Sub

    ''' <summary>
    ''' Checks for a selected employee and valid fields, then writes one Mês record keyed by
    ''' employee, year and period.
    ''' </summary>
    Private Sub btnGravar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGravar.Click
        Try
            If Me.strNúmeroFuncionário = "" Then
                MsgBox("Seleccione um funcionário por favor.")
                Exit Sub
            End If
            ' Without this check, the CInt and CSng conversions below would throw on blank or
            ' non-numeric fields.
            If Not Me.funTestaValores() Then Exit Sub

            Dim strSql As String
            ' IF EXISTS, then UPDATE, else INSERT, all in one batch. Saving the same employee,
            ' year and period twice therefore overwrites the record rather than adding a second
            ' one.
            strSql = "IF EXISTS (SELECT * FROM Mês WHERE "
            strSql &= "NúmeroFuncionário=@NumeroFuncionario AND Ano=@Ano AND Mês=@Mes) "
            strSql &= "UPDATE Mês SET "
            strSql &= "DiasMês=@DiasMes, DiasBaixa=@DiasBaixa, DiasFérias=@DiasFerias, DiasFaltas=@DiasFaltas, "
            strSql &= "VencimentoBase=@VencimentoBase, DiasSubRefeição=@DiasSubRefeicao, SubRefeição=@SubRefeicao, TaxaIRS=@TaxaIRS "
            strSql &= "WHERE NúmeroFuncionário=@NumeroFuncionario AND Ano=@Ano AND Mês=@Mes "
            strSql &= "ELSE "
            ' The values follow the table's column order, as the INSERTs of the other forms do.
            strSql &= "INSERT INTO Mês VALUES (@NumeroFuncionario, @Ano, @Mes, @DiasMes, @DiasBaixa, @DiasFerias, @DiasFaltas, "
            strSql &= "@VencimentoBase, @DiasSubRefeicao, @SubRefeicao, @TaxaIRS)"

            Dim dbConn As New SqlConnection(Settings.strSQLConnection)
            Dim dbComm As New SqlCommand(strSql, dbConn)
            ' CInt rounds half to even, so a day field of 2.5, which passes funTestaValores, is
            ' stored as 2, and 3.5 as 4.
            dbComm.Parameters.AddWithValue("@NumeroFuncionario", CInt(Me.strNúmeroFuncionário))
            dbComm.Parameters.AddWithValue("@Ano", Me.calMês.ActiveMonth.Year)
            ' The Mês key is whatever funMêsDados returns for strMês and the active month. The
            ' same call is used when loading, so a saved record is found again.
            dbComm.Parameters.AddWithValue("@Mes", funMêsDados(strMês, Me.calMês.ActiveMonth.Month))
            dbComm.Parameters.AddWithValue("@DiasMes", CInt(Me.txbDiasMês.Text))
            dbComm.Parameters.AddWithValue("@DiasBaixa", CInt(Me.txbDiasBaixa.Text))
            dbComm.Parameters.AddWithValue("@DiasFerias", CInt(Me.txbDiasFérias.Text))
            dbComm.Parameters.AddWithValue("@DiasFaltas", CInt(Me.txbDiasFaltas.Text))
            ' CSng parses the text with the current culture's decimal separator, the same way
            ' funTestaValores' checks read it.
            dbComm.Parameters.AddWithValue("@VencimentoBase", CSng(Me.txbVencimentoBase.Text))
            dbComm.Parameters.AddWithValue("@DiasSubRefeicao", CInt(Me.txbDiasSubRefeição.Text))
            dbComm.Parameters.AddWithValue("@SubRefeicao", CSng(Me.txbSubRefeição.Text))
            ' Typed as a percentage and stored as a fraction, e.g. 11,5 becomes 0,115.
            dbComm.Parameters.AddWithValue("@TaxaIRS", CSng(Me.txbTaxaIRS.Text) / 100)
            dbConn.Open()
            dbComm.ExecuteNonQuery()
            dbConn.Close()

            dbConn = Nothing
            dbComm = Nothing
        Catch ex As Exception
            modLog.subErro(ex)
        End Try
    End Sub

#End Region

#Region "Funções e Acções do Formulário"



    ''' <summary>
    ''' Rebuilds the tree as one root, Tag "Funcionários", with one child per employee. A child's
    ''' Tag holds the trimmed name, which subCarregaValores uses to look up the employee's number.
    ''' </summary>
    Private Sub subRebuildArvore()
        Try
            Me.tvwFuncionários.Nodes.Clear()
            Me.strNúmeroFuncionário = ""

            ' The employees working in the month: admitted by its last day and not dismissed
            ' before its first, as in frmHorasExtras.
            Dim myQuery As String = "SELECT Nome FROM Funcionários WHERE "
            ' The dates are compared as yyyyMMdd text. For March 2024 this gives
            ' AdmitidoEm<='20240331'. The month is padded to two digits, and DaysInMonth is always
            ' 28 to 31, so the day is two digits too.
            myQuery += "AdmitidoEm<='" & Me.calMês.ActiveMonth.Year.ToString & Me.calMês.ActiveMonth.Month.ToString("00") & System.DateTime.DaysInMonth(Me.calMês.ActiveMonth.Year, Me.calMês.ActiveMonth.Month).ToString & "' AND "
            ' An empty RescindiuAfirmativo counts as not dismissed. Otherwise RescindiuEm must
            ' fall on or after the month's first day, for example '20240301'.
            myQuery += "(RescindiuAfirmativo='' OR "
            myQuery += "(RescindiuAfirmativo<>'' AND "
            myQuery += "RescindiuEm>='" & Me.calMês.ActiveMonth.Year.ToString & Me.calMês.ActiveMonth.Month.ToString("00") & "01')) "
            myQuery += "ORDER BY Nome ASC"

            Dim dsFuncionários As New DataSet
            Dim daFuncionários As New SqlDataAdapter(myQuery, Settings.strSQLConnection)
            daFuncionários.Fill(dsFuncionários, "Nome")

            ' BeginUpdate and EndUpdate stop the tree from redrawing once for each added node.
            Me.tvwFuncionários.BeginUpdate()
            Dim nodFuncionários As New TreeNode
            nodFuncionários.Text = "Funcionários"
            nodFuncionários.Tag = "Funcionários"
            Me.tvwFuncionários.Nodes.Add(nodFuncionários)
            For Each drFuncionário As DataRow In dsFuncionários.Tables("Nome").Rows
                Dim nodFuncionário As New TreeNode
                nodFuncionário.Text = drFuncionário("Nome").ToString.Trim
                nodFuncionário.Tag = drFuncionário("Nome").ToString.Trim
                nodFuncionários.Nodes.Add(nodFuncionário)
            Next
            Me.tvwFuncionários.EndUpdate()
        Catch ex As Exception
            modLog.subErro(ex)
        Finally
            ' In Finally, so the tree is still expanded after a failed query.
            Me.tvwFuncionários.ExpandAll()
        End Try
    End Sub

    ''' <summary>
    ''' Shows the selected employee's Mês record for the period, or a new month: DiasMês 30 and
    ''' the month's working days for the meal allowance (none for the two bonuses).
    ''' </summary>
    Private Sub subCarregaValores()
        ' The fields are cleared first, so a failure or a root selection leaves them blank rather
        ' than showing the previous employee's values.
        Try
            Me.subLimpaValores()
            If Me.tvwFuncionários.SelectedNode Is Nothing OrElse Me.tvwFuncionários.SelectedNode.Tag = "Funcionários" Then Exit Sub

            ' Every employee node is reset to white before the current one turns aqua, so only one
            ' node stays highlighted.
            For Each nodFuncionário As TreeNode In Me.tvwFuncionários.Nodes(0).Nodes
                nodFuncionário.BackColor = Color.White
            Next
            Me.tvwFuncionários.SelectedNode.BackColor = Color.Aqua

            Dim dbConn As New SqlConnection(Settings.strSQLConnection)
            ' The employee is found by name. If the name is missing, ExecuteScalar returns
            ' Nothing, ToString throws, and the error goes to modLog.subErro with the fields left
            ' blank.
            Dim dbComm As New SqlCommand("SELECT NúmeroFuncionário FROM Funcionários WHERE Nome=@Nome", dbConn)
            dbComm.Parameters.AddWithValue("@Nome", Me.tvwFuncionários.SelectedNode.Tag)
            dbConn.Open()
            Me.strNúmeroFuncionário = dbComm.ExecuteScalar().ToString.Trim

            ' These are the defaults for a period with no record: DiasMês 30, and working days for
            ' the meal allowance, or 0 for either bonus. The other fields stay blank, and a stored
            ' record overwrites all of them below.
            Me.txbDiasMês.Text = Me.intDiasTotaisMês.ToString
            Me.txbDiasSubRefeição.Text = If(strMês = "Férias" OrElse strMês = "Natal", 0, Me.intDiasÚteis).ToString

            ' Reuses dbConn, which is still open from the name lookup.
            dbComm = New SqlCommand("SELECT * FROM Mês WHERE NúmeroFuncionário=@NumeroFuncionario AND Ano=@Ano AND Mês=@Mes", dbConn)
            dbComm.Parameters.AddWithValue("@NumeroFuncionario", CInt(Me.strNúmeroFuncionário))
            dbComm.Parameters.AddWithValue("@Ano", Me.calMês.ActiveMonth.Year)
            dbComm.Parameters.AddWithValue("@Mes", funMêsDados(strMês, Me.calMês.ActiveMonth.Month))
            Dim dbRead As SqlDataReader = dbComm.ExecuteReader()
            If dbRead.Read() Then
                Me.txbDiasMês.Text = dbRead("DiasMês").ToString
                Me.txbDiasBaixa.Text = dbRead("DiasBaixa").ToString
                Me.txbDiasFérias.Text = dbRead("DiasFérias").ToString
                Me.txbDiasFaltas.Text = dbRead("DiasFaltas").ToString
                Me.txbVencimentoBase.Text = dbRead("VencimentoBase").ToString
                Me.txbDiasSubRefeição.Text = dbRead("DiasSubRefeição").ToString
                Me.txbSubRefeição.Text = dbRead("SubRefeição").ToString
                ' Reverses the division by 100 in btnGravar, so a stored 0.115 is shown again as
                ' about 11.5.
                Me.txbTaxaIRS.Text = (Convert.ToSingle(dbRead("TaxaIRS")) * 100).ToString
            End If
            dbRead.Close()
            dbConn.Close()
        Catch ex As Exception
            modLog.subErro(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Blanks only the eight value fields. The tree, the selection and strNúmeroFuncionário are
    ''' left as they are.
    ''' </summary>
    Private Sub subLimpaValores()
        For Each txb As TextBox In New TextBox() {Me.txbDiasMês, Me.txbDiasBaixa, Me.txbDiasFérias, Me.txbDiasFaltas, Me.txbVencimentoBase, Me.txbDiasSubRefeição, Me.txbSubRefeição, Me.txbTaxaIRS}
            txb.Text = ""
        Next
    End Sub

    ''' <summary>
    ''' Days from 0 to 31 with DiasMês above 0 (Declaração Ret. Impostos divides by it); amounts
    ''' and rate 0 or more.
    ''' </summary>
    Private Function funTestaValores() As Boolean
        Try
            For Each txb As TextBox In New TextBox() {Me.txbDiasMês, Me.txbDiasBaixa, Me.txbDiasFérias, Me.txbDiasFaltas, Me.txbDiasSubRefeição}
                ' Testing IsNumeric first keeps Convert.ToDecimal from throwing on text.
                If Not IsNumeric(txb.Text) Then
                    MsgBox("O número de dias (" & txb.Text & ") não é um número!")
                    Return False
                ElseIf Convert.ToDecimal(txb.Text) < 0 OrElse Convert.ToDecimal(txb.Text) > 31 Then
                    MsgBox("O número de dias (" & txb.Text & ") tem que estar entre 0 e 31!")
                    Return False
                End If
            Next
            ' Together with the range check above, this leaves DiasMês in the range above 0 and up
            ' to 31.
            If Convert.ToDecimal(Me.txbDiasMês.Text) <= 0 Then
                MsgBox("O número de dias do mês tem que ser superior a 0!")
                Return False
            End If
            For Each txb As TextBox In New TextBox() {Me.txbVencimentoBase, Me.txbSubRefeição, Me.txbTaxaIRS}
                If Not funTestaValorNãoNegativo(txb.Text, "") Then Return False
            Next
            Return True
        Catch ex As Exception
            modLog.subErro(ex)
            Return False
        End Try
    End Function

    Private Sub subFormataCalendário(ByVal Ano As Integer, ByVal Mês As Integer)
        'Marca no calendário os feriados e os fins-de-semana e conta os dias úteis do mês.
        Try
            ' DiasMês defaults to 30 for every month; only the working days are counted.
            Me.intDiasTotaisMês = 30
            Me.intDiasÚteis = 0

            ' Clears the previous month's marks so that colours from earlier months do not build
            ' up on the calendar.
            Me.calMês.ResetDateInfo()

            Dim datÂncora As Date = New Date(Ano, Mês, 1)
            ' A VB array bound is the upper index, so a 31-day month gets 32 elements, 0 to 31.
            ' The loop fills 1 to 31, and element 0 stays Nothing.
            Dim itemNovo(System.DateTime.DaysInMonth(Ano, Mês)) As Pabo.Calendar.DateItem

            For i As Integer = 1 To System.DateTime.DaysInMonth(Ano, Mês)
                itemNovo(i) = New Pabo.Calendar.DateItem
                ' A day counts as a holiday when funDiaFeriado returns non-empty text. A holiday
                ' is coloured orange even on a weekend and is never counted as a working day. A
                ' working day gets an item with no date or colour set.
                If funDiaFeriado(datÂncora) = "" Then
                    If datÂncora.DayOfWeek = DayOfWeek.Saturday Then
                        itemNovo(i).Date = datÂncora
                        itemNovo(i).BackColor1 = Color.LightBlue
                    ElseIf datÂncora.DayOfWeek = DayOfWeek.Sunday Then
                        itemNovo(i).Date = datÂncora
                        itemNovo(i).BackColor1 = Color.OrangeRed
                    Else
                        ' For example, a month with 23 weekdays and one holiday on a Thursday ends
                        ' with 22.
                        intDiasÚteis = intDiasÚteis + 1
                    End If
                Else
                    itemNovo(i).Date = datÂncora
                    itemNovo(i).BackColor1 = Color.Orange
                End If
                datÂncora = datÂncora.AddDays(1)
            Next

            Me.calMês.AddDateInfo(itemNovo)
        Catch ex As Exception
            modLog.subErro(ex)
        End Try
    End Sub

#End Region

End Class
