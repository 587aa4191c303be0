' Prints a yearly IRS withholding declaration, one page per ticked employee, for the year shown in
' the calendar. Load and calendar changes fill dgvFuncionários with every employee who has
' TotalMês records in that year, each ticked for printing. The print button picks the first
' enabled copy type and opens a print preview. Each PrintPage call reloads one employee's fourteen
' rows into dgvDados, draws the page, and then chooses the next ticked employee or the next copy
' type, in the fixed order Contabilidade, Funcionário, Arquivo. The fields intRowActual,
' strTipoImpressão, sglTotalDescontoIRS and the x/y cursor carry that state between calls, and
' End_Print puts the first two back to their starting values.
Imports System.Data.SqlClient
Imports System.Drawing.Printing
Imports Pabo

Public Class frmDeclaraçãoDescontosIRS
    Private intDiasTotaisMês As Integer
    ''' <summary>
    ''' Counted by subFormataCalendário: one is added for each weekday that funDiaFeriado does not
    ''' mark as a holiday.
    ''' </summary>
    Private intDiasÚteis As Integer

    Private strMês As String
    ''' <summary>
    ''' Index in dgvFuncionários of the employee whose page is printed next. subImprimir sets it,
    ''' PrintPage's Finally block moves it on, and End_Print resets it.
    ''' </summary>
    Private intRowActual As Integer = 0
    ''' <summary>
    ''' Sum of DescontoIRS over every record subCarregaValoresMês read for the current employee and
    ''' year, the two subsidy rows included. It is printed both in the paragraph and in the total
    ''' line.
    ''' </summary>
    Private sglTotalDescontoIRS As Single = 0

    ''' <summary>
    ''' Copy type of the current pass. It is printed at the top right of each page, decides whether
    ''' the signature line is drawn, and decides which pass PrintPage moves to when the employees
    ''' run out.
    ''' </summary>
    Private strTipoImpressão As String
    ''' <summary>
    ''' Stays False until Load has finished, so a MonthChanged event raised while Load selects
    ''' today's date does not reload the grid a second time.
    ''' </summary>
    Private bolFimLoad As Boolean = False

    'Printing
    Dim sglMargemEsquerda As Single
    Dim sglMargemSuperior As Single
    Dim sglMargemDireita As Single
    Dim sglMargemInferior As Single

    Dim penCinza3 As New System.Drawing.Pen(Color.Gray, 3)
    Dim penPreta2 As New System.Drawing.Pen(Color.Black, 2)

    Dim fntNomeEmpresa As New Font("Arial", 20, FontStyle.Bold)
    Dim fntMoradaEmpresa As New Font("Arial", 14, FontStyle.Regular)
    Dim fntTítulo As New Font("Arial", 14, FontStyle.Bold Or FontStyle.Underline)
    Dim fntDados As New Font("Arial", 10, FontStyle.Bold)
    Dim fntTexto As New Font("Arial", 10, FontStyle.Regular)
    Dim fntOutros As New Font("Arial", 8, FontStyle.Regular)

    Dim sfDireita As New StringFormat
    Dim sfCentro As New StringFormat

    ''' <summary>
    ''' Shared drawing cursor: the header, title, paragraph and table methods each set or advance x
    ''' and y, so the order in which PrintPage calls them decides where everything lands.
    ''' </summary>
    Dim x As Single = 0
    Dim y As Single = 0
    ''' <summary>
    ''' Column positions, recomputed from the margins on every page in pdRelatorios_PrintPage.
    ''' </summary>
    Dim sglColunaMês As Single
    Dim sglColunaTaxa As Single
    Dim sglColunaX As Single
    Dim sglColunaSujeitoImposto As Single
    Dim sglColunaDescontosIRS As Single
    Dim sglEspaçoLinha As Single

#Region " Form Load "
    ''' <summary>
    ''' Selects today in the calendar, marks its weekends and holidays and loads the employees. The
    ''' Finally block runs even if that fails, so the grid is still editable, all three copy types
    ''' are ticked and bolFimLoad is set.
    ''' </summary>
    Private Sub frmDeclaraçãoDescontosIRS_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            strMês = Today.Month.ToString

            calMês.SelectDate(Today)
            subFormataCalendário(calMês.ActiveMonth.Year, calMês.ActiveMonth.Month)

            ' Although the month is passed, subCarregaValoresAno selects employees by calMês's
            ' year.
            subCarregaValoresAno(Today.Month.ToString)
        Catch ex As Exception
            subErro(ex)
        Finally
            dgvFuncionários.ReadOnly = False
            ' The Imprimir column must be editable because its ticks decide which employees get
            ' pages.
            dgvFuncionários.Columns.Item(colImprimir.Index).ReadOnly = False

            chkContabilidade.Checked = True
            chkFuncionário.Checked = True
            chkArquivo.Checked = True

            bolFimLoad = True
        End Try
    End Sub
#End Region

#Region " Imagem Fluxo | Utilização "
    ''' <summary>
    ''' Once Load has finished, a change of month re-marks the calendar and reloads the employee
    ''' list. The list depends only on the year, so moving within one year gives the same names and
    ''' sets every tick back to True.
    ''' </summary>
    Private Sub calMês_MonthChanged(ByVal sender As Object, ByVal e As Pabo.Calendar.MonthChangedEventArgs) Handles calMês.MonthChanged
        Try
            If bolFimLoad Then
                strMês = calMês.ActiveMonth.Month.ToString
                subFormataCalendário(calMês.ActiveMonth.Year, calMês.ActiveMonth.Month)

                subCarregaValoresAno(calMês.ActiveMonth.Month.ToString)
            End If
        Catch ex As Exception
            subErro(ex)
        End Try
    End Sub
#End Region

#Region " Btn Imprimir "
    ''' <summary>
    ''' Checks that there is something to print before opening the preview: at least two grid rows
    ''' (the Rows.Count - 1 bound leaves the last row out), one copy type ticked, and one employee
    ''' ticked.
    ''' </summary>
    Private Sub btnImprimir_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnImprimir.Click
        intRowActual = 0

        If intRowActual < dgvFuncionários.Rows.Count - 1 Then

            'Activar tipo de impressão
            If chkContabilidade.Checked Then
                strTipoImpressão = "Contabilidade"
            ElseIf chkFuncionário.Checked Then
                strTipoImpressão = "Funcionário"
            ElseIf chkArquivo.Checked Then
                strTipoImpressão = "Arquivo"
            Else
                MsgBox("Tem que ter activa pelo menos um tipo de cópia: Contabilidade, Funcionário ou Arquivo")
                Exit Sub
            End If

            Dim bolChecked As Boolean
            ' ORs together every Imprimir cell, so one ticked employee is enough.
            For Each dgvr As DataGridViewRow In dgvFuncionários.Rows
                bolChecked = bolChecked Or dgvFuncionários.Rows.Item(dgvr.Index).Cells(colImprimir.Index).Value
            Next

            If bolChecked AndAlso intRowActual < dgvFuncionários.Rows.Count - 1 Then
                subImprimir()
            Else
                MsgBox("Tem que ter activo pelo menos um funcionário na tabela")
            End If

        End If
    End Sub


    ''' <summary>
    ''' Starts intRowActual at the first ticked employee, then shows the report in a maximized
    ''' preview at 100% zoom. The document and dialog are disposed when the preview closes, even
    ''' after an error.
    ''' </summary>
    Private Sub subImprimir()
        For intIndex As Integer = 0 To dgvFuncionários.Rows.Count - 1
            If dgvFuncionários.Rows(intIndex).Cells(colImprimir.Index).Value Then
                intRowActual = intIndex
                Exit For
            End If
        Next

        Dim pdRelatorios As New PrintDocument

        ' These handlers carry all the paging: PrintPage draws one employee per page and End_Print
        ' resets the state after each pass over the document.
        AddHandler pdRelatorios.PrintPage, AddressOf pdRelatorios_PrintPage
        AddHandler pdRelatorios.BeginPrint, AddressOf Begin_Print
        AddHandler pdRelatorios.EndPrint, AddressOf End_Print

        Dim frmPrint As New PrintPreviewDialog

        Try
            With frmPrint
                .Document = pdRelatorios
                .WindowState = FormWindowState.Maximized
                .PrintPreviewControl.Zoom = 1
                ' The preview title shows only the year, matching the yearly scope of the report.
                .Text = "Declaração de Descontos IRS: " & calMês.ActiveMonth.Year.ToString
                .ShowDialog()
            End With
        Catch ex As Exception
            subErro(ex)
        Finally
            frmPrint.Dispose()
            pdRelatorios.Dispose()
        End Try
    End Sub

    Private Sub Begin_Print(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintEventArgs)

    End Sub
#End Region

#Region " Relatórios "
    ''' <summary>
    ''' Draws one page for the employee at intRowActual in the current copy type, then, in Finally,
    ''' decides whether another page follows. Because Finally runs even when drawing throws, an
    ''' error on one page is reported through subErro and printing still moves on to the next
    ''' employee.
    ''' </summary>
    Private Sub pdRelatorios_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs)
        Try
            ' MarginBounds are in hundredths of an inch, the default unit of a print Graphics, so
            ' they serve directly as drawing coordinates.
            sglMargemEsquerda = e.MarginBounds.Left
            sglMargemSuperior = e.MarginBounds.Top
            sglMargemDireita = e.MarginBounds.Right
            sglMargemInferior = e.MarginBounds.Bottom

            sfDireita.Alignment = StringAlignment.Far
            sfCentro.Alignment = StringAlignment.Center

            ' Example with a left margin of 100 and a right margin of 750: the month text starts
            ' at 200, the rate ends at 400, the "x" sits at 410, the taxable amount ends at 510
            ' and the IRS amount ends at 650.
            sglColunaMês = sglMargemEsquerda + 100
            sglColunaTaxa = sglColunaMês + 200
            sglColunaX = sglColunaTaxa + 10
            sglColunaSujeitoImposto = sglColunaX + 100
            sglColunaDescontosIRS = sglMargemDireita - 100

            sglEspaçoLinha = 19

            'Imprimir novo cabeçalho de folha
            subPrintCabeçalhoFolha(e.Graphics)

            'Imprimir novo cabeçalho de relatório
            subPrintCabeçalhoRelatório(e.Graphics)

            'Imprimir linhas 
            x = sglMargemEsquerda
            ' subPrintCabeçalhoRelatório left y at 200, so the paragraph always starts at y 250,
            ' whatever the margins.
            y += 50

            ' The monthly rows are looked up by the hidden employee number, so two employees
            ' with the same name each get their own records.
            subCarregaValoresMês(dgvFuncionários.Rows(intRowActual).Cells(colNúmeroFuncionário.Index).Value)

            ' The name, NIF, social security number and function are read from row 0, which
            ' holds them whichever months the employee has records for.
            Dim strNomeFuncionário As String = dgvDados.Rows(0).Cells(colDadosNomeFuncionário.Index).Value
            Dim strNúmeroSegSocial As String = dgvDados.Rows(0).Cells(colDadosNúmeroSegSocial.Index).Value
            Dim strFunção As String = dgvDados.Rows(0).Cells(colDadosFunção.Index).Value
            Dim strNIF As String = dgvDados.Rows(0).Cells(colDadosNIF.Index).Value
            Dim strAno As String = calMês.ActiveMonth.Year.ToString

            ' Each piece goes through subDesenhaString, which advances the shared x and y by
            ' reference, so the pieces flow on as one paragraph and wrap at the right margin. Bold
            ' pieces are the data; regular ones are the fixed wording.
            subDesenhaString(e.Graphics, x, y, strNomeFuncionário, fntDados, sglMargemEsquerda, sglMargemDireita)
            subDesenhaString(e.Graphics, x, y, ", inscrito na Segurança Social, sob o número", fntTexto, sglMargemEsquerda, sglMargemDireita)
            ' The custom format treats the spaces as literal text and fills the zeros from the
            ' right: 1234567890 prints as "1 234 567 890", and an eleventh digit goes in front of
            ' the first group. Convert.ToUInt64 throws on text that is not a whole number, which
            ' ends the drawing in the Catch.
            subDesenhaString(e.Graphics, x, y, String.Format("{0:0 000 000 000}", Convert.ToUInt64(strNúmeroSegSocial)), fntDados, sglMargemEsquerda, sglMargemDireita)
            subDesenhaString(e.Graphics, x, y, ", com a categoria profissional", fntTexto, sglMargemEsquerda, sglMargemDireita)
            subDesenhaString(e.Graphics, x, y, strFunção, fntDados, sglMargemEsquerda, sglMargemDireita)
            subDesenhaString(e.Graphics, x, y, "e Número de Contribuinte", fntTexto, sglMargemEsquerda, sglMargemDireita)
            ' Each 0 placeholder pads with a zero, so 12345678 prints as "012 345 678".
            subDesenhaString(e.Graphics, x, y, String.Format("{0:000 000 000}", Convert.ToUInt64(strNIF)), fntDados, sglMargemEsquerda, sglMargemDireita)
            subDesenhaString(e.Graphics, x, y, ", descontou durante o ano", fntTexto, sglMargemEsquerda, sglMargemDireita)
            subDesenhaString(e.Graphics, x, y, strAno, fntDados, sglMargemEsquerda, sglMargemDireita)
            subDesenhaString(e.Graphics, x, y, "para IRS o valor", fntTexto, sglMargemEsquerda, sglMargemDireita)
            subDesenhaString(e.Graphics, x, y, sglTotalDescontoIRS.ToString("#,##0.00 €"), fntDados, sglMargemEsquerda, sglMargemDireita)
            subDesenhaString(e.Graphics, x, y, ".", fntTexto, sglMargemEsquerda, sglMargemDireita)

            y += 50

            ' After subCarregaValoresMês, dgvDados has 14 rows. Rows 0 to 11 are January to
            ' December (Mês 1 to 12), and rows 12 and 13 hold Mês 13 and 14, printed as Subsídio
            ' Natal and Subsídio Férias. Convert.ToSingle turns an empty (Nothing) cell into 0.
            ' Each row lowers y by 19, so the table takes 266 units.
            Dim intIndex As Integer = 0
            subPrintLinhaIRS(e.Graphics, "Janeiro", Convert.ToSingle(dgvDados.Rows(intIndex).Cells(colDadosTaxaIRS.Index).Value), Convert.ToSingle(dgvDados.Rows(intIndex).Cells(colDadosSujeitoDescontos.Index).Value), Convert.ToSingle(dgvDados.Rows(intIndex).Cells(colDadosDescontoIRS.Index).Value))
            y += sglEspaçoLinha
            intIndex += 1
            subPrintLinhaIRS(e.Graphics, "Fevereiro", Convert.ToSingle(dgvDados.Rows(intIndex).Cells(colDadosTaxaIRS.Index).Value), Convert.ToSingle(dgvDados.Rows(intIndex).Cells(colDadosSujeitoDescontos.Index).Value), Convert.ToSingle(dgvDados.Rows(intIndex).Cells(colDadosDescontoIRS.Index).Value))
            y += sglEspaçoLinha
            intIndex += 1
            subPrintLinhaIRS(e.Graphics, "Março", Convert.ToSingle(dgvDados.Rows(intIndex).Cells(colDadosTaxaIRS.Index).Value), Convert.ToSingle(dgvDados.Rows(intIndex).Cells(colDadosSujeitoDescontos.Index).Value), Convert.ToSingle(dgvDados.Rows(intIndex).Cells(colDadosDescontoIRS.Index).Value))
            y += sglEspaçoLinha
            intIndex += 1
            subPrintLinhaIRS(e.Graphics, "Abril", Convert.ToSingle(dgvDados.Rows(intIndex).Cells(colDadosTaxaIRS.Index).Value), Convert.ToSingle(dgvDados.Rows(intIndex).Cells(colDadosSujeitoDescontos.Index).Value), Convert.ToSingle(dgvDados.Rows(intIndex).Cells(colDadosDescontoIRS.Index).Value))
            y += sglEspaçoLinha
            intIndex += 1
            subPrintLinhaIRS(e.Graphics, "Maio", Convert.ToSingle(dgvDados.Rows(intIndex).Cells(colDadosTaxaIRS.Index).Value), Convert.ToSingle(dgvDados.Rows(intIndex).Cells(colDadosSujeitoDescontos.Index).Value), Convert.ToSingle(dgvDados.Rows(intIndex).Cells(colDadosDescontoIRS.Index).Value))
            y += sglEspaçoLinha
            intIndex += 1
            subPrintLinhaIRS(e.Graphics, "Junho", Convert.ToSingle(dgvDados.Rows(intIndex).Cells(colDadosTaxaIRS.Index).Value), Convert.ToSingle(dgvDados.Rows(intIndex).Cells(colDadosSujeitoDescontos.Index).Value), Convert.ToSingle(dgvDados.Rows(intIndex).Cells(colDadosDescontoIRS.Index).Value))
            y += sglEspaçoLinha
            intIndex += 1
            subPrintLinhaIRS(e.Graphics, "Julho", Convert.ToSingle(dgvDados.Rows(intIndex).Cells(colDadosTaxaIRS.Index).Value), Convert.ToSingle(dgvDados.Rows(intIndex).Cells(colDadosSujeitoDescontos.Index).Value), Convert.ToSingle(dgvDados.Rows(intIndex).Cells(colDadosDescontoIRS.Index).Value))
            y += sglEspaçoLinha
            intIndex += 1
            subPrintLinhaIRS(e.Graphics, "Agosto", Convert.ToSingle(dgvDados.Rows(intIndex).Cells(colDadosTaxaIRS.Index).Value), Convert.ToSingle(dgvDados.Rows(intIndex).Cells(colDadosSujeitoDescontos.Index).Value), Convert.ToSingle(dgvDados.Rows(intIndex).Cells(colDadosDescontoIRS.Index).Value))
            y += sglEspaçoLinha
            intIndex += 1
            subPrintLinhaIRS(e.Graphics, "Setembro", Convert.ToSingle(dgvDados.Rows(intIndex).Cells(colDadosTaxaIRS.Index).Value), Convert.ToSingle(dgvDados.Rows(intIndex).Cells(colDadosSujeitoDescontos.Index).Value), Convert.ToSingle(dgvDados.Rows(intIndex).Cells(colDadosDescontoIRS.Index).Value))
            y += sglEspaçoLinha
            intIndex += 1
            subPrintLinhaIRS(e.Graphics, "Outubro", Convert.ToSingle(dgvDados.Rows(intIndex).Cells(colDadosTaxaIRS.Index).Value), Convert.ToSingle(dgvDados.Rows(intIndex).Cells(colDadosSujeitoDescontos.Index).Value), Convert.ToSingle(dgvDados.Rows(intIndex).Cells(colDadosDescontoIRS.Index).Value))
            y += sglEspaçoLinha
            intIndex += 1
            subPrintLinhaIRS(e.Graphics, "Novembro", Convert.ToSingle(dgvDados.Rows(intIndex).Cells(colDadosTaxaIRS.Index).Value), Convert.ToSingle(dgvDados.Rows(intIndex).Cells(colDadosSujeitoDescontos.Index).Value), Convert.ToSingle(dgvDados.Rows(intIndex).Cells(colDadosDescontoIRS.Index).Value))
            y += sglEspaçoLinha
            intIndex += 1
            subPrintLinhaIRS(e.Graphics, "Dezembro", Convert.ToSingle(dgvDados.Rows(intIndex).Cells(colDadosTaxaIRS.Index).Value), Convert.ToSingle(dgvDados.Rows(intIndex).Cells(colDadosSujeitoDescontos.Index).Value), Convert.ToSingle(dgvDados.Rows(intIndex).Cells(colDadosDescontoIRS.Index).Value))
            y += sglEspaçoLinha
            intIndex += 1
            subPrintLinhaIRS(e.Graphics, "Subsídio Natal", Convert.ToSingle(dgvDados.Rows(intIndex).Cells(colDadosTaxaIRS.Index).Value), Convert.ToSingle(dgvDados.Rows(intIndex).Cells(colDadosSujeitoDescontos.Index).Value), Convert.ToSingle(dgvDados.Rows(intIndex).Cells(colDadosDescontoIRS.Index).Value))
            y += sglEspaçoLinha
            intIndex += 1
            subPrintLinhaIRS(e.Graphics, "Subsídio Férias", Convert.ToSingle(dgvDados.Rows(intIndex).Cells(colDadosTaxaIRS.Index).Value), Convert.ToSingle(dgvDados.Rows(intIndex).Cells(colDadosSujeitoDescontos.Index).Value), Convert.ToSingle(dgvDados.Rows(intIndex).Cells(colDadosDescontoIRS.Index).Value))
            y += sglEspaçoLinha

            ' The footer total is sglTotalDescontoIRS, built while the records were read, not a
            ' sum of the printed rows.
            subPrintRodapéIRS(e.Graphics, sglTotalDescontoIRS)

            ' The signature line appears only on the Contabilidade copy, 80 units under the total,
            ' at a fixed x of 160 rather than at the margin.
            If strTipoImpressão = "Contabilidade" Then
                y += 80

                x = 160

                e.Graphics.DrawString("Assinatura: __ __ __ __ __ __ __ __ __ __ __ __ __ __", fntTexto, Brushes.Black, x, y, New StringFormat)
            End If

            'Imprimir novo rodapé de folha
            subPrintRodapéFolha(e.Graphics)

        Catch ex As Exception
            subErro(ex)
        Finally
            ' Paging first looks for the next ticked employee after intRowActual in the same copy
            ' type. Example with grid rows 0 to 2, employees 0 and 1 ticked and all three types
            ' ticked: pages run Contabilidade 0, 1, then Funcionário 0, 1, then Arquivo 0, 1, six
            ' pages in all.
            e.HasMorePages = False
            ' With grid rows 0 to 2, the test passes only after row 0 (1 < 2). After row 1 the
            ' employees of this copy type are finished.
            If intRowActual + 1 < dgvFuncionários.Rows.Count - 1 Then
                intRowActual += 1
                For intIndex As Integer = intRowActual To dgvFuncionários.Rows.Count - 1
                    If dgvFuncionários.Rows(intIndex).Cells(colImprimir.Index).Value Then
                        e.HasMorePages = True
                        intRowActual = intIndex
                        Exit For
                    End If
                Next

            End If
            ' When Contabilidade runs out, the next ticked type restarts from the first ticked
            ' employee. HasMorePages is forced to True after the search, so that pass is started
            ' even if the search found no ticked row.
            If strTipoImpressão = "Contabilidade" AndAlso e.HasMorePages = False Then

                If chkFuncionário.Checked Then
                    strTipoImpressão = "Funcionário"

                    For intIndex As Integer = 0 To dgvFuncionários.Rows.Count - 1
                        If dgvFuncionários.Rows(intIndex).Cells(colImprimir.Index).Value Then
                            e.HasMorePages = True
                            intRowActual = intIndex
                            Exit For
                        End If
                    Next

                    e.HasMorePages = True
                ElseIf chkArquivo.Checked Then
                    strTipoImpressão = "Arquivo"
                    For intIndex As Integer = 0 To dgvFuncionários.Rows.Count - 1
                        If dgvFuncionários.Rows(intIndex).Cells(colImprimir.Index).Value Then
                            e.HasMorePages = True
                            intRowActual = intIndex
                            Exit For
                        End If
                    Next

                    e.HasMorePages = True
                Else
                    e.HasMorePages = False
                End If
            End If
            ' When Funcionário runs out, Arquivo follows if it is ticked; after Arquivo, or when
            ' no later type is ticked, the document ends.
            If e.HasMorePages = False Then
                If strTipoImpressão = "Funcionário" AndAlso chkArquivo.Checked Then
                    strTipoImpressão = "Arquivo"

                    For intIndex As Integer = 0 To dgvFuncionários.Rows.Count - 1
                        If dgvFuncionários.Rows(intIndex).Cells(colImprimir.Index).Value Then
                            e.HasMorePages = True
                            intRowActual = intIndex
                            Exit For
                        End If
                    Next
                    e.HasMorePages = True
                Else
                    e.HasMorePages = False
                End If
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Runs when a pass over the document ends and puts strTipoImpressão and intRowActual back to
    ''' the first ticked type and the first ticked employee. A later pass, such as printing from the
    ''' preview after it was rendered, then starts from the same state as the first. If no type is
    ''' ticked, strTipoImpressão keeps its last value.
    ''' </summary>
    Private Sub End_Print(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintEventArgs)
        If chkContabilidade.Checked Then
            strTipoImpressão = "Contabilidade"
        ElseIf chkFuncionário.Checked Then
            strTipoImpressão = "Funcionário"
        ElseIf chkArquivo.Checked Then
            strTipoImpressão = "Arquivo"
        End If

        For Each dgvr As DataGridViewRow In dgvFuncionários.Rows
            If dgvFuncionários.Rows.Item(dgvr.Index).Cells(colImprimir.Index).Value Then
                intRowActual = dgvr.Index
                Exit For
            End If
        Next
    End Sub

    ''' <summary>
    ''' Draws the company block between two grey rules at fixed heights 60 and 170, independent of
    ''' the top margin. Name, street and postal line are stacked from y 75 by their measured
    ''' heights, and the locality is drawn on the postal-code line, just right of the postal code's
    ''' measured width.
    ''' </summary>
    Private Sub subPrintCabeçalhoFolha(ByVal g As Graphics)
        'Desenho do Cabeçalho da Empresa
        g.DrawLine(penCinza3, sglMargemEsquerda, 60, sglMargemDireita, 60)
        g.DrawLine(penCinza3, sglMargemEsquerda, 170, sglMargemDireita, 170)

        'Variáveis de Impressão
        Dim strNomeEmpresa As String = Settings.strNomeEmpresa
        Dim strMoradaEmpresa As String = Settings.strMoradaEmpresa
        Dim strCódigoPostalEmpresa As String = Settings.strCódigoPostalEmpresa
        Dim strLocalidadeEmpresa As String = Settings.strLocalidadeEmpresa

        'Tamanho dos Textos
        Dim sizeNomeEmpresa As SizeF = g.MeasureString(strNomeEmpresa, fntNomeEmpresa)
        Dim sizeMoradaEmpresa As SizeF = g.MeasureString(strMoradaEmpresa, fntMoradaEmpresa)
        Dim sizeCódigoPostalEmpresa As SizeF = g.MeasureString(strCódigoPostalEmpresa, fntMoradaEmpresa)
        Dim sizeLocalidadeEmpresa As SizeF = g.MeasureString(strLocalidadeEmpresa, fntMoradaEmpresa)

        g.DrawString(strNomeEmpresa, fntNomeEmpresa, Brushes.Black, sglMargemEsquerda, 75, New StringFormat)
        g.DrawString(strMoradaEmpresa, fntMoradaEmpresa, Brushes.Black, sglMargemEsquerda, 75 + sizeNomeEmpresa.Height, New StringFormat)
        g.DrawString(strCódigoPostalEmpresa, fntMoradaEmpresa, Brushes.Black, sglMargemEsquerda, 75 + sizeNomeEmpresa.Height + sizeMoradaEmpresa.Height, New StringFormat)
        g.DrawString(strLocalidadeEmpresa, fntMoradaEmpresa, Brushes.Black, sglMargemEsquerda + sizeCódigoPostalEmpresa.Width, 75 + sizeNomeEmpresa.Height + sizeMoradaEmpresa.Height, New StringFormat)

        'Imprimir tipo de impressão
        y = 150
        ' Leaves the shared cursor at y 150 with the copy type right-aligned on the right margin;
        ' subPrintCabeçalhoRelatório then moves y to 200.
        x = sglMargemDireita
        g.DrawString(strTipoImpressão, fntOutros, Brushes.Black, x, y, sfDireita)
    End Sub

    Private Sub subPrintCabeçalhoRelatório(ByVal g As Graphics)
        Dim strTítulo As String = "Declaração de Descontos IRS: " & calMês.ActiveMonth.Year.ToString

        ' Centres the title on the middle of the margins: with margins 100 and 750, x is 100 + 650
        ' / 2 = 425.
        x = sglMargemEsquerda + (sglMargemDireita - sglMargemEsquerda) / 2
        y = 200

        g.DrawString(strTítulo, fntTítulo, Brushes.Black, x, y, sfCentro)
    End Sub

    ''' <summary>
    ''' Draws Texto word by word from (X, Y) and leaves X and Y after the last word; both are ByRef
    ''' so the next call continues on the same line. Words are split on single spaces and placed at
    ''' their measured widths, with no separate space drawn. A word that would pass MargemDireita
    ''' starts a new line at MargemEsquerda, lowered by that word's height. A word wider than the
    ''' whole line is still drawn, running past the margin. A Nothing Texto fails at Split and goes
    ''' to subErro.
    ''' </summary>
    Private Sub subDesenhaString(ByVal g As Graphics, ByRef X As Single, ByRef Y As Single, ByVal Texto As String, ByVal Fonte As Font, _
                                 ByVal MargemEsquerda As Single, ByVal MargemDireita As Single)
        Try
            Dim strPalavras() As String = Texto.Split(" "c)
            Dim strPalavra As String
            Dim sizeSeguinte As SizeF

            For Each strPalavra In strPalavras
                sizeSeguinte = g.MeasureString(strPalavra, Fonte)
                If (X + sizeSeguinte.Width > MargemDireita) Then
                    X = MargemEsquerda
                    Y += sizeSeguinte.Height
                End If
                g.DrawString(strPalavra, Fonte, Brushes.Black, X, Y, New StringFormat)
                X += sizeSeguinte.Width
            Next

        Catch ex As Exception
            subErro(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Draws one table row at the current y and leaves x at the IRS column. The rate is stored as a
    ''' fraction: the % in the format multiplies by 100, so 0.115 prints as 11.5 %.
    ''' </summary>
    Private Sub subPrintLinhaIRS(ByVal g As Graphics, ByVal Mês As String, ByVal TaxaIRS As Single, ByVal SujeitoDescontos As Single, ByVal DescontosIRS As Single)
        'Mês
        x = sglColunaMês
        g.DrawString(Mês, fntTexto, Brushes.Black, x, y, New StringFormat)

        'Percentagem
        x = sglColunaTaxa
        g.DrawString(TaxaIRS.ToString("#,##0.0 %"), fntTexto, Brushes.Black, x, y, sfDireita)

        'x
        x = sglColunaX
        g.DrawString("x", fntTexto, Brushes.Black, x, y, New StringFormat)

        'Sujeito Descontos
        x = sglColunaSujeitoImposto
        g.DrawString(SujeitoDescontos.ToString("#,##0.00 €"), fntTexto, Brushes.Black, x, y, sfDireita)

        'Descontos IRS
        x = sglColunaDescontosIRS
        g.DrawString(DescontosIRS.ToString("#,##0.00 €"), fntTexto, Brushes.Black, x, y, sfDireita)
    End Sub

    ''' <summary>
    ''' Draws a rule 2 units under the last row, from the rate column to the IRS column. Two units
    ''' lower it writes the label, left-aligned at the rate column, with the amount right-aligned
    ''' under the IRS column.
    ''' </summary>
    Private Sub subPrintRodapéIRS(ByVal g As Graphics, ByVal TotalRetençãoIRS As Single)
        y += 2

        g.DrawLine(Pens.Black, sglColunaTaxa, y, sglColunaDescontosIRS, y)

        y += 2
        x = sglColunaTaxa
        g.DrawString("Total Descontos IRS:", fntDados, Brushes.Black, x, y, New StringFormat)

        x = sglColunaDescontosIRS
        g.DrawString(TotalRetençãoIRS.ToString("#,##0.00 €"), fntDados, Brushes.Black, x, y, sfDireita)
    End Sub

    ''' <summary>
    ''' Closes the page with a grey rule 50 units below wherever y was left, so its height follows
    ''' the paragraph length and the signature line.
    ''' </summary>
    Private Sub subPrintRodapéFolha(ByVal g As Graphics)
        y += 50
        g.DrawLine(penCinza3, sglMargemEsquerda, y, sglMargemDireita, y)
    End Sub
#End Region

#Region " Carrega Valores "
    ''' <summary>
    ''' Rebuilds dgvFuncionários from every employee with at least one TotalMês row for the
    ''' calendar's year, ordered by name. DISTINCT keeps one row per employee however many months
    ''' they have. The rows are cleared first, so if the query fails the grid stays empty and the
    ''' error goes to subErro.
    ''' </summary>
    Private Sub subCarregaValoresAno(ByVal Mês As String)
        Try
            dgvFuncionários.Rows.Clear()

            Dim dbComando As SqlCommand
            Dim dbLeitor As SqlDataReader
            Dim dbConnection As SqlConnection
            Dim strNúmeroFuncionário As String
            Dim strNomeFuncionário As String
            Dim strSQL As String

            strSQL = "SELECT DISTINCT Funcionários.NúmeroFuncionário, Funcionários.Nome FROM Funcionários, TotalMês WHERE "
            strSQL &= "Funcionários.NúmeroFuncionário = TotalMês.NúmeroFuncionário AND "
            strSQL &= "TotalMês.Ano=@Ano "
            strSQL &= "ORDER BY Funcionários.Nome ASC "

            dbConnection = New SqlConnection(Settings.strSQLConnection)
            dbComando = New SqlCommand(strSQL, dbConnection)
            ' The year is passed as text through a parameter, not joined into the SQL.
            dbComando.Parameters.AddWithValue("@Ano", calMês.ActiveMonth.Year.ToString)
            dbConnection.Open()
            dbLeitor = dbComando.ExecuteReader

            If dbLeitor.HasRows Then
                Do While dbLeitor.Read
                    strNúmeroFuncionário = dbLeitor("NúmeroFuncionário").ToString.Trim
                    strNomeFuncionário = dbLeitor("Nome").ToString.Trim

                    ' The third value ticks the new row for printing.
                    dgvFuncionários.Rows.Add({strNúmeroFuncionário, strNomeFuncionário, True})
                Loop
            End If
            dbConnection.Close()
            dbConnection = Nothing
            dbComando = Nothing

        Catch ex As Exception
            subErro(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Resets the total and fills the 14 rows of dgvDados for one employee in the calendar's year,
    ''' adding each record's DescontoIRS to sglTotalDescontoIRS. Each record goes to row Mês - 1, so
    ''' Mês 1 fills row 0 and Mês 14 fills row 13. A Mês outside 1 to 14 throws, the loop stops
    ''' there, and subErro is called.
    ''' </summary>
    Private Sub subCarregaValoresMês(ByVal NúmeroFuncionário As String)
        sglTotalDescontoIRS = 0

        Try
            dgvDados.Rows.Clear()
            ' Fourteen empty rows are added up front, so months without a record still have a row
            ' to print.
            dgvDados.Rows.Add(14)

            Dim dbComando As SqlCommand
            Dim dbLeitor As SqlDataReader
            Dim dbConnection As SqlConnection
            Dim intMês As Integer
            Dim sglSujeitoDescontos As Single
            Dim sglTaxaIRS As Single
            Dim sglDescontoIRS As Single
            Dim strNúmeroFuncionário As String
            Dim strNomeFuncionário As String
            Dim strFunção As String
            Dim strNIF As String
            Dim strNúmeroSegSocial As String
            Dim strSQL As String

            strSQL = "SELECT * FROM Funcionários, TotalMês WHERE "
            strSQL &= "Funcionários.NúmeroFuncionário = TotalMês.NúmeroFuncionário AND "
            strSQL &= "Funcionários.NúmeroFuncionário = @Numero AND "
            strSQL &= "TotalMês.Ano=@Ano "
            strSQL &= "ORDER BY Funcionários.Nome ASC "

            dbConnection = New SqlConnection(Settings.strSQLConnection)
            dbComando = New SqlCommand(strSQL, dbConnection)
            ' A null number is sent as an empty string.
            dbComando.Parameters.AddWithValue("@Numero", If(NúmeroFuncionário, String.Empty))
            dbComando.Parameters.AddWithValue("@Ano", calMês.ActiveMonth.Year.ToString)
            dbConnection.Open()
            dbLeitor = dbComando.ExecuteReader

            If dbLeitor.HasRows Then
                Do While dbLeitor.Read
                    strNúmeroFuncionário = dbLeitor("NúmeroFuncionário").ToString.Trim
                    strNomeFuncionário = dbLeitor("Nome").ToString.Trim
                    intMês = Int(dbLeitor("Mês").ToString.Trim)
                    strFunção = dbLeitor("Função").ToString.Trim
                    strNúmeroSegSocial = dbLeitor("NúmeroSegSocial").ToString.Trim
                    strNIF = dbLeitor("NIF").ToString.Trim
                    ' Amounts are read as text and parsed by Convert.ToSingle under the current
                    ' culture; a value that does not parse stops the loop and goes to subErro.
                    sglSujeitoDescontos = Convert.ToSingle(dbLeitor("SujeitoDescontos").ToString.Trim)
                    sglTaxaIRS = Convert.ToSingle(dbLeitor("TaxaIRS").ToString.Trim)
                    sglDescontoIRS = Convert.ToSingle(dbLeitor("DescontoIRS").ToString.Trim)

                    ' Every record read is summed, so two records for the same month both count,
                    ' even though the second overwrites the first in its row.
                    sglTotalDescontoIRS += sglDescontoIRS

                    ' Row 0 always receives the name and numbers, even when January has no record.
                    dgvDados.Rows(0).Cells(colDadosNomeFuncionário.Index).Value = strNomeFuncionário
                    dgvDados.Rows(0).Cells(colDadosFunção.Index).Value = strFunção
                    dgvDados.Rows(0).Cells(colDadosNúmeroSegSocial.Index).Value = strNúmeroSegSocial
                    dgvDados.Rows(0).Cells(colDadosNIF.Index).Value = strNIF

                    dgvDados.Rows(intMês - 1).Cells(colDadosNúmeroFuncionário.Index).Value = strNúmeroFuncionário
                    dgvDados.Rows(intMês - 1).Cells(colDadosAno.Index).Value = calMês.ActiveMonth.Year
                    dgvDados.Rows(intMês - 1).Cells(colDadosMês.Index).Value = intMês
                    dgvDados.Rows(intMês - 1).Cells(colDadosNomeFuncionário.Index).Value = strNomeFuncionário
                    dgvDados.Rows(intMês - 1).Cells(colDadosFunção.Index).Value = strFunção
                    dgvDados.Rows(intMês - 1).Cells(colDadosNúmeroSegSocial.Index).Value = strNúmeroSegSocial
                    dgvDados.Rows(intMês - 1).Cells(colDadosNIF.Index).Value = strNIF
                    dgvDados.Rows(intMês - 1).Cells(colDadosSujeitoDescontos.Index).Value = sglSujeitoDescontos
                    dgvDados.Rows(intMês - 1).Cells(colDadosTaxaIRS.Index).Value = sglTaxaIRS
                    dgvDados.Rows(intMês - 1).Cells(colDadosDescontoIRS.Index).Value = sglDescontoIRS
                Loop
            End If

            dbConnection.Close()
            dbConnection = Nothing
            dbComando = Nothing

        Catch ex As Exception
            subErro(ex)
        End Try
    End Sub
#End Region

#Region " Formatação do Calendário "
    ''' <summary>
    ''' Marks the days of one month in calMês: Saturdays light blue and Sundays orange-red. Any day
    ''' for which funDiaFeriado returns text is marked orange, whatever its weekday. Other days only
    ''' add one to intDiasÚteis.
    ''' </summary>
    Private Sub subFormataCalendário(ByVal Ano As Integer, ByVal Mês As Integer)
        Try
            intDiasTotaisMês = 30

            calMês.ResetDateInfo()

            ' VB array bounds are upper bounds, so the array has DaysInMonth + 1 items and day n
            ' sits at index n; index 0 is never filled.
            Dim DateItem(DateTime.DaysInMonth(Ano, Mês)) As Pabo.Calendar.DateItem
            Dim DT As New DateTime(Ano, Mês, 1)

            DateItem.Initialize()

            ' DT walks the month one day at a time alongside intCount, so its weekday is always
            ' that of day intCount.
            For intCount As Integer = 1 To DateTime.DaysInMonth(Ano, Mês)
                DateItem(intCount) = New Pabo.Calendar.DateItem

                If funDiaFeriado(DT) = "" Then
                    If DT.DayOfWeek = DayOfWeek.Saturday Then
                        DateItem(intCount).Date = New DateTime(Ano, Mês, intCount)
                        DateItem(intCount).BackColor1 = Color.LightBlue

                    ElseIf DT.DayOfWeek = DayOfWeek.Sunday Then
                        DateItem(intCount).Date = New DateTime(Ano, Mês, intCount)
                        DateItem(intCount).BackColor1 = Color.OrangeRed

                    Else
                        intDiasÚteis += 1

                    End If
                Else
                    DateItem(intCount).Date = New DateTime(Ano, Mês, intCount)
                    DateItem(intCount).BackColor1 = Color.Orange
                End If

                DT = DT.AddDays(1)
            Next

            calMês.AddDateInfo(DateItem)
        Catch ex As Exception
            subErro(ex)
        End Try
    End Sub
#End Region

End Class
