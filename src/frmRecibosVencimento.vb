#Region "Imports"

Imports System.Data.SqlClient
Imports System.Drawing.Printing

#End Region

''' <summary>
''' Pay slips. The calendar picks a month and the two buttons switch to the holiday or Christmas
''' bonus; the grid holds one slip per employee with a Mês record for that period, computed as
''' frmDeclaraçãoRetençãoImpostos computes it. Printing records each ticked slip in TotalMês, which
''' Declaração Descontos IRS reads, and prints one page per ticked employee.
''' </summary>
Public Class frmRecibosVencimento

#Region "Variáveis de estado"

    ''' <summary>
    ''' "Férias", "Natal" or the month's number, as in frmDeclaraçãoRetençãoImpostos.
    ''' </summary>
    Private strMês As String
    ''' <summary>
    ''' Index of the grid row whose slip the next page prints.
    ''' </summary>
    Private intRowActual As Integer = 0
    ''' <summary>
    ''' Ignores MonthChanged until Load has finished, because Load already loads the grid. It is set
    ''' in Finally, so month changes still work after a failed load.
    ''' </summary>
    Private bolFimLoad As Boolean = False

#End Region

#Region "Eventos do Form"

    ''' <summary>
    ''' Opens on the current month's own period and fills the grid before the period buttons are
    ''' set.
    ''' </summary>
    Private Sub frmRecibosVencimento_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Try
            strMês = Today.Month.ToString
            Me.calMês.SelectDate(Today)
            Me.subCarregaValores(strMês)
        Catch ex As Exception
            Call modLog.subErro(ex)
        Finally
            Call subBotõesPeríodo(strMês, Me.btnMêsCorrente, Me.btnSubsídioFérias, Me.btnSubsídioNatal)
            Me.bolFimLoad = True
        End Try
    End Sub

#End Region

#Region "Eventos do controlos"

    ''' <summary>
    ''' A month change always returns to that month's own period and refills the grid, which ticks
    ''' every row again.
    ''' </summary>
    Private Sub calMês_MonthChanged(ByVal sender As Object, ByVal e As Pabo.Calendar.MonthChangedEventArgs) Handles calMês.MonthChanged
        Try
            If bolFimLoad = True Then
                strMês = Me.calMês.ActiveMonth.Month.ToString
                Call subCarregaValores(strMês)
                Call subBotõesPeríodo(strMês, Me.btnMêsCorrente, Me.btnSubsídioFérias, Me.btnSubsídioNatal)
            End If
        Catch ex As Exception
            Call modLog.subErro(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Each period button refills the grid for the calendar's year and the chosen period, which
    ''' discards any unticking.
    ''' </summary>
    Private Sub btnMêsCorrente_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMêsCorrente.Click
        strMês = Me.calMês.ActiveMonth.Month.ToString
        Call subCarregaValores(strMês)
        Call subBotõesPeríodo(strMês, Me.btnMêsCorrente, Me.btnSubsídioFérias, Me.btnSubsídioNatal)
    End Sub

    Private Sub btnSubsídioFérias_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSubsídioFérias.Click
        strMês = "Férias"
        Call subCarregaValores(strMês)
        Call subBotõesPeríodo(strMês, Me.btnMêsCorrente, Me.btnSubsídioFérias, Me.btnSubsídioNatal)
    End Sub

    Private Sub btnSubsídioNatal_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSubsídioNatal.Click
        strMês = "Natal"
        Call subCarregaValores(strMês)
        Call subBotõesPeríodo(strMês, Me.btnMêsCorrente, Me.btnSubsídioFérias, Me.btnSubsídioNatal)
    End Sub

    ''' <summary>
    ''' Needs at least one ticked row. It writes the totals first and then opens the preview,
    ''' starting from the first ticked row.
    ''' </summary>
    Private Sub btnImprimir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnImprimir.Click
        Try
            ' intRowActual must point to the first page's row before printing starts; -1 means
            ' nothing is ticked.
            Me.intRowActual = Me.funSeguinteMarcado(0)
            If Me.intRowActual < 0 Then
                MsgBox("Tem que ter activo pelo menos um funcionário na tabela")
                Exit Sub
            End If
            ' The totals are written before the preview opens, so TotalMês holds the ticked slips
            ' even if the preview is closed without printing. An error here reaches the Catch
            ' below and the preview is not shown.
            Call subGravarTotais()
            Call subImprimir()
        Catch ex As Exception
            Call modLog.subErro(ex)
        End Try
    End Sub

#End Region

#Region "Gravar totais"

    ''' <summary>
    ''' Writes each ticked slip's TotalMês record for the period (Mês 1 to 12, 13 or 14).
    ''' </summary>
    Private Sub subGravarTotais()
        ' Writes one TotalMês record per ticked row, keyed by employee, year and period, and
        ' updates the record if it already exists. Unticked rows leave any stored record
        ' untouched.
        Dim strSQL As String
        strSQL = "IF EXISTS (SELECT * FROM TotalMês WHERE "
        strSQL &= "NúmeroFuncionário=@NumeroFuncionario AND Ano=@Ano AND Mês=@Mes) "
        strSQL &= "UPDATE TotalMês SET SujeitoDescontos=@SujeitoDescontos, TaxaIRS=@TaxaIRS, DescontoIRS=@DescontoIRS "
        strSQL &= "WHERE NúmeroFuncionário=@NumeroFuncionario AND Ano=@Ano AND Mês=@Mes "
        strSQL &= "ELSE "
        strSQL &= "INSERT INTO TotalMês VALUES (@NumeroFuncionario, @Ano, @Mes, @SujeitoDescontos, @TaxaIRS, @DescontoIRS)"

        Dim cnTotal As New SqlConnection(Settings.strSQLConnection)
        ' One connection serves every row's command. It has no error handling of its own, so a
        ' failure moves up to btnImprimir_Click.
        cnTotal.Open()
        For Each dgvRow As DataGridViewRow In Me.dgvRecibos.Rows
            If dgvRow.Cells(Me.colImprimir.Index).Value = True Then
                Dim cmdTotal As New SqlCommand(strSQL, cnTotal)
                cmdTotal.Parameters.AddWithValue("@NumeroFuncionario", CInt(dgvRow.Cells(Me.colNúmeroFuncionário.Index).Value))
                cmdTotal.Parameters.AddWithValue("@Ano", Me.calMês.ActiveMonth.Year)
                cmdTotal.Parameters.AddWithValue("@Mes", funMêsDados(strMês, Me.calMês.ActiveMonth.Month))
                ' Taken from the grid as computed, with TaxaIRS still the stored fraction rather
                ' than a percentage.
                cmdTotal.Parameters.AddWithValue("@SujeitoDescontos", Convert.ToSingle(dgvRow.Cells(Me.colSujeitoDescontos.Index).Value))
                cmdTotal.Parameters.AddWithValue("@TaxaIRS", Convert.ToSingle(dgvRow.Cells(Me.colTaxaIRS.Index).Value))
                cmdTotal.Parameters.AddWithValue("@DescontoIRS", Convert.ToSingle(dgvRow.Cells(Me.colDescontoIRS.Index).Value))
                cmdTotal.ExecuteNonQuery()
            End If
        Next
        cnTotal.Close()
    End Sub

#End Region

#Region "Impressão"

    ''' <summary>
    ''' Builds a new PrintDocument on each call. The preview calls pdRecibos_PrintPage once per page
    ''' until HasMorePages is False, and End_Print runs after each pass.
    ''' </summary>
    Private Sub subImprimir()
        Dim pd As New PrintDocument
        AddHandler pd.PrintPage, AddressOf pdRecibos_PrintPage
        AddHandler pd.EndPrint, AddressOf End_Print

        Dim ppv As New PrintPreviewDialog
        Try
            With ppv
                .Document = pd
                .WindowState = FormWindowState.Maximized
                ' A zoom of 1.0 shows the pages at 100 percent.
                .PrintPreviewControl.Zoom = 1.0
                .Text = "Recibos de Vencimento: " & Me.funTítulo()
                ' Modal, so the call returns only after the preview window closes.
                .ShowDialog()
            End With
        Catch ex As Exception
            Call modLog.subErro(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Printing from the preview window runs the document again from the first ticked slip.
    ''' </summary>
    Private Sub End_Print(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintEventArgs)
        ' Without this reset, a print started from the preview would begin at -1, the row where
        ' the preview pass ended.
        Me.intRowActual = Me.funSeguinteMarcado(0)
    End Sub

    ''' <summary>
    ''' Taken from e.MarginBounds on every page, so the layout follows the page settings in use.
    ''' </summary>
    Private sglMargemEsquerda As Single
    Private sglMargemDireita As Single

    Dim penCinza3 As New Pen(Color.Gray, 3)
    Dim penPreta2 As New Pen(Color.Black, 2)

    Dim fntNomeEmpresa As New Font("Arial", 20, FontStyle.Bold)
    Dim fntMoradaEmpresa As New Font("Arial", 14)
    Dim fntTítulo As New Font("Arial", 14, FontStyle.Underline Or FontStyle.Bold)
    Dim fntDados As New Font("Arial", 10, FontStyle.Bold)
    Dim fntTexto As New Font("Arial", 10)

    ''' <summary>
    ''' With Far alignment, the x passed to DrawString marks the right end of the text; with Center,
    ''' it marks the middle. Amounts line up on their right edge this way.
    ''' </summary>
    Dim sfDireita As New StringFormat() With {.Alignment = StringAlignment.Far}
    Dim sfCentro As New StringFormat() With {.Alignment = StringAlignment.Center}

    ''' <summary>
    ''' A shared vertical cursor. subPrintLinha and subPrintValor draw at y and move it down by
    ''' sglEspaçoLinha, 19, and each page sets it back to 200 after the header.
    ''' </summary>
    Dim y As Single = 0
    Dim sglEspaçoLinha As Single = 19

    ''' <summary>
    ''' Draws one slip: the company header, the title, the employee, each amount and the net pay.
    ''' </summary>
    Private Sub pdRecibos_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs)
        Try
            Me.sglMargemEsquerda = e.MarginBounds.Left
            Me.sglMargemDireita = e.MarginBounds.Right
            Dim g As Graphics = e.Graphics
            ' The page's slip comes from intRowActual, which btnImprimir_Click or the previous
            ' page set to a ticked row.
            Dim dgvRow As DataGridViewRow = Me.dgvRecibos.Rows(Me.intRowActual)

            Call subPrintCabeçalhoFolha(g)

            '-----Título
            Me.y = 200
            ' Centred between the margins; for margins of 100 and 750, the x is 425.
            g.DrawString("Recibo de Vencimento: " & Me.funTítulo(), Me.fntTítulo, Brushes.Black, Me.sglMargemEsquerda + (Me.sglMargemDireita - Me.sglMargemEsquerda) / 2, Me.y, Me.sfCentro)

            '-----Funcionário
            Me.y += 50
            ' The name is drawn in the bold data font, and the other lines in plain text.
            Call subPrintLinha(g, "Nome:", dgvRow.Cells(Me.colNomeFuncionário.Index).Value, Me.fntDados)
            Call subPrintLinha(g, "Número:", dgvRow.Cells(Me.colNúmeroFuncionário.Index).Value, Me.fntTexto)
            Call subPrintLinha(g, "Função:", dgvRow.Cells(Me.colFunção.Index).Value, Me.fntTexto)
            Call subPrintLinha(g, "NIF:", dgvRow.Cells(Me.colNIF.Index).Value, Me.fntTexto)
            Call subPrintLinha(g, "N.º Segurança Social:", dgvRow.Cells(Me.colNúmeroSegSocial.Index).Value, Me.fntTexto)

            '-----Valores
            Me.y += 30
            Call subPrintValor(g, "Vencimento base", dgvRow.Cells(Me.colVencimentoBase.Index).Value)
            Call subPrintValor(g, "Horas extras", dgvRow.Cells(Me.colHorasExtras.Index).Value)
            Call subPrintValor(g, "Subsídio de refeição", dgvRow.Cells(Me.colSubRefeição.Index).Value)
            ' Absences and the deductions below are printed as negative amounts, because they
            ' reduce the pay.
            Call subPrintValor(g, "Faltas", -Convert.ToSingle(dgvRow.Cells(Me.colFaltas.Index).Value))
            ' A 150-unit rule over the amount column, just above the gross total.
            g.DrawLine(Pens.Black, Me.sglMargemDireita - 150, Me.y + 1, Me.sglMargemDireita, Me.y + 1)
            Me.y += 4
            Call subPrintValor(g, "Total ilíquido", dgvRow.Cells(Me.colTotalIlíquido.Index).Value)
            Me.y += 10
            Call subPrintValor(g, "Sujeito a descontos", dgvRow.Cells(Me.colSujeitoDescontos.Index).Value)
            ' The grid holds the rate as a fraction, and the "%" format multiplies it by 100, so
            ' 0.11 prints as 11.0 %, using the culture's separator.
            Call subPrintValor(g, "Segurança Social (" & Convert.ToSingle(dgvRow.Cells(Me.colTaxaSegSocial.Index).Value).ToString("#,##0.0 %") & ")", -Convert.ToSingle(dgvRow.Cells(Me.colDescontoSegSocial.Index).Value))
            Call subPrintValor(g, "IRS (" & Convert.ToSingle(dgvRow.Cells(Me.colTaxaIRS.Index).Value).ToString("#,##0.0 %") & ")", -Convert.ToSingle(dgvRow.Cells(Me.colDescontoIRS.Index).Value))

            '-----Total líquido
            Me.y += 40
            g.DrawString("Total Líquido:", Me.fntDados, Brushes.Black, Me.sglMargemEsquerda + 80, Me.y, New StringFormat())
            g.DrawString(Convert.ToSingle(dgvRow.Cells(Me.colTotalLíquido.Index).Value).ToString("#,##0.00 €"), Me.fntDados, Brushes.Black, Me.sglMargemDireita - 20, Me.y, Me.sfDireita)
            ' A box around the net line, starting 60 units in from the left margin and 10 above
            ' the text, and two line spacings tall, 38.
            g.DrawRectangle(Me.penPreta2, Me.sglMargemEsquerda + 60, Me.y - 10, Me.sglMargemDireita - Me.sglMargemEsquerda - 60, Me.sglEspaçoLinha * 2)

            '-----Page Footer
            Me.y += 70
            g.DrawLine(Me.penCinza3, Me.sglMargemEsquerda, Me.y, Me.sglMargemDireita, Me.y)
        Catch ex As Exception
            Call modLog.subErro(ex)
        Finally
            ' In Finally, so the next page moves on even if drawing this row failed. With rows 0
            ' and 2 ticked, the pages print rows 0 and 2, and then -1 ends the document.
            Me.intRowActual = Me.funSeguinteMarcado(Me.intRowActual + 1)
            e.HasMorePages = Me.intRowActual >= 0
        End Try
    End Sub

    ''' <summary>
    ''' The header lines sit at fixed heights, 60 and 170. The company text starts at 75 and stacks
    ''' by measured line heights, and the locality follows the postal code on the same line.
    ''' </summary>
    Private Sub subPrintCabeçalhoFolha(ByVal g As Graphics)
        g.DrawLine(Me.penCinza3, Me.sglMargemEsquerda, 60, Me.sglMargemDireita, 60)
        g.DrawLine(Me.penCinza3, Me.sglMargemEsquerda, 170, Me.sglMargemDireita, 170)

        Dim szTamanhoEmpresa As SizeF = g.MeasureString(Settings.strNomeEmpresa, Me.fntNomeEmpresa)
        Dim szTamanhoMorada As SizeF = g.MeasureString(Settings.strMoradaEmpresa, Me.fntMoradaEmpresa)
        Dim szTamanhoCódigoPostal As SizeF = g.MeasureString(Settings.strCódigoPostalEmpresa, Me.fntMoradaEmpresa)

        g.DrawString(Settings.strNomeEmpresa, Me.fntNomeEmpresa, Brushes.Black, Me.sglMargemEsquerda, 75, New StringFormat())
        g.DrawString(Settings.strMoradaEmpresa, Me.fntMoradaEmpresa, Brushes.Black, Me.sglMargemEsquerda, 75 + szTamanhoEmpresa.Height, New StringFormat())
        g.DrawString(Settings.strCódigoPostalEmpresa, Me.fntMoradaEmpresa, Brushes.Black, Me.sglMargemEsquerda, 75 + szTamanhoEmpresa.Height + szTamanhoMorada.Height, New StringFormat())
        g.DrawString(Settings.strLocalidadeEmpresa, Me.fntMoradaEmpresa, Brushes.Black, Me.sglMargemEsquerda + szTamanhoCódigoPostal.Width, 75 + szTamanhoEmpresa.Height + szTamanhoMorada.Height, New StringFormat())
    End Sub

    ''' <summary>
    ''' The label is drawn at the left margin and the value 180 units to its right, and then y moves
    ''' to the next line.
    ''' </summary>
    Private Sub subPrintLinha(ByVal g As Graphics, ByVal Legenda As String, ByVal Valor As Object, ByVal Fonte As Font)
        g.DrawString(Legenda, Me.fntTexto, Brushes.Black, Me.sglMargemEsquerda, Me.y, New StringFormat())
        g.DrawString(Convert.ToString(Valor), Fonte, Brushes.Black, Me.sglMargemEsquerda + 180, Me.y, New StringFormat())
        Me.y += Me.sglEspaçoLinha
    End Sub

    ''' <summary>
    ''' The label is drawn 80 units in from the left, and the amount ends 20 units before the right
    ''' margin, formatted with two decimals and the euro sign.
    ''' </summary>
    Private Sub subPrintValor(ByVal g As Graphics, ByVal Legenda As String, ByVal Valor As Single)
        g.DrawString(Legenda, Me.fntTexto, Brushes.Black, Me.sglMargemEsquerda + 80, Me.y, New StringFormat())
        g.DrawString(Valor.ToString("#,##0.00 €"), Me.fntTexto, Brushes.Black, Me.sglMargemDireita - 20, Me.y, Me.sfDireita)
        Me.y += Me.sglEspaçoLinha
    End Sub

#End Region

#Region "Funcões auxiliares"

    ''' <summary>
    ''' The month and year, or the bonus and year.
    ''' </summary>
    Private Function funTítulo() As String
        ' Used for both the preview caption and each page title. For example, March 2024 gives
        ' "03-2024", and a bonus gives its name and the year.
        If Me.strMês = "Férias" Then
            Return "Subsídio de Férias " & Me.calMês.ActiveMonth.Year.ToString
        ElseIf Me.strMês = "Natal" Then
            Return "Subsídio de Natal " & Me.calMês.ActiveMonth.Year.ToString
        Else
            Return String.Format("{0:00}", Me.calMês.ActiveMonth.Month) & "-" & Me.calMês.ActiveMonth.Year.ToString
        End If
    End Function


    ''' <summary>
    ''' The first ticked row from intInício on, or -1.
    ''' </summary>
    Private Function funSeguinteMarcado(ByVal intInício As Integer) As Integer
        ' Returns -1 when no row from intInício onward is ticked, including when intInício is past
        ' the last row.
        For intIndex As Integer = intInício To Me.dgvRecibos.Rows.Count - 1
            If Me.dgvRecibos.Rows(intIndex).Cells(Me.colImprimir.Index).Value = True Then Return intIndex
        Next
        Return -1
    End Function


    ''' <summary>
    ''' One row per employee with a Mês record for the period, ordered by name and ticked for
    ''' printing. The amounts are computed as frmDeclaraçãoRetençãoImpostos.subCarregaValoresIRS
    ''' computes them, so that slip and declaration agree.
    ''' </summary>
    Private Sub subCarregaValores(ByVal Mês As String)
        ' For either bonus, absences and meal allowance count as zero, so the slip is based on the
        ' base pay plus any overtime stored for that period.
        Dim bolSubsídio As Boolean = (Mês = "Férias" OrElse Mês = "Natal")
        Try
            Me.dgvRecibos.Rows.Clear()

            ' An inner join, so an employee with no Mês record for the period gets no row.
            Dim strSQL As String = "SELECT * FROM Funcionários, Mês WHERE "
            strSQL &= "Funcionários.NúmeroFuncionário = Mês.NúmeroFuncionário AND "
            strSQL &= "Mês.Ano=@Ano AND Mês.Mês=@MesDados "
            strSQL &= "ORDER BY Funcionários.Nome ASC "

            Dim cnMês As New SqlConnection(Settings.strSQLConnection)
            Dim cmdMês As New SqlCommand(strSQL, cnMês)
            cmdMês.Parameters.AddWithValue("@Ano", Me.calMês.ActiveMonth.Year)
            cmdMês.Parameters.AddWithValue("@MesDados", funMêsDados(Mês, Me.calMês.ActiveMonth.Month))
            cnMês.Open()
            Dim dtrMês As SqlDataReader = cmdMês.ExecuteReader
            While dtrMês.Read
                Dim strNúmero As String = dtrMês("NúmeroFuncionário").ToString.Trim
                ' Int truncates toward minus infinity, so a stored 2.7 days counts as 2.
                Dim intDiasFaltas As Integer = If(bolSubsídio, 0, Int(dtrMês("DiasFaltas")))
                Dim sglVencimentoBase As Single = Convert.ToDecimal(dtrMês("VencimentoBase").ToString.Trim)
                ' Days times the daily value; for example, 22 × 4.77 gives 104.94.
                Dim sglTotalSubRefeição As Single = If(bolSubsídio, 0, Int(dtrMês("DiasSubRefeição")) * Convert.ToSingle(dtrMês("SubRefeição")))

                '-----Horas Extras (of the period's Mês, as the declaration takes them: a subsidy has none)
                Dim sglFinalHorasExtras As Single = 0
                ' A separate connection per employee, since dtrMês is still open on cnMês.
                Dim cnHorasExtras As New SqlConnection(Settings.strSQLConnection)
                Dim cmdHorasExtras As New SqlCommand("SELECT * FROM HorasExtras WHERE NúmeroFuncionário=@Numero AND Ano=@Ano AND Mês=@Mes", cnHorasExtras)
                cmdHorasExtras.Parameters.AddWithValue("@Numero", CInt(strNúmero))
                cmdHorasExtras.Parameters.AddWithValue("@Ano", Me.calMês.ActiveMonth.Year)
                cmdHorasExtras.Parameters.AddWithValue("@Mes", funMêsDados(Mês, Me.calMês.ActiveMonth.Month))
                cnHorasExtras.Open()
                Dim dtrHorasExtras As SqlDataReader = cmdHorasExtras.ExecuteReader
                While dtrHorasExtras.Read
                    ' Each record adds hours × normal hourly rate × (1 + Percentagem). For
                    ' example, 4 × 5.00 × (0.5 + 1) gives 30.00.
                    sglFinalHorasExtras = sglFinalHorasExtras + (Convert.ToSingle(dtrHorasExtras("NúmeroHoras")) * Convert.ToSingle(dtrHorasExtras("ValorHoraNormal")) * (Convert.ToSingle(dtrHorasExtras("Percentagem")) + 1))
                End While
                cnHorasExtras.Close()

                '-----Faltas
                Dim sglTotalFaltas As Single = (intDiasFaltas * Settings.intNúmeroHorasDiárias) * modCálculos.funVencimentoHora(Convert.ToDecimal(dtrMês("VencimentoBase").ToString.Trim), Settings.intNúmeroHorasSemanais)

                ' Gross pay is base plus overtime plus meal allowance minus absences, and never
                ' falls below 0. For example, 900 + 30 + 104.94 - 0 gives 1034.94.
                Dim sglTotalIlíquido As Single = sglVencimentoBase + sglFinalHorasExtras + sglTotalSubRefeição - sglTotalFaltas
                If sglTotalIlíquido < 0 Then sglTotalIlíquido = 0
                ' Leaves out the meal allowance; in the example this gives 930.
                Dim sglSujeitoDescontos As Single = sglVencimentoBase + sglFinalHorasExtras - sglTotalFaltas
                If sglSujeitoDescontos < 0 Then sglSujeitoDescontos = 0

                '-----Segurança Social: the partner rate for a partner
                Dim sglTaxaSegSocial As Single
                ' An empty SócioEmpresa uses the employee rate, and any other value uses the
                ' partner rate. Both settings are percentages, which are turned into fractions
                ' here.
                If dtrMês("SócioEmpresa").ToString.Trim = "" Then
                    sglTaxaSegSocial = Settings.sglTaxaSegSocialFuncionárioEmpresa / 100
                Else
                    sglTaxaSegSocial = Settings.sglTaxaSegSocialSócioEmpresa / 100
                End If
                ' For example, 0.11 × 930 gives 102.30.
                Dim sglDescontoSegSocial As Single = sglTaxaSegSocial * sglSujeitoDescontos
                Dim sglTaxaIRS As Single = Convert.ToSingle(dtrMês("TaxaIRS"))
                ' Int cuts the IRS deduction to whole euros: 0.115 × 930 is 106.95, which becomes
                ' 106.
                Dim sglDescontoIRS As Single = Int(sglTaxaIRS * sglSujeitoDescontos)
                ' For example, 1034.94 - (102.30 + 106) gives 826.64.
                Dim sglTotalLíquido As Single = sglTotalIlíquido - (sglDescontoSegSocial + sglDescontoIRS)

                ' The values must follow the grid's column order. The leading True ticks every row
                ' for printing.
                Me.dgvRecibos.Rows.Add(True, strNúmero, dtrMês("Nome").ToString.Trim, dtrMês("Função").ToString.Trim, dtrMês("NIF").ToString.Trim, dtrMês("NúmeroSegSocial").ToString.Trim, _
                                       sglVencimentoBase, sglFinalHorasExtras, sglTotalSubRefeição, sglTotalFaltas, sglTotalIlíquido, sglSujeitoDescontos, _
                                       sglTaxaSegSocial, sglDescontoSegSocial, sglTaxaIRS, sglDescontoIRS, sglTotalLíquido)
            End While
            cnMês.Close()
        Catch ex As Exception
            ' After a failure, the rows added before it stay in the grid.
            Call modLog.subErro(ex)
        End Try
    End Sub

#End Region

End Class
