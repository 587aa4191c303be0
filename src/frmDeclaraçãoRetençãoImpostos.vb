' Builds and prints a tax-withholding statement for a chosen month, or for the Christmas or
' holiday subsidy. The mode buttons and calendar month changes call subCarregaValoresMês. That
' fills the IRS grid from employee pay records and the IRP grid from rents, and subCalculaTotais
' then sums both grids into the total text boxes. The queries read year and month from calMês, so
' the calendar must be set before loading. Printing walks both grids across pages. The PrintPage
' handler and its drawing helpers share intRowActual, strTipoImpressão and the x and y cursor
' fields, and one run can emit an accounting copy followed by an archive copy.
#Region "Imports"

Imports System.Data.SqlClient
Imports System.Drawing.Printing

#End Region

Public Class frmDeclaraçãoRetençãoImpostos

#Region "Variáveis de estado"

    ''' <summary>
    ''' Set to 30 by subFormataCalendário on each call and not read elsewhere in this class.
    ''' </summary>
    Private intDiasTotaisMês As Integer
    ''' <summary>
    ''' Incremented by subFormataCalendário for every weekday that is not a holiday.
    ''' </summary>
    Private intDiasÚteis As Integer
    ''' <summary>
    ''' Holds the selected month number as text (for example "3", with no leading zero), or "Férias"
    ''' or "Natal" in subsidy mode. The print routines test it to choose titles and to leave out the
    ''' IRP section.
    ''' </summary>
    Private strMês As String
    ''' <summary>
    ''' Index of the next grid row to print, counted across the IRS grid and then the IRP grid. It
    ''' carries the position from one printed page to the next and is set back to 0 before each copy
    ''' and each print run.
    ''' </summary>
    Private intRowActual As Integer = 0
    ''' <summary>
    ''' Copy label ("Contabilidade" or "Arquivo") printed at the top right of each page. It is also
    ''' what PrintPage checks to decide whether a second copy follows.
    ''' </summary>
    Private strTipoImpressão As String
    ''' <summary>
    ''' Stays False until the Finally block of Load has run, so calMês_MonthChanged does no loading
    ''' while the form is still being set up.
    ''' </summary>
    Private bolFimLoad As Boolean = False

#End Region

#Region "Eventos do Form"

    ''' <summary>
    ''' Ao carregar o form...
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub frmRetençãoImpostos_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Try
            strMês = Today.Month.ToString
            ' Selecting today moves the calendar's active month, which the queries read for year
            ' and month. It has to come before the loads below.
            Me.calMês.SelectDate(Today)
            Me.subFormataCalendário(Me.calMês.ActiveMonth.Year, Me.calMês.ActiveMonth.Month)
            Me.subCarregaValoresMês(Today.Month.ToString)
            Me.subCalculaTotais()
        Catch ex As Exception
            Call modLog.subErro(ex)
        Finally
            Me.chkContabilidade.Checked = True
            Me.chkArquivo.Checked = True
            '-----Botões
            Me.btnMêsCorrente.Enabled = False
            ' This Finally block sets current-month mode whether or not the loading succeeded. The
            ' calendar line that follows stores the result of comparing Enabled with False, so the
            ' calendar is visible only while btnMêsCorrente is disabled, which means only in
            ' current-month mode.
            Me.btnMêsCorrente.BackColor = Color.Aqua
            Me.btnSubsídioNatal.Enabled = True
            Me.btnSubsídioNatal.BackColor = Color.WhiteSmoke
            Me.btnSubsídioFérias.Enabled = True
            Me.btnSubsídioFérias.BackColor = Color.WhiteSmoke
            '-----Calendário
            Me.calMês.Visible = Me.btnMêsCorrente.Enabled = False
            '-----Fim
            Me.bolFimLoad = True
        End Try
    End Sub

#End Region

#Region "Eventos do controlos"

    ''' <summary>
    ''' Reloads grids and totals whenever the user moves the calendar to another month, but only
    ''' after loading has finished.
    ''' </summary>
    Private Sub calMês_MonthChanged(ByVal sender As Object, ByVal e As Pabo.Calendar.MonthChangedEventArgs) Handles calMês.MonthChanged
        Try
            ' Changes raised while Load is still running are ignored, because Load already loads
            ' today's month itself.
            If bolFimLoad = True Then
                strMês = Me.calMês.ActiveMonth.Month.ToString
                Me.subFormataCalendário(Me.calMês.ActiveMonth.Year, Me.calMês.ActiveMonth.Month)
                Call subCarregaValoresMês(Me.calMês.ActiveMonth.Month.ToString)
                Call subCalculaTotais()
            End If
        Catch ex As Exception
            Call modLog.subErro(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Returns to current-month mode. It moves the calendar to today, recolours it, reloads both
    ''' grids for that month and recomputes the totals. The Finally block then sets the button
    ''' states and shows the calendar again.
    ''' </summary>
    Private Sub btnMêsCorrente_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMêsCorrente.Click
        Try
            '-----Cálculos
            '-----Mês em causa
            strMês = Me.calMês.ActiveMonth.Month.ToString
            '-----Mês em causa
            Me.calMês.SelectDate(Today)
            '-----Formatação do calendário
            Call subFormataCalendário(Me.calMês.ActiveMonth.Year, Me.calMês.ActiveMonth.Month)
            '-----Obter valores do mês
            Call subCarregaValoresMês(Today.Month.ToString)
            '-----Calcular totais
            Call subCalculaTotais()
        Catch ex As Exception
            Call modLog.subErro(ex)
        Finally
            '-----Botão activo
            Me.btnMêsCorrente.Enabled = False
            Me.btnMêsCorrente.BackColor = Color.Aqua
            Me.btnSubsídioNatal.Enabled = True
            Me.btnSubsídioNatal.BackColor = Color.WhiteSmoke
            Me.btnSubsídioFérias.Enabled = True
            Me.btnSubsídioFérias.BackColor = Color.WhiteSmoke
            '-----Calendário
            Me.calMês.Visible = Me.btnMêsCorrente.Enabled = False
        End Try
    End Sub

    ''' <summary>
    ''' Switches to holiday-subsidy mode. subCarregaValoresMês turns "Férias" into stored month '14'
    ''' of the calendar's active year and empties the IRP grid. strMês is set in Finally, after
    ''' loading, so the print routines see subsidy mode even if loading failed.
    ''' </summary>
    Private Sub btnSubsídioFérias_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSubsídioFérias.Click
        Try
            Call subCarregaValoresMês("Férias")
            Call subCalculaTotais()
        Catch ex As Exception
            Call modLog.subErro(ex)
        Finally
            '-----Mês em causa
            strMês = "Férias"
            '-----Botão activo
            Me.btnMêsCorrente.Enabled = True
            Me.btnMêsCorrente.BackColor = Color.WhiteSmoke
            Me.btnSubsídioNatal.Enabled = True
            Me.btnSubsídioNatal.BackColor = Color.WhiteSmoke
            Me.btnSubsídioFérias.Enabled = False
            Me.btnSubsídioFérias.BackColor = Color.Aqua
            '-----Calendário
            Me.calMês.Visible = Me.btnMêsCorrente.Enabled = False
        End Try
    End Sub

    ''' <summary>
    ''' Switches to Christmas-subsidy mode, which is stored month '13' of the calendar's active
    ''' year. It works the same way as btnSubsídioFérias_Click, and the calendar is hidden because
    ''' btnMêsCorrente becomes enabled.
    ''' </summary>
    Private Sub btnSubsídioNatal_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSubsídioNatal.Click
        Try
            Call subCarregaValoresMês("Natal")
            Call subCalculaTotais()
        Catch ex As Exception
            Call modLog.subErro(ex)
        Finally
            '-----Mês em causa
            strMês = "Natal"
            '-----Botão activo
            Me.btnMêsCorrente.Enabled = True
            Me.btnMêsCorrente.BackColor = Color.WhiteSmoke
            Me.btnSubsídioNatal.Enabled = False
            Me.btnSubsídioNatal.BackColor = Color.Aqua
            Me.btnSubsídioFérias.Enabled = True
            Me.btnSubsídioFérias.BackColor = Color.WhiteSmoke
            '-----Calendário
            Me.calMês.Visible = Me.btnMêsCorrente.Enabled = False
        End Try
    End Sub

    ''' <summary>
    ''' Starts printing only when the IRS grid has at least one employee. The first copy type is
    ''' taken from the two check boxes, with accounting first.
    ''' </summary>
    Private Sub btnImprimir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnImprimir.Click
        Me.intRowActual = 0
        ' Count - 1 leaves out the new-row placeholder the print loop skips, so this holds when at
        ' least one employee is listed.
        If Me.intRowActual < Me.dgvDadosIRS.Rows.Count - 1 Then
            ' If only the archive box is checked, a single archive copy is printed. If both are
            ' checked, PrintPage adds the archive copy after the accounting one.
            If Me.chkContabilidade.Checked = True Then
                Me.strTipoImpressão = "Contabilidade"
            ElseIf Me.chkArquivo.Checked = True Then
                Me.strTipoImpressão = "Arquivo"
            Else
                MsgBox("Tem que ter activa pelo menos um tipo de cópia: Contabilidade ou Arquivo")
                Exit Sub
            End If
            Call subImprimir()
        End If
    End Sub

#End Region

#Region "Impressão"

    ''' <summary>
    ''' Wires a new PrintDocument to the page and end-of-run handlers and shows it in a maximised
    ''' preview at 100% zoom. Building the preview is itself one print run. Printing from the dialog
    ''' starts another run, so End_Print has to restore the starting state between runs.
    ''' </summary>
    Private Sub subImprimir()
        Dim pd As New PrintDocument
        AddHandler pd.PrintPage, AddressOf pdRelatorios_PrintPage
        AddHandler pd.BeginPrint, AddressOf Begin_Print
        AddHandler pd.EndPrint, AddressOf End_Print

        Dim ppv As New PrintPreviewDialog
        ' Rows printed earlier must not shift where the first page starts.
        Me.intRowActual = 0

        Try
            With ppv
                .Document = pd
                .WindowState = FormWindowState.Maximized
                .PrintPreviewControl.Zoom = 1.0
                ' The window title follows the mode. For example, March 2024 in month mode gives
                ' "Retenção de Impostos: 2024 - 03".
                If Me.strMês = "Férias" Then
                    .Text = "Subsídio de Férias - " & Me.calMês.ActiveMonth.Year.ToString
                ElseIf Me.strMês = "Natal" Then
                    .Text = "Subsídio de Natal - " & Me.calMês.ActiveMonth.Year.ToString
                Else
                    .Text = "Retenção de Impostos: " & Me.calMês.ActiveMonth.Year.ToString & " - " & String.Format("{0:00}", Me.calMês.ActiveMonth.Month)
                End If
                .ShowDialog()
            End With

        Catch ex As Exception
            Call modLog.subErro(ex)
        Finally
            ' Both objects are disposed whether or not the dialog raised an error.
            ppv.Dispose()
            pd.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Does nothing. The row position and copy type are prepared before the run by
    ''' btnImprimir_Click and subImprimir, and End_Print restores them afterwards.
    ''' </summary>
    Private Sub Begin_Print(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintEventArgs)
    End Sub

#Region "Variáves de configuração"

    Private sglLinhasPorPágina As Single = 0
    Private sglPosiçãoDaLinha As Single = 0
    Private intLinhaActual As Integer = 0
    ''' <summary>
    ''' The four margins are copied from e.MarginBounds at the start of each page, so every helper
    ''' uses the current page's printable area.
    ''' </summary>
    Private sglMargemEsquerda As Single
    Private sglMargemSuperior As Single
    Private sglMargemDireita As Single
    Private sglMargemInferior As Single

    'Lápis
    Dim penCinza3 As New Pen(Color.Gray, 3)
    Dim penPreta2 As New Pen(Color.Black, 2)

    'Fonts
    Dim fntNomeEmpresa As New Font("Arial", 20, FontStyle.Bold)
    Dim fntMoradaEmpresa As New Font("Arial", 14)
    Dim fntTítulo As New Font("Arial", 14, FontStyle.Underline Or FontStyle.Bold)
    Dim fntDados As New Font("Arial", 10, FontStyle.Bold)
    Dim fntTexto As New Font("Arial", 10)
    Dim fntOutros As New Font("Arial", 8)

    'Formatação
    Dim sfDireita As New StringFormat()
    Dim sfCentro As New StringFormat()

    ''' <summary>
    ''' Shared drawing cursor. subPrintCabeçalhoFolha sets y to 150 on each page, and each helper
    ''' then moves y down by its own spacing before drawing at x.
    ''' </summary>
    Dim x As Single = 0
    Dim y As Single = 0

    'Colunas
    Dim sglColunaNome As Single
    ''' <summary>
    ''' Left or right edges of the table columns. PrintPage derives them from the left margin on
    ''' every page.
    ''' </summary>
    Dim sglColunaNúmero As Single
    Dim sglColunaSujeitoImposto As Single
    Dim sglColunaX As Single
    Dim sglColunaTaxa As Single
    Dim sglColunaValorRetenção As Single

    'Outros
    Dim sglEspaçoLinha As Single

#End Region

    ''' <summary>
    ''' Draws one page. It prints the page and report headers, then the IRS rows from intRowActual
    ''' onward, then, for a normal month, the IRP section. Footer totals and the grand total box
    ''' appear only on the page where the tables end. Afterwards it sets HasMorePages either to
    ''' continue the same copy or to start the archive copy.
    ''' </summary>
    Private Sub pdRelatorios_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs)
        Dim bolTerminouPágina As Boolean = False

        Try
            '-----Definição das áreas de impressão
            Me.sglMargemEsquerda = e.MarginBounds.Left
            Me.sglMargemSuperior = e.MarginBounds.Top
            Me.sglMargemDireita = e.MarginBounds.Right
            Me.sglMargemInferior = e.MarginBounds.Bottom

            'Formatação
            Me.sfDireita.Alignment = StringAlignment.Far
            Me.sfCentro.Alignment = StringAlignment.Center

            'Colunas
            Me.sglColunaNome = Me.sglMargemEsquerda + 0
            ' Example with a left margin of 100: Nome 100, NIF 400, Sujeito 570 (the right edge of
            ' the right-aligned amounts), the "x" sign at 575, the rate right-aligned to 640, and
            ' the withheld value right-aligned to the right margin.
            Me.sglColunaNúmero = Me.sglColunaNome + 300
            Me.sglColunaSujeitoImposto = Me.sglColunaNúmero + 170
            Me.sglColunaX = Me.sglColunaSujeitoImposto + 5
            Me.sglColunaTaxa = Me.sglColunaX + 65
            Me.sglColunaValorRetenção = Me.sglMargemDireita

            'Espaçamento entre linhas
            Me.sglEspaçoLinha = 19

            '-----Page Header
            Call subPrintCabeçalhoFolha(e.Graphics)
            ' After the page header sets y to 150, this title brings it to 200, the IRS title to
            ' 250 and the column headings to 275. The first row is then drawn at 294.
            Call subPrintCabeçalhoRelatório(e.Graphics)

            '-----IRS
            Call subPrintCabeçalhoRelatórioIRS(e.Graphics)
            Call subPrintCabeçalhoTabelaIRS(e.Graphics)

            ' One line spacing (19) below the column headings.
            y = y + Me.sglEspaçoLinha
            Dim sglTotalRetençãoIRS As Single = 0
            For Each dgvRow As DataGridViewRow In Me.dgvDadosIRS.Rows

                ' Rows before intRowActual were drawn on an earlier page. The counter already
                ' points past the last row drawn when the page fills. Those rows still count in
                ' the total.
                If dgvRow.Index < Me.intRowActual Then sglTotalRetençãoIRS += Convert.ToSingle(dgvRow.Cells(Me.colDadosIRSDescontoIRS.Index).Value)
                If dgvRow.Index >= Me.intRowActual AndAlso dgvRow.IsNewRow = False Then
                    Dim strNome As String = Me.dgvDadosIRS.Rows(dgvRow.Index).Cells(Me.colDadosIRSNomeFuncionário.Index).Value
                    Dim strNIF As String = Me.dgvDadosIRS.Rows(dgvRow.Index).Cells(Me.colDadosIRSNIF.Index).Value
                    Dim sglSujeitoDescontos As Single = Convert.ToSingle(Me.dgvDadosIRS.Rows(dgvRow.Index).Cells(Me.colDadosIRSSujeitoDescontos.Index).Value)
                    Dim sglTaxaIRS As Single = Convert.ToSingle(Me.dgvDadosIRS.Rows(dgvRow.Index).Cells(Me.colDadosIRSTaxaIRS.Index).Value)
                    Dim sglDescontosIRS As Single = Convert.ToSingle(Me.dgvDadosIRS.Rows(dgvRow.Index).Cells(Me.colDadosIRSDescontoIRS.Index).Value)

                    Call subPrintLinhaIRS(e.Graphics, strNome, strNIF, sglSujeitoDescontos, sglTaxaIRS, sglDescontosIRS)

                    sglTotalRetençãoIRS = sglTotalRetençãoIRS + sglDescontosIRS

                    y = y + Me.sglEspaçoLinha
                    Me.intRowActual = Me.intRowActual + 1

                    ' A page is full once y passes 100 units above the bottom margin. Example with
                    ' a bottom margin of 1069: rows are drawn at 294, 313 and so on, and the 36th
                    ' row pushes y to 978, which ends the page.
                    If y > sglMargemInferior - 100 Then
                        bolTerminouPágina = True
                        Exit For
                    End If

                End If
            Next

            ' The IRS total is drawn only after the last IRS row. Its sum covers rows from earlier
            ' pages as well.
            If bolTerminouPágina = False Then
                Call subPrintRodapéIRS(e.Graphics, sglTotalRetençãoIRS)
            End If

            ' Starts at 0 on each page and is rebuilt from the rows before and after intRowActual,
            ' in the same way as the IRS total.
            Dim sglTotalRetençãoIRP As Single = 0
            ' Subsidies have no rents, so their report leaves out the IRP section. Their IRP grid
            ' is also emptied when they are loaded. A page that the IRS table filled leaves the
            ' IRP section to a later page.
            If bolTerminouPágina = False AndAlso Not (Me.strMês = "Férias" OrElse Me.strMês = "Natal") Then
                'IRP
                Call subPrintCabeçalhoRelatórioIRP(e.Graphics)
                Call subPrintCabeçalhoTabelaIRP(e.Graphics)

                ' One blank line separates the IRP column headings from the first rent row.
                y = y + Me.sglEspaçoLinha
                ' The IRP loop goes on with the same row counter: rent row i is printed row
                ' intLinhasIRS + i, so a page that the rents fill resumes at the next rent.
                Dim intLinhasIRS As Integer = Me.dgvDadosIRS.Rows.Count - 1
                For Each dgvRow As DataGridViewRow In Me.dgvDadosIRP.Rows

                    If intLinhasIRS + dgvRow.Index < Me.intRowActual Then sglTotalRetençãoIRP += Convert.ToSingle(dgvRow.Cells(Me.colDadosIRPValorIRP.Index).Value)
                    If intLinhasIRS + dgvRow.Index >= Me.intRowActual AndAlso dgvRow.IsNewRow = False Then
                        Dim strDesignacao As String = Me.dgvDadosIRP.Rows(dgvRow.Index).Cells(Me.colDadosIRPDesignação.Index).Value
                        Dim sglRenda As Single = Convert.ToSingle(Me.dgvDadosIRP.Rows(dgvRow.Index).Cells(Me.colDadosIRPRenda.Index).Value)
                        Dim sglTaxaIRP As Single = Convert.ToSingle(Me.dgvDadosIRP.Rows(dgvRow.Index).Cells(Me.colDadosIRPTaxaIRP.Index).Value)
                        Dim sglValorIRP As Single = Convert.ToSingle(Me.dgvDadosIRP.Rows(dgvRow.Index).Cells(Me.colDadosIRPValorIRP.Index).Value)
                        Call subPrintLinhaIRP(e.Graphics, strDesignacao, sglRenda, sglTaxaIRP, sglValorIRP)

                        sglTotalRetençãoIRP = sglTotalRetençãoIRP + sglValorIRP

                        y = y + Me.sglEspaçoLinha
                        Me.intRowActual = Me.intRowActual + 1

                        If y > sglMargemInferior - 100 Then
                            bolTerminouPágina = True
                            Exit For
                        End If

                    End If
                Next

                If bolTerminouPágina = False Then
                    Call subPrintRodapéIRP(e.Graphics, sglTotalRetençãoIRP)
                End If
            End If

            ' The grand total adds both section totals and appears only once, at the end of each
            ' copy.
            If bolTerminouPágina = False Then
                Call subPrintRodapéRelatório(e.Graphics, sglTotalRetençãoIRS + sglTotalRetençãoIRP)
            End If


            '-----Page Footer
            Call subPrintRodapéFolha(e.Graphics)

        Catch ex As Exception
            Call modLog.subErro(ex)
        Finally
            '-----Nova Página
            If bolTerminouPágina = True Then
                ' Same copy, next page. intRowActual already points at the first row that was not
                ' drawn.
                e.HasMorePages = True
            Else
                ' After the accounting copy ends, the archive copy starts from row 0 if its box is
                ' checked. The page header then prints "Arquivo" as the label.
                If Me.strTipoImpressão = "Contabilidade" Then
                    If Me.chkArquivo.Checked = True Then
                        Me.strTipoImpressão = "Arquivo"
                        Me.intRowActual = 0
                        e.HasMorePages = True
                    Else
                        e.HasMorePages = False
                    End If
                Else
                    e.HasMorePages = False
                End If
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Runs at the end of every print run, including the preview run. It resets the row position
    ''' and copy type, so printing from the preview starts again at the first row with the first
    ''' checked copy type.
    ''' </summary>
    Private Sub End_Print(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintEventArgs)
        Me.intRowActual = 0
        If Me.chkContabilidade.Checked = True Then
            Me.strTipoImpressão = "Contabilidade"
        ElseIf Me.chkArquivo.Checked = True Then
            Me.strTipoImpressão = "Arquivo"
        Else
            MsgBox("Tem que ter activa pelo menos um tipo de cópia: Contabilidade ou Arquivo")
            Exit Sub
        End If
    End Sub

    '-----Page Header
    Private Sub subPrintCabeçalhoFolha(ByVal g As System.Drawing.Graphics)
        ' Draws the page frame and company block at fixed positions: grey rules at 60 and 170, and
        ' the company name from 75 downward with each text line placed under the measured height
        ' of the one above. It also sets y, which every later helper builds on.
        Dim szEmpresa, szMorada, szCódigoPostal, szLocalidade As String
        Dim szTamanhoEmpresa, szTamanhoMorada, szTamanhoCódigoPostal, szTamanhoLocalidade As SizeF

        '-----Linha superior
        g.DrawLine(Me.penCinza3, Me.sglColunaNome, 60, Me.sglColunaValorRetenção, 60)

        '-----Linha inferior
        g.DrawLine(Me.penCinza3, Me.sglColunaNome, 170, Me.sglColunaValorRetenção, 170)

        '-----Dados da empresa
        szEmpresa = Settings.strNomeEmpresa
        szMorada = Settings.strMoradaEmpresa
        szCódigoPostal = Settings.strCódigoPostalEmpresa
        szLocalidade = Settings.strLocalidadeEmpresa

        szTamanhoEmpresa = g.MeasureString(szEmpresa, Me.fntNomeEmpresa)
        szTamanhoMorada = g.MeasureString(szMorada, Me.fntMoradaEmpresa)
        szTamanhoCódigoPostal = g.MeasureString(szCódigoPostal, Me.fntMoradaEmpresa)
        szTamanhoLocalidade = g.MeasureString(szLocalidade, Me.fntMoradaEmpresa)

        g.DrawString(szEmpresa, Me.fntNomeEmpresa, Brushes.Black, Me.sglMargemEsquerda, 75, New StringFormat())
        g.DrawString(szMorada, Me.fntMoradaEmpresa, Brushes.Black, Me.sglMargemEsquerda, 75 + szTamanhoEmpresa.Height, New StringFormat())
        g.DrawString(szCódigoPostal, Me.fntMoradaEmpresa, Brushes.Black, Me.sglMargemEsquerda, 75 + szTamanhoEmpresa.Height + szTamanhoMorada.Height, New StringFormat())
        ' The locality goes on the same line as the postal code, shifted right by the postal
        ' code's measured width.
        g.DrawString(szLocalidade, Me.fntMoradaEmpresa, Brushes.Black, Me.sglMargemEsquerda + szTamanhoCódigoPostal.Width, 75 + szTamanhoEmpresa.Height + szTamanhoMorada.Height, New StringFormat())

        '-----Tipo de cópia
        Me.y = 150
        ' The copy label is right-aligned to the right margin at y = 150.
        x = Me.sglMargemDireita
        g.DrawString(Me.strTipoImpressão, Me.fntOutros, Brushes.Black, Me.x, Me.y, Me.sfDireita)
    End Sub

    '-----Identificação do relatório
    Private Sub subPrintCabeçalhoRelatório(ByVal g As System.Drawing.Graphics)
        ' Centres the main title 50 units below the current y. In month mode the period is the
        ' zero-padded month and the year, for example "03-2024"; a subsidy is named instead.
        Dim strNúmeroMês, strSeparador, strPeríodo As String

        '-----Identificação do relatório
        If Me.strMês = "Férias" Then
            strPeríodo = "Subsídio de Férias"
        ElseIf Me.strMês = "Natal" Then
            strPeríodo = "Subsídio de Natal"
        Else
            ' The month and year come from calMês, so the printed period is whatever the calendar
            ' shows at print time.
            strNúmeroMês = String.Format("{0:00}", Me.calMês.ActiveMonth.Month)
            strSeparador = "-"
            strPeríodo = strNúmeroMês & strSeparador & Me.calMês.ActiveMonth.Year.ToString
        End If

        Dim strTítulo As String = "Retenção de Impostos: " & strPeríodo

        '-----Título
        Me.x = Me.sglMargemEsquerda + (Me.sglMargemDireita - Me.sglMargemEsquerda) / 2
        ' x was just set to the middle of the printable width, and sfCentro centres the title on
        ' that point.
        Me.y = Me.y + 50
        g.DrawString(strTítulo, Me.fntTítulo, Brushes.Black, Me.x, Me.y, Me.sfCentro)
    End Sub

#Region "IRS"


    ''' <summary>
    ''' Centres the IRS section title 50 units below the main title, using the 14-point company
    ''' address font.
    ''' </summary>
    Private Sub subPrintCabeçalhoRelatórioIRS(ByVal g As System.Drawing.Graphics)

        '-----Identificação do relatório
        Dim strTítulo As String = "Retenção de IRS "

        '-----Título
        Me.x = Me.sglMargemEsquerda + (Me.sglMargemDireita - Me.sglMargemEsquerda) / 2
        Me.y = Me.y + 50
        g.DrawString(strTítulo, Me.fntMoradaEmpresa, Brushes.Black, Me.x, Me.y, Me.sfCentro)
    End Sub

    ''' <summary>
    ''' Headings are placed to match the row layout in subPrintLinhaIRS. Text columns are
    ''' left-aligned at their edge, and amount columns are right-aligned so they end at their edge.
    ''' </summary>
    Private Sub subPrintCabeçalhoTabelaIRS(ByVal g As System.Drawing.Graphics)

        'Identificação do conteúdo das colunas
        Me.y = Me.y + 25
        'Nome
        x = Me.sglColunaNome
        g.DrawString("Nome", Me.fntDados, Brushes.Black, x, y, New StringFormat())
        'NIF
        x = Me.sglColunaNúmero
        g.DrawString("NIF", Me.fntDados, Brushes.Black, x, y, New StringFormat())
        'Sujeito IRS
        x = Me.sglColunaSujeitoImposto
        g.DrawString("Sujeito IRS", Me.fntDados, Brushes.Black, x, y, Me.sfDireita)
        'IRS
        x = Me.sglColunaTaxa
        g.DrawString("IRS", Me.fntDados, Brushes.Black, x, y, Me.sfDireita)
        'Valor IRS
        x = Me.sglColunaValorRetenção
        g.DrawString("Valor IRS", Me.fntDados, Brushes.Black, x, y, Me.sfDireita)
    End Sub

    ''' <summary>
    ''' Draws one employee row at the current y. PrintPage moves y on afterwards.
    ''' </summary>
    Private Sub subPrintLinhaIRS(ByVal g As System.Drawing.Graphics, ByVal Nome As String, ByVal NIF As String, ByVal SujeitoDescontos As Single, ByVal TaxaIRS As Single, ByVal DescontosIRS As Single)

        'Conteúdo das colunas
        x = Me.sglColunaNome
        'Nome
        g.DrawString(Nome, Me.fntTexto, Brushes.Black, x, y, New StringFormat())
        'NIF
        x = Me.sglColunaNúmero
        ' The NIF text must parse as an unsigned number. It is printed in three groups of three
        ' digits, so "123456789" becomes "123 456 789".
        g.DrawString(String.Format("{0:000 000 000}", Convert.ToUInt64(NIF)), Me.fntTexto, Brushes.Black, x, y, New StringFormat())
        'Sujeito IRS
        x = Me.sglColunaSujeitoImposto
        ' Formatted with the current culture's separators and a euro sign, for example 1075 gives
        ' "1,075.00 €" in an English culture.
        g.DrawString(SujeitoDescontos.ToString("#,##0.00 €"), Me.fntTexto, Brushes.Black, x, y, Me.sfDireita)
        'x
        x = Me.sglColunaX
        g.DrawString("x", Me.fntTexto, Brushes.Black, x, y, New StringFormat())
        'Taxa IRS
        x = Me.sglColunaTaxa
        ' The rate is stored as a fraction, and the "%" in the format multiplies it by 100, so 0.1
        ' prints as "10.0 %".
        g.DrawString(TaxaIRS.ToString("#,##0.0 %"), Me.fntTexto, Brushes.Black, x, y, Me.sfDireita)
        'Valor IRS
        x = Me.sglColunaValorRetenção
        g.DrawString(DescontosIRS.ToString("#,##0.00 €"), Me.fntTexto, Brushes.Black, x, y, Me.sfDireita)
    End Sub

    '-----Resumo
    Private Sub subPrintRodapéIRS(ByVal g As System.Drawing.Graphics, ByVal TotalRetençãoIRS As Single)

        ' Leaves a 2-unit gap above and below a rule drawn from the end of the taxable-amount
        ' column to the right margin. The label then starts where that column's figures end.
        Me.y = Me.y + 2
        g.DrawLine(Pens.Black, Me.sglColunaSujeitoImposto, Me.y, Me.sglColunaValorRetenção, Me.y)
        Me.y = Me.y + 2

        'Total IRS
        x = Me.sglColunaSujeitoImposto
        g.DrawString("Total IRS:", Me.fntDados, Brushes.Black, x, y, New StringFormat())
        'Valor a receber
        x = Me.sglColunaValorRetenção
        g.DrawString(TotalRetençãoIRS.ToString("#,##0.00 €"), Me.fntDados, Brushes.Black, x, y, Me.sfDireita)

    End Sub

#End Region

#Region "IRP"


    ''' <summary>
    ''' Centres the IRP section title 50 units below the end of the IRS section.
    ''' </summary>
    Private Sub subPrintCabeçalhoRelatórioIRP(ByVal g As System.Drawing.Graphics)

        '-----Identificação do relatório
        Dim strTítulo As String = "Retenção de IRP"

        '-----Título
        Me.x = Me.sglMargemEsquerda + (Me.sglMargemDireita - Me.sglMargemEsquerda) / 2
        Me.y = Me.y + 50
        g.DrawString(strTítulo, Me.fntMoradaEmpresa, Brushes.Black, Me.x, Me.y, Me.sfCentro)
    End Sub

    ''' <summary>
    ''' The designation column starts 100 units left of the NIF column, at 300 from the left margin,
    ''' because the rent table has no name column. The other headings line up with the IRS table.
    ''' </summary>
    Private Sub subPrintCabeçalhoTabelaIRP(ByVal g As System.Drawing.Graphics)

        'Identificação do conteúdo das colunas
        Me.y = Me.y + 25
        'Designação
        x = Me.sglColunaNúmero - 100
        g.DrawString("Designação", Me.fntDados, Brushes.Black, x, y, New StringFormat())
        'Renda
        x = Me.sglColunaSujeitoImposto
        g.DrawString("Renda", Me.fntDados, Brushes.Black, x, y, Me.sfDireita)
        'Taxa IRP
        x = Me.sglColunaTaxa
        g.DrawString("IRP", Me.fntDados, Brushes.Black, x, y, Me.sfDireita)
        'Valor IRP
        x = Me.sglColunaValorRetenção
        g.DrawString("Valor IRP", Me.fntDados, Brushes.Black, x, y, Me.sfDireita)
    End Sub

    ''' <summary>
    ''' Draws one rent row with the same amount, "x" and rate layout as an IRS row. The rate is a
    ''' fraction and prints multiplied by 100.
    ''' </summary>
    Private Sub subPrintLinhaIRP(ByVal g As System.Drawing.Graphics, ByVal Designação As String, ByVal Renda As Single, ByVal TaxaIRP As Single, ByVal ValorIRP As Single)

        'Conteúdo das colunas
        x = Me.sglColunaNúmero - 100
        'Designação
        g.DrawString(Designação, Me.fntTexto, Brushes.Black, x, y, New StringFormat())
        'Renda (mensal)
        x = Me.sglColunaSujeitoImposto
        g.DrawString(Renda.ToString("#,##0.00 €"), Me.fntTexto, Brushes.Black, x, y, Me.sfDireita)
        'x
        x = Me.sglColunaX
        g.DrawString("x", Me.fntTexto, Brushes.Black, x, y, New StringFormat())
        'Taxa IRP
        x = Me.sglColunaTaxa
        g.DrawString(TaxaIRP.ToString("#,##0.0 %"), Me.fntTexto, Brushes.Black, x, y, Me.sfDireita)
        'Valor IRP
        x = Me.sglColunaValorRetenção
        g.DrawString(ValorIRP.ToString("#,##0.00 €"), Me.fntTexto, Brushes.Black, x, y, Me.sfDireita)
    End Sub

    '-----Resumo
    Private Sub subPrintRodapéIRP(ByVal g As System.Drawing.Graphics, ByVal TotalRetençãoIRP As Single)

        ' Same rule-and-total layout as the IRS footer, placed under the last rent row.
        Me.y = Me.y + 2
        g.DrawLine(Pens.Black, Me.sglColunaSujeitoImposto, Me.y, Me.sglColunaValorRetenção, Me.y)
        Me.y = Me.y + 2

        'Total IRP
        x = Me.sglColunaSujeitoImposto
        g.DrawString("Total IRP:", Me.fntDados, Brushes.Black, x, y, New StringFormat())
        'Valor a receber
        x = Me.sglColunaValorRetenção
        g.DrawString(TotalRetençãoIRP.ToString("#,##0.00 €"), Me.fntDados, Brushes.Black, x, y, Me.sfDireita)

    End Sub

#End Region

    '-----Resumo
    Private Sub subPrintRodapéRelatório(ByVal g As System.Drawing.Graphics, ByVal TotalRetenção As Single)

        ' The grand total sits 80 units below the last section. Unlike the rest of the page, its
        ' positions are fixed numbers, not margin-based.
        y = y + 80

        'Imposto total
        x = 180
        g.DrawString("Total Retenção Impostos:", Me.fntDados, Brushes.Black, x, y, New StringFormat())
        'Valor a receber
        x = 630
        g.DrawString(TotalRetenção.ToString("#,##0.00 €"), Me.fntDados, Brushes.Black, x, y, Me.sfDireita)

        ' The frame runs from 160 to 650 and starts 10 units above the text. It is two line
        ' spacings (38) high, so it wraps the single total line.
        g.DrawRectangle(Me.penPreta2, 160, y - 10, 490, Me.sglEspaçoLinha * 2)
    End Sub

    '-----Page Footer
    Private Sub subPrintRodapéFolha(ByVal g As System.Drawing.Graphics)

        ' Closes the page with a grey rule 50 units below the last thing drawn, so its height
        ' depends on where the content ended.
        Me.y = Me.y + 50
        '-----Linha inferior
        g.DrawLine(Me.penCinza3, Me.sglMargemEsquerda, Me.y, Me.sglMargemDireita, Me.y)

    End Sub

#End Region

#Region "Funcões auxiliares"

    ''' <summary>
    ''' The Mês argument only chooses between a subsidy and a normal month. The year and month
    ''' queried always come from calMês. Subsidies clear the IRP grid, so its total becomes 0 and
    ''' printing skips that section.
    ''' </summary>
    Private Sub subCarregaValoresMês(ByVal Mês As String)
        'IRS
        Call subCarregaValoresIRS(Mês)

        'IRP
        If Mês = "Férias" OrElse Mês = "Natal" Then
            'Não existe valor de IRP nos sub. ferias ou natal
            Me.dgvDadosIRP.Rows.Clear()
        Else
            Call subCarregaValoresIRP(Mês)
        End If
    End Sub

    ''' <summary>
    ''' Fills the IRS grid with one row per pay record of the chosen period, joined to the employee,
    ''' sorted by name. For each row it works out the amount subject to deductions and the IRS
    ''' withheld. The grid is cleared first, so on an error it keeps only the rows added before the
    ''' failure.
    ''' </summary>
    Private Sub subCarregaValoresIRS(ByVal Mês As String)
        Dim dtrMês As SqlDataReader
        Dim cmdMês As SqlCommand
        Dim cnMês As SqlConnection
        Dim strSQL As String

        Try
            Me.dgvDadosIRS.Rows.Clear()

            ' The join is written as a comma-separated FROM with the matching condition in WHERE.
            strSQL = "SELECT * FROM Funcionários, Mês WHERE "
            strSQL = strSQL & "Funcionários.NúmeroFuncionário = Mês.NúmeroFuncionário AND "
            strSQL = strSQL & "Mês.Ano=@Ano AND "

            ' Subsidies are stored as months '13' (Christmas) and '14' (holiday). Normal months
            ' are passed as two-digit text, so March is "03".
            If Mês = "Férias" Then
                strSQL = strSQL & "Mês.Mês='14' "
            ElseIf Mês = "Natal" Then
                strSQL = strSQL & "Mês.Mês='13' "
            Else
                strSQL = strSQL & "Mês.Mês=@Mes "
            End If
            strSQL = strSQL & "ORDER BY Funcionários.Nome ASC "

            cnMês = New SqlConnection(Settings.strSQLConnection)
            cmdMês = New SqlCommand(strSQL, cnMês)
            ' Both parameters are always added, even when the text has no @Mes in it.
            cmdMês.Parameters.AddWithValue("@Ano", Me.calMês.ActiveMonth.Year.ToString)
            cmdMês.Parameters.AddWithValue("@Mes", Me.calMês.ActiveMonth.Month.ToString("00"))
            cnMês.Open()
            dtrMês = cmdMês.ExecuteReader
            ' An empty period leaves the grid empty. subCalculaTotais then shows zero totals, and
            ' btnImprimir_Click will not print.
            If dtrMês.HasRows Then
                While dtrMês.Read

                    'Obter dados
                    '-----Identificação
                    Dim strNúmero As String = dtrMês("NúmeroFuncionário").ToString.Trim
                    ' Int on the database values converts and truncates them. The month stored in
                    ' the grid is 13 or 14 for subsidies.
                    Dim intAno As Integer = Int(dtrMês("Ano"))
                    Dim intMêsDados As Integer

                    'Mês a referir quem é o ultimo mês de férias ou subsidios
                    If Mês = "Férias" Then
                        intMêsDados = 14
                    ElseIf Mês = "Natal" Then
                        intMêsDados = 13
                    Else
                        intMêsDados = Int(dtrMês("Mês"))
                    End If

                    Dim strNome As String = dtrMês("Nome").ToString.Trim
                    Dim strNúmeroSegSocial As String = dtrMês("NúmeroSegSocial").ToString.Trim
                    Dim strNIF As String = dtrMês("NIF").ToString.Trim

                    '-----Dados ordinários do mês
                    Dim intTotalDiasMês As Integer = Int(dtrMês("DiasMês"))
                    ' A subsidy row has no absence, holiday or sick-leave days, so all three are
                    ' zero and no absence deduction applies.
                    Dim intDiasBaixa As Integer
                    Dim intDiasFérias As Integer
                    Dim intDiasFaltas As Integer

                    If Mês = "Férias" Or Mês = "Natal" Then
                        'Não existem valores para subsídios de férias e natal
                        intDiasBaixa = 0
                        intDiasFérias = 0
                        intDiasFaltas = 0
                    Else
                        intDiasBaixa = Int(dtrMês("DiasBaixa"))
                        intDiasFérias = Int(dtrMês("DiasFérias"))
                        intDiasFaltas = Int(dtrMês("DiasFaltas"))
                    End If

                    ' The monthly base is divided by the record's DiasMês as a Decimal. A zero
                    ' there throws, and the Catch below then stops loading the remaining rows.
                    Dim sglVencimentoDiário As Single = Math.Round(Convert.ToDecimal(dtrMês("VencimentoBase").ToString.Trim) / intTotalDiasMês)
                    Dim sglVencimentoBase As Single = Convert.ToDecimal(dtrMês("VencimentoBase").ToString.Trim)
                    Dim sglFinalHorasExtras As Single = 0

                    '-----Subsídios
                    Dim intDiasSubRefeição As Integer
                    Dim sglSubsídioRefeição As Single
                    Dim sglTotalSubRefeição As Single

                    ' Meal allowance is the number of days times the daily value. Subsidies get
                    ' none.
                    If Mês = "Férias" Or Mês = "Natal" Then
                        'Não existem valors subsídios de férias nem natal
                        intDiasSubRefeição = 0
                        sglSubsídioRefeição = 0
                        sglTotalSubRefeição = 0
                    Else
                        intDiasSubRefeição = Int(dtrMês("DiasSubRefeição"))
                        sglSubsídioRefeição = Convert.ToSingle(dtrMês("SubRefeição"))
                        sglTotalSubRefeição = intDiasSubRefeição * sglSubsídioRefeição
                    End If


                    '-----Horas Extras
                    Dim cmdHorasExtras As SqlCommand
                    Dim cnHorasExtras As SqlConnection
                    Dim dtrHorasExtras As SqlDataReader
                    Dim sglHorasExtras As Single
                    Dim sglValorHora As Single
                    Dim sglPercentagemHorasExtras As Single
                    Dim strSQLH As String

                    ' Overtime is looked up per employee for the same year and stored month, with
                    ' a separate connection opened and closed on each pass of the outer loop.
                    strSQLH = "SELECT * FROM  HorasExtras WHERE "
                    strSQLH = strSQLH & "NúmeroFuncionário =@Numero AND "
                    strSQLH = strSQLH & "Ano=@Ano AND "
                    strSQLH = strSQLH & "Mês=@Mes "

                    cnHorasExtras = New SqlConnection(Settings.strSQLConnection)
                    cmdHorasExtras = New SqlCommand(strSQLH, cnHorasExtras)
                    cmdHorasExtras.Parameters.AddWithValue("@Numero", strNúmero)
                    cmdHorasExtras.Parameters.AddWithValue("@Ano", Me.calMês.ActiveMonth.Year.ToString)
                    ' A subsidy's Mês (13 or 14) has no overtime of its own.
                    cmdHorasExtras.Parameters.AddWithValue("@Mes", intMêsDados.ToString("00"))
                    cnHorasExtras.Open()
                    dtrHorasExtras = cmdHorasExtras.ExecuteReader
                    If dtrHorasExtras.HasRows Then
                        While dtrHorasExtras.Read
                            sglHorasExtras = Convert.ToSingle(dtrHorasExtras("NúmeroHoras"))
                            sglValorHora = Convert.ToSingle(dtrHorasExtras("ValorHoraNormal"))
                            sglPercentagemHorasExtras = Convert.ToSingle(dtrHorasExtras("Percentagem"))
                            ' Each overtime record adds hours × hourly rate × (1 + Percentagem).
                            ' For example, 10 h at 5.00 with 0.5 adds 75.00.
                            sglFinalHorasExtras = sglFinalHorasExtras + (sglHorasExtras * sglValorHora * (sglPercentagemHorasExtras + 1))
                        End While
                    End If
                    ' This connection is closed before the next employee is read.
                    cnHorasExtras.Close()
                    cnHorasExtras = Nothing
                    cmdHorasExtras = Nothing

                    '-----Faltas
                    Dim sglTotalFaltas As Single = (intDiasFaltas * Settings.intNúmeroHorasDiárias) * modCálculos.funVencimentoHora(Convert.ToDecimal(dtrMês("VencimentoBase").ToString.Trim), Settings.intNúmeroHorasSemanais)

                    '-----Total ilíquido
                    Dim sglTotalIlíquido As Single = sglVencimentoBase + sglFinalHorasExtras + sglTotalSubRefeição - sglTotalFaltas
                    ' The gross amount includes the meal allowance and cannot go below zero.
                    If sglTotalIlíquido < 0 Then
                        sglTotalIlíquido = 0
                    End If

                    '-----Sujeito descontos
                    Dim sglSujeitoDescontos As Single = sglVencimentoBase + sglFinalHorasExtras - sglTotalFaltas
                    ' The amount subject to deductions leaves out the meal allowance. Example:
                    ' base 1000 plus overtime 75 minus no absences gives 1075.
                    If sglSujeitoDescontos < 0 Then
                        sglSujeitoDescontos = 0
                    End If

                    '-----Taxa de SS
                    Dim sglTaxaSegSocial As Single
                    ' A blank SócioEmpresa means an ordinary employee and the employee rate. Any
                    ' other value uses the partner rate. The percentages in Settings are stored as
                    ' fractions.
                    If dtrMês("SócioEmpresa").ToString.Trim = "" Then
                        sglTaxaSegSocial = Settings.sglTaxaSegSocialFuncionárioEmpresa / 100
                    Else
                        sglTaxaSegSocial = Settings.sglTaxaSegSocialSócioEmpresa / 100
                    End If
                    Dim sglDescontoSegSocial As Single = sglTaxaSegSocial * sglSujeitoDescontos
                    Dim sglTaxaIRS As Single = Convert.ToSingle(dtrMês("TaxaIRS"))
                    ' Int drops the cents, so with a TaxaIRS of 0.1 on 1075 the IRS withheld is
                    ' 107, not 107.50.
                    Dim sglDescontoIRS As Single = Int(sglTaxaIRS * sglSujeitoDescontos)
                    Dim sglTotaldeduções As Single = sglDescontoSegSocial + sglDescontoIRS
                    Dim sglTotalRetenção As Single = sglTotalIlíquido - sglTotaldeduções

                    ' Values are added in the grid's column order. The row keeps the SS rate so
                    ' that subCalculaTotais can tell employees from partners.
                    Me.dgvDadosIRS.Rows.Add(strNúmero, intAno, intMêsDados, strNome, strNúmeroSegSocial, strNIF, sglSujeitoDescontos, sglTaxaSegSocial, sglTaxaIRS, sglDescontoIRS)

                End While
            End If
            ' The reader is not closed on its own. Closing the connection releases it.
            cnMês.Close()
            cnMês = Nothing
            cmdMês = Nothing
        Catch ex As Exception
            Call modLog.subErro(ex)
        Finally
            ' A row that throws skips the Close above. Closing the connection closes its reader.
            If cnMês IsNot Nothing Then cnMês.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Fills the IRP grid with the period's rents that have a positive value, sorted by
    ''' designation. Each rent withholds Settings.sglTaxaIRP percent.
    ''' </summary>
    Private Sub subCarregaValoresIRP(ByVal Mês As String)
        Dim cmdMês As SqlCommand
        Dim cnMês As SqlConnection
        Dim dtrMês As SqlDataReader
        Dim sglRenda As Single
        Dim sglValorRetenção As Single
        Dim strDesignação As String
        Dim strSQL As String

        Try
            Me.dgvDadosIRP.Rows.Clear()

            'IRP
            strSQL = "SELECT * FROM Rendas WHERE "
            strSQL = strSQL & "Ano=@Ano AND "
            strSQL = strSQL & "Mês=@Mes AND "
            ' Zero or negative rents are left out, so they print no row and add nothing to the
            ' total.
            strSQL = strSQL & "Valor > 0 "
            strSQL = strSQL & "ORDER BY Designação ASC "

            cnMês = New SqlConnection(Settings.strSQLConnection)
            cmdMês = New SqlCommand(strSQL, cnMês)
            cmdMês.Parameters.AddWithValue("@Ano", Me.calMês.ActiveMonth.Year.ToString)
            cmdMês.Parameters.AddWithValue("@Mes", Me.calMês.ActiveMonth.Month.ToString("00"))
            cnMês.Open()
            dtrMês = cmdMês.ExecuteReader
            If dtrMês.HasRows Then
                While dtrMês.Read
                    strDesignação = dtrMês("Designação").ToString.Trim
                    sglRenda = Convert.ToDecimal(dtrMês("Valor").ToString.Trim)
                    ' Example: a rent of 500 at a rate of 25 withholds 125.
                    sglValorRetenção = (Settings.sglTaxaIRP * sglRenda) / 100
                    ' The rate is stored as a fraction so that the "%" print format shows it as a
                    ' percentage.
                    Me.dgvDadosIRP.Rows.Add(strDesignação, sglRenda, Settings.sglTaxaIRP / 100, sglValorRetenção)
                End While
            End If
            ' If reading fails, the Catch logs the error and the grid keeps the rows added so far.
            cnMês.Close()
            cnMês = Nothing
            cmdMês = Nothing
        Catch ex As Exception
            Call modLog.subErro(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Recomputes the three totals shown on the form from whatever is in the grids. Every load
    ''' calls it afterwards. Any error is logged, and the text boxes then keep their earlier values.
    ''' </summary>
    Private Sub subCalculaTotais()
        Try
            Dim sglTotalSegSoc As Single = 0
            Dim sglTotalIRS As Single = 0
            Dim sglTotalIRP As Single = 0

            'Valores de IRS
            For Each dgvRow As DataGridViewRow In Me.dgvDadosIRS.Rows
                ' Skips the new-row placeholder. The social-security total is recomputed from each
                ' row's amount and the percentages in Settings. A row whose stored rate equals
                ' Settings.sglTaxaSegSocialFuncionárioEmpresa / 100 (as subCarregaValoresIRS stores
                ' it) takes the employee rate, and every other row takes the partner rate.
                If dgvRow.IsNewRow = False Then
                    'Somatório da Segurança Social
                    If Convert.ToDecimal(Me.dgvDadosIRS.Rows(dgvRow.Index).Cells(Me.colDadosIRSTaxaSegSocial.Index).Value) = Settings.sglTaxaSegSocialFuncionárioEmpresa / 100 Then
                        sglTotalSegSoc = sglTotalSegSoc + Math.Round((Convert.ToDecimal(Me.dgvDadosIRS.Rows(dgvRow.Index).Cells(Me.colDadosIRSSujeitoDescontos.Index).Value) * Settings.sglTaxaSegSocialFuncionárioEmpresa / 100), 2)
                    Else
                        sglTotalSegSoc = sglTotalSegSoc + Math.Round((Convert.ToDecimal(Me.dgvDadosIRS.Rows(dgvRow.Index).Cells(Me.colDadosIRSSujeitoDescontos.Index).Value) * Settings.sglTaxaSegSocialSócioEmpresa / 100), 2)
                    End If
                    'Somatório do IRS
                    sglTotalIRS = sglTotalIRS + Int(Me.dgvDadosIRS.Rows(dgvRow.Index).Cells(Me.colDadosIRSDescontoIRS.Index).Value)
                End If
            Next

            'Somatórios do IRP
            For Each dgvRow As DataGridViewRow In Me.dgvDadosIRP.Rows
                If dgvRow.IsNewRow = False Then
                    ' The stored values are summed as they are, with no rounding.
                    sglTotalIRP = sglTotalIRP + Me.dgvDadosIRP.Rows(dgvRow.Index).Cells(Me.colDadosIRPValorIRP.Index).Value
                End If
            Next

            '-----Colocar nas texboxs destinadas a isso.
            Me.txbTotalDescontoSegSocial.Text = sglTotalSegSoc.ToString("#,##0.00 €")
            ' Each row's IRS value is truncated again with Int before it is summed, so the total
            ' is in whole euros.
            Me.txbTotalDescontoIRS.Text = sglTotalIRS.ToString("#,##0.00 €")
            Me.txbTotalDescontoIRP.Text = sglTotalIRP.ToString("#,##0.00 €")

        Catch ex As Exception
            Call modLog.subErro(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Recolours calMês for the given month. Holidays are orange, Saturdays light blue and Sundays
    ''' orange-red. Other weekdays are counted in intDiasÚteis and get an item with no date or
    ''' colour.
    ''' </summary>
    Private Sub subFormataCalendário(ByVal Ano As Integer, ByVal Mês As Integer)
        Dim itmDados() As Pabo.Calendar.DateItem
        Dim dteData As Date
        Try

            '-----Array
            Me.intDiasTotaisMês = 30

            ' Clears the previous month's colouring before the new items are added.
            Me.calMês.ResetDateInfo()

            '-----Itens
            dteData = New Date(Ano, Mês, 1)
            ' The array is sized to the number of days plus one, so day i can go at index i, from
            ' 1 up to DaysInMonth.
            ReDim itmDados(Date.DaysInMonth(Ano, Mês))
            itmDados.Initialize()

            For i As Integer = 1 To Date.DaysInMonth(Ano, Mês)
                itmDados(i) = New Pabo.Calendar.DateItem
                ' modFeriados.funDiaFeriado returns an empty string for an ordinary day. Any other
                ' result marks a holiday, and a holiday's colour wins over Saturday or Sunday.
                If modFeriados.funDiaFeriado(dteData) = "" Then
                    If dteData.DayOfWeek = DayOfWeek.Saturday Then
                        itmDados(i).Date = New Date(Ano, Mês, i)
                        itmDados(i).BackColor1 = Color.LightBlue
                    ElseIf dteData.DayOfWeek = DayOfWeek.Sunday Then
                        itmDados(i).Date = New Date(Ano, Mês, i)
                        itmDados(i).BackColor1 = Color.OrangeRed
                    Else
                        'Conta o número de dias
                        Me.intDiasÚteis = Me.intDiasÚteis + 1
                    End If
                Else
                    ' The date is built from the day number i, while dteData advances in step with
                    ' it and is used for the holiday and weekday tests.
                    itmDados(i).Date = New Date(Ano, Mês, i)
                    itmDados(i).BackColor1 = Color.Orange
                End If
                dteData = dteData.AddDays(1)
            Next

            ' All the day items are passed to the calendar in one call, after the loop.
            Me.calMês.AddDateInfo(itmDados)
        Catch ex As Exception
            Call modLog.subErro(ex)
        End Try
    End Sub

#End Region

End Class
