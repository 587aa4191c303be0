' Records overtime per employee and day for the month shown in calMês, and keeps one overtime
' total per employee and month. Load marks the calendar and lists in the tree the employees active
' that month. Selecting an employee loads that month's HorasExtras rows into the grid; when there
' are none, the normal hourly value is derived from the employee's base salary in the Mês table.
' Clicking or moving in the grid copies the current row into the three text boxes. btnGravar
' validates the inputs, writes them back into the grid, upserts every grid row and then the month
' total, and reloads from the database. The shared fields carry the employee number, the reference
' hourly value and the edited row index between these steps.
Imports System.Globalization
Imports System.Math
Public Class frmHorasExtras

    Dim intDiasTotaisMês As Integer
    ''' <summary>
    ''' Incremented by subFormataCalendário for each day of the month that is neither a holiday nor
    ''' a Saturday or Sunday.
    ''' </summary>
    Dim intDiasÚteis As Integer
    ''' <summary>
    ''' Set by subCarregaValores from the loaded rows or from the Mês table, and cleared when the
    ''' user declines to fill the month. funValoresEditados uses it as the employee number of any
    ''' row it adds.
    ''' </summary>
    Dim strNúmeroFuncionário As String
    ''' <summary>
    ''' Reference normal hourly value. It comes from the last loaded row, from the salary formula in
    ''' subCarregaValores, or from the row put into the inputs. subComparaValorHoraNormal and
    ''' funTestaValores compare txbValorHoraNormal against it, and btnCorrigir restores it.
    ''' </summary>
    Dim sglValorHoraNormal As Single
    ''' <summary>
    ''' The grid row that a click or key last put into the inputs, or -1. funValoresEditados writes
    ''' the edit back to that row.
    ''' </summary>
    Dim intLinhaEditada As Integer = -1
    ''' <summary>
    ''' Set in the Finally block of Load, so calMês_MonthChanged does nothing until Load has run,
    ''' even if Load fails.
    ''' </summary>
    Dim bolFimLoad As Boolean = False

    Private Sub frmHorasExtras_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try

            ' Today's date selects the starting month, so the calendar colours, the employee tree
            ' and later queries all refer to the current month.
            calMês.SelectDate(Today)

            Me.subFormataCalendário(Today.Year, Today.Month)

            Me.subRebuildArvore()

            ' The inputs stay disabled until subCarregaValores finds an hourly value or
            ' subEditarValores copies a grid row into them.
            Me.txbNúmeroHorasExtras.Enabled = False
            Me.txbPercentagem.Enabled = False
            Me.txbValorHoraNormal.Enabled = False
            Me.btnCorrigir.Visible = False
            Me.btnGravar.Enabled = False

        Catch ex As Exception
            modLog.subErro(ex)
        Finally
            bolFimLoad = True
        End Try
    End Sub

    Private Sub tvwFuncionários_AfterSelect(ByVal sender As System.Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles tvwFuncionários.AfterSelect

        ' Each selection rebuilds the grid for the chosen employee and the active month; choosing
        ' the root node only clears it.
        Me.subCarregaValores()

    End Sub

    Private Sub dgvHorasExtras_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvHorasExtras.CellClick

        ' A click, a content click, KeyDown and KeyUp all refresh the inputs from the current row.
        ' The KeyUp call runs after the key has been handled, so arrow keys leave the inputs
        ' holding the row they moved to.
        Me.subEditarValores()

    End Sub

    Private Sub dgvHorasExtras_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dgvHorasExtras.KeyDown

        Me.subEditarValores()

    End Sub

    Private Sub dgvHorasExtras_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dgvHorasExtras.KeyUp

        Me.subEditarValores()

    End Sub

    Private Sub dgvHorasExtras_CellContentClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvHorasExtras.CellContentClick

        Me.subEditarValores()

    End Sub

    Private Sub btnGravar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGravar.Click

        Try

            ' Steps run in this order: validate the text boxes, write them into the grid, save
            ' each grid row, recompute and save the month total. A failed validation or a missing
            ' calendar day stops before anything is written.
            If Me.funTestaValores Then

                If Me.funValoresEditados Then

                    Me.subGravarDados()

                    ' The total is recalculated from the grid just edited, so txbTotal holds it.
                    Me.subCalculaTotal()
                    Me.subGravarTotais()

                End If

            End If

        Catch ex As Exception
            modLog.subErro(ex)
        Finally
            ' Runs even after a failure, so the grid always shows what is stored in the database
            ' and any unsaved grid change is dropped.
            Me.subCarregaValores()

            Me.subFormataTabela()

            Me.subCalculaTotal()

        End Try

    End Sub

    Private Sub txbValorHoraNormal_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txbValorHoraNormal.TextChanged
        Try
            ' Shows btnCorrigir as soon as the typed value differs from sglValorHoraNormal.
            Me.subComparaValorHoraNormal()
        Catch ex As Exception
            modLog.subErro(ex)
        End Try

    End Sub

    Private Sub btnCorrigir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCorrigir.Click
        ' Converting the Single to text uses the current culture, matching the later parse.
        ' Setting Text raises TextChanged, which runs the comparison again.
        Me.txbValorHoraNormal.Text = Me.sglValorHoraNormal
        Me.btnCorrigir.Visible = False
    End Sub

    Private Sub calMês_MonthChanged(ByVal sender As System.Object, ByVal e As Pabo.Calendar.MonthChangedEventArgs) Handles calMês.MonthChanged
        Try

            ' Reformats the colours for the new month and rebuilds the tree of employees active in
            ' it. It then empties the grid and the hourly value, so nothing loaded for the
            ' previous month can be saved against the new one.
            If bolFimLoad Then
                Me.subFormataCalendário(Me.calMês.ActiveMonth.Year, Me.calMês.ActiveMonth.Month)

                Me.subRebuildArvore()

                Me.txbValorHoraNormal.Text = ""

                Me.dgvHorasExtras.Rows.Clear()
            End If

        Catch ex As Exception
            modLog.subErro(ex)
        End Try
    End Sub

    Private Sub subRebuildArvore()

        Try

            '*** Valores totais ***
            Me.tvwFuncionários.Nodes.Clear()

            ' Keeps employees admitted on or before the month's last day who either have no
            ' termination or were terminated on or after its first day. For February 2024 the
            ' bounds are '20240229' and '20240201'. The month is zero-padded and DaysInMonth
            ' always has two digits, so both bounds are eight characters long.
            Dim myQuery As String = "SELECT Nome FROM Funcionários WHERE "
            myQuery += "AdmitidoEm<='" & Me.calMês.ActiveMonth.Year.ToString & Me.calMês.ActiveMonth.Month.ToString("00") & System.DateTime.DaysInMonth(Me.calMês.ActiveMonth.Year, Me.calMês.ActiveMonth.Month).ToString & "' AND "
            myQuery += "(RescindiuAfirmativo='' OR "
            myQuery += "(RescindiuAfirmativo<>'' AND "
            myQuery += "RescindiuEm>='" & Me.calMês.ActiveMonth.Year.ToString & Me.calMês.ActiveMonth.Month.ToString("00") & "01')) "
            myQuery += "ORDER BY Nome ASC"

            Dim dsFuncionários As New DataSet
            Dim dbConn As New SqlClient.SqlConnection(strSQLConnection)
            Dim daFuncionários As New SqlClient.SqlDataAdapter(myQuery, strSQLConnection)

            dbConn.Open()
            Try
                daFuncionários.Fill(dsFuncionários, "Nome")
            Finally
                dbConn.Close()
            End Try

            Me.tvwFuncionários.BeginUpdate()

            ' The root node is tagged "Funcionários". subCarregaValores checks that tag to tell
            ' the root from an employee and walks Nodes(0) to reset colours.
            Dim nodFuncionários As New TreeNode
            nodFuncionários.Text = "Funcionários"
            nodFuncionários.Tag = "Funcionários"
            Me.tvwFuncionários.Nodes.Add(nodFuncionários)

            For Each drFuncionário As DataRow In dsFuncionários.Tables("Nome").Rows

                Dim nodFuncionário As New TreeNode
                nodFuncionário.Text = drFuncionário("Nome").ToString.Trim
                ' The trimmed name in Tag is what subCarregaValores passes as @Nome to find the
                ' employee's records.
                nodFuncionário.Tag = drFuncionário("Nome").ToString.Trim
                nodFuncionários.Nodes.Add(nodFuncionário)

            Next
            Me.tvwFuncionários.EndUpdate()

        Catch ex As Exception
            modLog.subErro(ex)
        Finally
            ' In Finally so the tree is shown expanded even when the query fails.
            Me.tvwFuncionários.ExpandAll()
        End Try

    End Sub

    Private Sub subCalculaTotal()

        Try

            ' txbTotal itself is the accumulator. In VB, String + Decimal adds numerically and the
            ' sum is written back as text in the current culture. Subtotals of 12.5 and 7.255 give
            ' "0" → 12.5 → 12.5 + 7.26 = 19.76. Each subtotal is rounded before it is added, and
            ' an empty grid leaves "0".
            Me.txbTotal.Text = "0"
            For Each row As DataGridViewRow In Me.dgvHorasExtras.Rows

                ' An empty SubTotal cell, such as the grid's new-row placeholder, converts to 0
                ' and adds nothing.
                Me.txbTotal.Text = Me.txbTotal.Text + Round(System.Convert.ToDecimal(Me.dgvHorasExtras.Rows(row.Index).Cells("colSubTotal").Value), 2)

            Next

        Catch ex As Exception
            modLog.subErro(ex)
        End Try

    End Sub

    Private Sub subGravarDados()

        Try

            For Each row As DataGridViewRow In Me.dgvHorasExtras.Rows

                ' Skips the grid's placeholder row, which holds no data.
                If row.Index <> -1 And row.IsNewRow = False Then

                    Dim strSql As String

                    ' A record is keyed by employee, year, month, day and percentage, so one day
                    ' can hold several rows with different percentages. A loaded row keeps its
                    ' stored percentage in Tag, so a changed percentage updates that record.
                    strSql = "IF EXISTS (SELECT * FROM HorasExtras WHERE "
                    strSql += "NúmeroFuncionário=@NumeroFuncionario AND "
                    strSql += "Ano='" & Int(row.Cells(Me.colAno.Index).Value) & "' AND "
                    strSql += "Mês='" & Int(row.Cells(Me.colMês.Index).Value) & "' AND "
                    strSql += "Dia='" & Int(row.Cells(Me.colDia.Index).Value) & "' AND "
                    ' If(row.Tag, …) takes the stored percentage for a loaded row and the cell's
                    ' percentage for a row added by funValoresEditados, whose Tag is Nothing.
                    ' Commas become dots because the value's text follows the current culture,
                    ' while the SQL literal needs a dot.
                    strSql += "Percentagem=Convert(real," & If(row.Tag, row.Cells(Me.colPercentagem.Index).Value).ToString.Replace(",", ".") & ") "
                    strSql += ") "
                    strSql += "UPDATE HorasExtras SET "
                    ' Cell values are raw numbers; the column formats only affect display. The
                    ' symbol stripping removes any € or % text, and the comma is swapped for a dot
                    ' for the SQL literal.
                    strSql += "NúmeroHoras=Convert(real," & row.Cells(Me.colNúmeroHoras.Index).Value.ToString.Replace(",", ".").Replace("€", "").Replace("%", "").Replace(" ", "") & "), "
                    strSql += "ValorHoraNormal=Convert(real," & row.Cells(Me.colValorHoraNormal.Index).Value.ToString.Replace(",", ".").Replace("€", "").Replace("%", "").Replace(" ", "") & "), "
                    strSql += "Percentagem=@Percentagem "
                    strSql += "WHERE ("
                    strSql += "NúmeroFuncionário=@NumeroFuncionario AND "
                    strSql += "Ano='" & Int(row.Cells(Me.colAno.Index).Value) & "' AND "
                    strSql += "Mês='" & Int(row.Cells(Me.colMês.Index).Value) & "' AND "
                    strSql += "Dia='" & Int(row.Cells(Me.colDia.Index).Value) & "' AND "
                    strSql += "Percentagem=Convert(real," & If(row.Tag, row.Cells(Me.colPercentagem.Index).Value).ToString.Replace(",", ".").Replace("€", "").Replace("%", "").Replace(" ", "") & ") "
                    strSql += ") "
                    strSql += "ELSE "
                    ' The INSERT names no columns, so the values must follow the table's column
                    ' order: employee, year, month, day, hours, hourly value, percentage.
                    strSql += "INSERT HorasExtras  VALUES ("
                    strSql += "@NumeroFuncionario, "
                    strSql += "'" & Int(row.Cells(Me.colAno.Index).Value) & "', "
                    strSql += "'" & Int(row.Cells(Me.colMês.Index).Value) & "', "
                    strSql += "'" & Int(row.Cells(Me.colDia.Index).Value) & "', "
                    strSql += "Convert(real," & row.Cells(Me.colNúmeroHoras.Index).Value.ToString.Replace(",", ".").Replace("€", "").Replace("%", "").Replace(" ", "") & "), "
                    strSql += "Convert(real," & row.Cells(Me.colValorHoraNormal.Index).Value.ToString.Replace(",", ".").Replace("€", "").Replace("%", "").Replace(" ", "") & "), "
                    strSql += "Convert(real," & row.Cells(Me.colPercentagem.Index).Value.ToString.Replace(",", ".").Replace("€", "").Replace("%", "").Replace(" ", "") & ")) "

                    Dim dbConn As New SqlClient.SqlConnection(strSQLConnection)
                    Dim dbComm As New SqlClient.SqlCommand(strSql, dbConn)
                    ' Only the employee number and the new percentage are passed as parameters.
                    ' Every other value is spliced into the SQL text.
                    dbComm.Parameters.AddWithValue("@NumeroFuncionario", row.Cells(Me.colNúmeroFuncionário.Index).Value.ToString)
                    ' The percentage is stored as a fraction, e.g. 0.5 for an input of 50.
                    dbComm.Parameters.AddWithValue("@Percentagem", row.Cells(Me.colPercentagem.Index).Value)

                    ' Each row uses its own connection. An exception leaves the inner Finally,
                    ' which closes the connection, and then the outer Catch, which ends the loop.
                    ' Rows saved before the failing one stay written.
                    dbConn.Open()
                    Try
                        dbComm.ExecuteNonQuery()
                    Finally
                        dbConn.Close()
                    End Try

                    dbConn = Nothing
                    dbComm = Nothing
                    strSql = Nothing

                End If

            Next

        Catch ex As Exception
            modLog.subErro(ex)
        End Try

    End Sub

    Private Sub subGravarTotais()

        Try

            Dim strSql As String

            strSql = "IF EXISTS (SELECT * FROM TotalHorasExtras WHERE "
            strSql += "NúmeroFuncionário=@NumeroFuncionario AND "
            ' The month has one total, keyed by employee, year and month from grid row 0. Dia
            ' only records row 0's day when the total is first inserted.
            strSql += "Ano='" & Int(Me.dgvHorasExtras.Rows(0).Cells(Me.colAno.Index).Value) & "' AND "
            ' Row 0 supplies the employee, year and month. Every row shares them, because the grid
            ' only holds one employee's records for the active month.
            strSql += "Mês='" & Int(Me.dgvHorasExtras.Rows(0).Cells(Me.colMês.Index).Value) & "' "
            strSql += ") "
            strSql += "UPDATE TotalHorasExtras SET "
            ' txbTotal holds the text written by subCalculaTotal; its decimal comma is turned into
            ' the dot the real conversion expects.
            strSql += "Total=Convert(real," & Me.txbTotal.Text.Replace(",", ".") & ") "
            strSql += "WHERE ("
            strSql += "NúmeroFuncionário=@NumeroFuncionario AND "
            strSql += "Ano='" & Int(Me.dgvHorasExtras.Rows(0).Cells(Me.colAno.Index).Value) & "' AND "
            strSql += "Mês='" & Int(Me.dgvHorasExtras.Rows(0).Cells(Me.colMês.Index).Value) & "' "
            strSql += ") "
            strSql += "ELSE "
            ' The INSERT values follow the table's column order: employee, year, month, day,
            ' total.
            strSql += "INSERT TotalHorasExtras  VALUES ("
            strSql += "@NumeroFuncionario, "
            strSql += "'" & Int(Me.dgvHorasExtras.Rows(0).Cells(Me.colAno.Index).Value) & "', "
            strSql += "'" & Int(Me.dgvHorasExtras.Rows(0).Cells(Me.colMês.Index).Value) & "', "
            strSql += "'" & Int(Me.dgvHorasExtras.Rows(0).Cells(Me.colDia.Index).Value) & "', "
            strSql += "Convert(real," & Me.txbTotal.Text.Replace(",", ".") & ")) "

            Dim dbConnTotal As New SqlClient.SqlConnection(strSQLConnection)
            Dim dbCommTotal As New SqlClient.SqlCommand(strSql, dbConnTotal)
            ' With an empty grid, Rows(0) throws and the Catch logs it, so no total is written.
            dbCommTotal.Parameters.AddWithValue("@NumeroFuncionario", Me.dgvHorasExtras.Rows(0).Cells(Me.colNúmeroFuncionário.Index).Value.ToString)

            dbConnTotal.Open()
            dbCommTotal.ExecuteNonQuery()
            dbConnTotal.Close()

            dbConnTotal = Nothing
            dbCommTotal = Nothing
            strSql = Nothing

        Catch ex As Exception
            modLog.subErro(ex)
        End Try

    End Sub

    Private Sub subEditarValores()

        Try

            ' Everything is reset first, so when there is no usable current row, the inputs stay
            ' empty and disabled and nothing can be saved.
            Me.txbNúmeroHorasExtras.Enabled = False
            Me.txbPercentagem.Enabled = False
            Me.txbValorHoraNormal.Enabled = False
            Me.txbNúmeroHorasExtras.Text = ""
            Me.txbPercentagem.Text = ""
            Me.txbValorHoraNormal.Text = ""
            Me.btnCorrigir.Visible = False
            Me.btnGravar.Enabled = False
            Me.intLinhaEditada = -1

            ' When the grid has no current row, CurrentRow is Nothing, the access throws, and the
            ' Catch logs it with the inputs already reset.
            If Me.dgvHorasExtras.CurrentRow.Index <> -1 And Me.dgvHorasExtras.CurrentRow.IsNewRow = False Then

                Dim datDia As Date = New Date(Int(Me.dgvHorasExtras.CurrentRow.Cells(Me.colAno.Index).Value), Int(Me.dgvHorasExtras.CurrentRow.Cells(Me.colMês.Index).Value), Int(Me.dgvHorasExtras.CurrentRow.Cells(Me.colDia.Index).Value))

                ' Selecting the row's date matters because funValoresEditados takes the day to
                ' save from the calendar selection, not from the row.
                Me.calMês.SelectDate(datDia)

                Me.txbNúmeroHorasExtras.Text = Me.dgvHorasExtras.CurrentRow.Cells(Me.colNúmeroHoras.Index).Value
                ' Stored as a fraction and shown as a whole percentage: 0.5 becomes "50".
                Me.txbPercentagem.Text = Me.dgvHorasExtras.CurrentRow.Cells(Me.colPercentagem.Index).Value * 100
                Me.txbValorHoraNormal.Text = Me.dgvHorasExtras.CurrentRow.Cells(Me.colValorHoraNormal.Index).Value

                ' The row's own hourly value becomes the reference. Setting the text above raised
                ' TextChanged against the old reference, so the call below runs the comparison
                ' again and btnCorrigir stays hidden until the user types a different value.
                Me.sglValorHoraNormal = System.Convert.ToSingle(Me.txbValorHoraNormal.Text)
                Me.subComparaValorHoraNormal()
                ' Recorded only after the inputs are filled. funValoresEditados uses this index to
                ' overwrite this row even if its percentage was changed.
                Me.intLinhaEditada = Me.dgvHorasExtras.CurrentRow.Index

                Me.txbNúmeroHorasExtras.Enabled = True
                Me.txbPercentagem.Enabled = True
                Me.txbValorHoraNormal.Enabled = True

                Me.btnGravar.Enabled = True

            End If

        Catch ex As Exception
            modLog.subErro(ex)
        End Try

    End Sub

    Private Function funValoresEditados() As Boolean

        Try

            'Verifica se está seleccionada alguma data
            If Me.calMês.SelectedDates.Count > 0 Then

                Dim Ano As Integer
                Dim Mês As Integer
                Dim Dia As Integer

                ' Only the first selected date is used.
                Ano = Me.calMês.SelectedDates(0).Year
                Mês = Me.calMês.SelectedDates(0).Month
                Dia = Me.calMês.SelectedDates(0).Day

                Dim sglNúmeroHoras As Single
                Dim sglValorHoraNormal As Single
                Dim sglPercentagem As Single
                Dim sglSubTotal As Single

                sglNúmeroHoras = System.Convert.ToSingle(Me.txbNúmeroHorasExtras.Text)
                sglValorHoraNormal = System.Convert.ToSingle(Me.txbValorHoraNormal.Text)
                sglPercentagem = System.Convert.ToSingle(Me.txbPercentagem.Text) / 100
                ' Hours × hourly value × (1 + fraction): 3 hours at 10.00 with 50 gives 3 × 10 ×
                ' 1.5 = 45.
                sglSubTotal = sglNúmeroHoras * sglValorHoraNormal * (1.0 + sglPercentagem)

                'Verifica se o dia e o mês seleccionado corresponde ao Mês apresentado no calendário
                If Ano = Me.calMês.ActiveMonth.Year And Mês = Me.calMês.ActiveMonth.Month Then

                    Dim bolNovaLinha As Boolean = True

                    For Each row As DataGridViewRow In Me.dgvHorasExtras.Rows

                        If Not row.IsNewRow Then

                            ' Matches the row put into the inputs, or a row of that day with the
                            ' same percentage. Any other percentage on that day is a new row.
                            If (row.Index = Me.intLinhaEditada OrElse Convert.ToSingle(row.Cells(Me.colPercentagem.Index).Value) = sglPercentagem) AndAlso Int(Me.dgvHorasExtras.Rows(row.Index).Cells(Me.colAno.Index).Value) = Ano AndAlso Int(Me.dgvHorasExtras.Rows(row.Index).Cells(Me.colMês.Index).Value) = Mês AndAlso Int(Me.dgvHorasExtras.Rows(row.Index).Cells(Me.colDia.Index).Value) = Dia Then

                                Me.dgvHorasExtras.Rows(row.Index).Cells(Me.colNúmeroHoras.Index).Value = sglNúmeroHoras
                                Me.dgvHorasExtras.Rows(row.Index).Cells(Me.colValorHoraNormal.Index).Value = sglValorHoraNormal
                                Me.dgvHorasExtras.Rows(row.Index).Cells(Me.colPercentagem.Index).Value = sglPercentagem
                                Me.dgvHorasExtras.Rows(row.Index).Cells(Me.colSubTotal.Index).Value = sglSubTotal

                                bolNovaLinha = False

                                Exit For

                            End If

                        End If

                    Next

                    If bolNovaLinha Then

                        ' The new row has no Tag, so subGravarDados looks it up by its own
                        ' percentage and inserts it when nothing matches.
                        Me.dgvHorasExtras.Rows.Add(strNúmeroFuncionário, Ano, Mês, Dia, sglNúmeroHoras, sglValorHoraNormal, sglPercentagem, sglSubTotal)

                    End If

                    Return True

                Else

                    MsgBox("Confirma por favor o dia seleccionado." & vbNewLine & "O dia seleccionado não pertence ao mês seleccionado, corriga o dia ou seleccione o mês correcto")
                    Return False

                End If

            Else

                MsgBox("Seleccione um dia por favor.")
                Return False

            End If

        Catch ex As Exception
            modLog.subErro(ex)
            ' A text box value that fails to convert ends here, and nothing is saved.
            Return False
        End Try

    End Function

    Private Sub subCarregaValores()

        Try

            Me.dgvHorasExtras.Rows.Clear()
            ' Cleared together with the grid because the old index would point at a row that no
            ' longer exists.
            Me.intLinhaEditada = -1

            Me.txbNúmeroHorasExtras.Enabled = False
            Me.txbPercentagem.Enabled = False
            Me.txbValorHoraNormal.Enabled = False
            Me.txbNúmeroHorasExtras.Text = ""
            Me.txbPercentagem.Text = ""
            Me.txbValorHoraNormal.Text = ""
            Me.btnCorrigir.Visible = False
            Me.btnGravar.Enabled = False

            ' Clears the highlight of every employee before marking the selected one in aqua.
            For Each nodFuncionário As TreeNode In Me.tvwFuncionários.Nodes(0).Nodes

                nodFuncionário.BackColor = Color.White

            Next

            ' Selecting the root loads nothing, and the inputs stay disabled.
            If Me.tvwFuncionários.SelectedNode.Tag <> "Funcionários" Then

                Me.tvwFuncionários.SelectedNode.BackColor = Color.Aqua

                Dim myQuery As String = "SELECT * FROM Funcionários, HorasExtras WHERE "
                myQuery += "Funcionários.NúmeroFuncionário = HorasExtras.NúmeroFuncionário AND "
                myQuery += "HorasExtras.Ano = '" & Me.calMês.ActiveMonth.Year & " 'AND "
                myQuery += "HorasExtras.Mês = '" & Me.calMês.ActiveMonth.Month & " 'AND "
                myQuery += "Funcionários.Nome=@Nome "
                ' Ordering by day and then percentage keeps a day's several records together in a
                ' fixed order.
                myQuery += "ORDER BY HorasExtras.Dia ASC, HorasExtras.Percentagem ASC"

                Dim dbConn As New SqlClient.SqlConnection(strSQLConnection)
                Dim dbComm As New SqlClient.SqlCommand(myQuery, dbConn)
                dbComm.Parameters.AddWithValue("@Nome", Me.tvwFuncionários.SelectedNode.Tag)
                Dim dbRead As SqlClient.SqlDataReader

                dbConn.Open()

                dbRead = dbComm.ExecuteReader()

                If dbRead.HasRows Then

                    Do While dbRead.Read

                        Dim Ano As Integer
                        Dim Mês As Integer
                        Dim Dia As Integer
                        Dim NúmeroHoras As Single
                        Dim Percentagem As Single
                        Dim SubTotal As Single

                        Ano = Int(dbRead.Item("Ano").ToString.Trim)
                        Mês = Int(dbRead.Item("Mês").ToString.Trim)
                        Dia = Int(dbRead.Item("Dia").ToString.Trim)

                        NúmeroHoras = System.Convert.ToSingle(dbRead.Item("NúmeroHoras").ToString.Trim)
                        ' Overwritten for every record, so the last record's hourly value becomes
                        ' the reference and fills the text box.
                        Me.sglValorHoraNormal = System.Convert.ToSingle(dbRead.Item("ValorHoraNormal").ToString.Trim)
                        Percentagem = dbRead.Item("Percentagem").ToString.Trim
                        ' Subtotal is hours × hourly value × (1 + fraction), the same formula
                        ' funValoresEditados uses.
                        SubTotal = NúmeroHoras * Me.sglValorHoraNormal * (Percentagem + 1.0)

                        ' Tag keeps the stored percentage, the record's key in subGravarDados.
                        Me.dgvHorasExtras.Rows(Me.dgvHorasExtras.Rows.Add(dbRead.Item("NúmeroFuncionário").ToString.Trim, Ano, Mês, Dia, NúmeroHoras, Me.sglValorHoraNormal, Percentagem, SubTotal)).Tag = Percentagem

                        Me.txbValorHoraNormal.Text = Me.sglValorHoraNormal

                        Me.strNúmeroFuncionário = dbRead.Item("NúmeroFuncionário").ToString.Trim

                    Loop

                Else
                    'Não foi preenchida a tabela relativa ao mês escolhido

                    Dim myQueryMês As String = "SELECT * FROM Funcionários, Mês WHERE "
                    myQueryMês += "Funcionários.NúmeroFuncionário = Mês.NúmeroFuncionário AND "
                    myQueryMês += "Funcionários.Nome=@Nome AND "
                    myQueryMês += "Mês.Ano='" & Me.calMês.ActiveMonth.Year & "' AND "
                    myQueryMês += "Mês.Mês='" & Me.calMês.ActiveMonth.Month & "'"

                    Dim dbConnMês As New SqlClient.SqlConnection(strSQLConnection)
                    Dim dbCommMês As New SqlClient.SqlCommand(myQueryMês, dbConnMês)
                    dbCommMês.Parameters.AddWithValue("@Nome", Me.tvwFuncionários.SelectedNode.Tag)
                    Dim dbReadMês As SqlClient.SqlDataReader

                    dbConnMês.Open()

                    dbReadMês = dbCommMês.ExecuteReader()

                    If dbReadMês.HasRows Then

                        Do While dbReadMês.Read

                            Me.strNúmeroFuncionário = dbReadMês.Item("NúmeroFuncionário").ToString.Trim

                            ' Monthly salary × 12 months, ÷ weekly hours, ÷ 52 weeks, rounded to
                            ' cents. For example, 1040 × 12 = 12480, then ÷ 40 = 312, then ÷ 52 =
                            ' 6.00.
                            Me.sglValorHoraNormal = Round((((Convert.ToDecimal(dbReadMês.Item("VencimentoBase").ToString.Trim) * 12) / intNúmeroHorasSemanais) / 52), 2)

                            Me.txbValorHoraNormal.Text = Me.sglValorHoraNormal.ToString

                        Loop

                    Else

                        ' The arguments are the prompt, Yes/No buttons and the title.
                        Dim resposta As Integer = MsgBox("Ainda não foi preenchida a tabela relativa ao mês escolhido!", MsgBoxStyle.YesNo, "Quer editar os valores para o mês?")

                        If resposta = vbYes Then

                            ' The form is hidden, not closed, and frmMês's default instance is
                            ' shown for the user to fill the month.
                            Me.Hide()

                            frmMês.Show()
                            frmMês.Focus()

                        Else

                            ' In either case txbValorHoraNormal stays empty, so the check below
                            ' keeps the inputs disabled.
                            Me.strNúmeroFuncionário = ""

                        End If

                    End If

                    dbConnMês.Close()
                    dbConnMês = Nothing
                    dbCommMês = Nothing

                End If

                dbConn.Close()
                dbConn = Nothing
                dbComm = Nothing

                ' Input is enabled only once an hourly value is known, from stored records or from
                ' the salary formula.
                If Not Me.txbValorHoraNormal.Text = "" Then
                    Me.txbNúmeroHorasExtras.Enabled = True
                    Me.txbPercentagem.Enabled = True
                    Me.txbValorHoraNormal.Enabled = True
                    Me.btnGravar.Enabled = True
                End If

            End If

        Catch ex As Exception
            modLog.subErro(ex)
        Finally
            ' Runs on every path, including the root node and failures, so formats, the total and
            ' btnCorrigir's visibility always match the grid and the text box.
            Me.subFormataTabela()
            Me.subCalculaTotal()
            Me.subComparaValorHoraNormal()
        End Try

    End Sub

    Private Function funTestaValores() As Boolean
        Try

            If IsNumeric(Me.txbNúmeroHorasExtras.Text) Then

                ' Hours must lie between 0 and 24 inclusive; Decimal keeps the typed digits for
                ' the comparison.
                If Convert.ToDecimal(Me.txbNúmeroHorasExtras.Text) < 0 Then
                    MsgBox("O número de horas extras é negativo!")
                    Return False

                ElseIf Convert.ToDecimal(Me.txbNúmeroHorasExtras.Text) > 24 Then
                    MsgBox("O número de horas extras é superior ao número de horas do dia (24 horas/dia)!")
                    Return False
                End If

            Else
                MsgBox("O valor do número de horas extras não é um número!")
                Return False

            End If

            If IsNumeric(Me.txbPercentagem.Text) Then

                ' Int rounds down, so any negative input, even −0.5 (which becomes −1), is
                ' rejected.
                If Int(Me.txbPercentagem.Text) < 0 Then
                    MsgBox("Valor da percentagem é negativa!")
                    Return False

                End If

            Else
                MsgBox("O valor da percentagem não é um número!")
                Return False

            End If

            If IsNumeric(Me.txbValorHoraNormal.Text) Then

                If Convert.ToDecimal(Me.txbValorHoraNormal.Text) < 0 Then
                    MsgBox("O valor de cada hora normal (€) é negativo!")
                    Return False

                ElseIf Not System.Convert.ToSingle(Convert.ToDecimal(Me.txbValorHoraNormal.Text)) = Me.sglValorHoraNormal Then
                    MsgBox("O valor de cada hora normal (" & Me.txbValorHoraNormal.Text & " €) é diferente do valor calculado (" & Me.sglValorHoraNormal.ToString & " €)!", MsgBoxStyle.Information, "Aviso")

                End If

            Else
                MsgBox("O valor de cada hora normal (€) não é um número!")
                Return False

            End If

            Return True

        Catch ex As Exception
            modLog.subErro(ex)
            Return False
        End Try
    End Function
    Private Sub subComparaValorHoraNormal()

        Try

            ' Non-numeric or empty text hides the button, since there is nothing to compare.
            If IsNumeric(Me.txbValorHoraNormal.Text) Then

                If Not System.Convert.ToSingle(Me.txbValorHoraNormal.Text) = Me.sglValorHoraNormal Then

                    Me.btnCorrigir.Visible = True

                Else

                    Me.btnCorrigir.Visible = False

                End If

            Else

                Me.btnCorrigir.Visible = False

            End If

        Catch ex As Exception
            modLog.subErro(ex)
        End Try

    End Sub

    Private Sub subFormataCalendário(ByVal Ano As Integer, ByVal Mês As Integer)

        'Neste subprograma marcam-se as âncoras do calendário com várias cores correspondentes aos dias de feriados e de fim-de-semana.
        Try

            'Inicialização de variáveis
            Me.intDiasTotaisMês = 30

            ' Clears the markings of the month shown before.
            Me.calMês.ResetDateInfo()

            Dim datÂncora As Date = Date.Parse(Ano & "/" & Mês & "/01")

            ' Declared with upper bound DaysInMonth, so index i matches day i; element 0 is never
            ' filled.
            Dim itemNovo(System.DateTime.DaysInMonth(Ano, Mês)) As Pabo.Calendar.DateItem
            itemNovo.Initialize()

            For i As Integer = 1 To System.DateTime.DaysInMonth(Ano, Mês)

                itemNovo(i) = New Pabo.Calendar.DateItem

                ' A day for which funDiaFeriado returns any text is painted orange whatever its
                ' weekday. Otherwise Saturday is light blue, Sunday orange-red, and other days get
                ' an item with no date or colour.
                If funDiaFeriado(datÂncora) = "" Then

                    If datÂncora.DayOfWeek = DayOfWeek.Saturday Then

                        itemNovo(i).Date = Date.Parse(Ano & "/" & Mês & "/" & i)
                        itemNovo(i).BackColor1 = Color.LightBlue

                    ElseIf datÂncora.DayOfWeek = DayOfWeek.Sunday Then

                        itemNovo(i).Date = Date.Parse(Ano & "/" & Mês & "/" & i)
                        itemNovo(i).BackColor1 = Color.OrangeRed

                    Else

                        intDiasÚteis = intDiasÚteis + 1

                    End If

                Else

                    itemNovo(i).Date = Date.Parse(Ano & "/" & Mês & "/" & i)
                    itemNovo(i).BackColor1 = Color.Orange

                End If

                ' datÂncora tracks day i, so the holiday and weekday checks apply to the same date
                ' that Parse builds.
                datÂncora = datÂncora.AddDays(1)

            Next

            Me.calMês.AddDateInfo(itemNovo)

        Catch ex As Exception
            modLog.subErro(ex)
        End Try

    End Sub

    Private Sub subFormataTabela()

        Try

            Me.dgvHorasExtras.Columns.Item(Me.colAno.Index).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            Me.dgvHorasExtras.Columns.Item(Me.colMês.Index).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            Me.dgvHorasExtras.Columns.Item(Me.colDia.Index).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            Me.dgvHorasExtras.Columns.Item(Me.colNúmeroHoras.Index).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight

            Me.dgvHorasExtras.Columns.Item(Me.colValorHoraNormal.Index).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            ' Cell values are raw numbers; formats only change what is displayed.
            Me.dgvHorasExtras.Columns.Item(Me.colValorHoraNormal.Index).DefaultCellStyle.Format = "#,##0.00 €"

            Me.dgvHorasExtras.Columns.Item(Me.colPercentagem.Index).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            ' The % in a .NET custom format multiplies by 100, so a stored 0.5 shows as "50.0 %".
            Me.dgvHorasExtras.Columns.Item(Me.colPercentagem.Index).DefaultCellStyle.Format = "#,##0.0 %"

            Me.dgvHorasExtras.Columns.Item(Me.colSubTotal.Index).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            Me.dgvHorasExtras.Columns.Item(Me.colSubTotal.Index).DefaultCellStyle.Format = "#,##0.00 €"


            ' Sorting by day changes row indexes. It runs after subCarregaValores has reset
            ' intLinhaEditada, so no stale index survives.
            Me.dgvHorasExtras.Sort(Me.colDia, System.ComponentModel.ListSortDirection.Ascending)


        Catch ex As Exception
            modLog.subErro(ex)
        End Try

    End Sub

End Class
