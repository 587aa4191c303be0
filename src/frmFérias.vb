' A yearly vacation form that lays out twelve month calendars for the year chosen in nudAno and
' lists in a tree the employees whose employment overlaps that year. Load and each later year
' change follow the same order: subCorrigeAnoCalendários first moves and colours the calendars,
' then subRebuildArvore queries the database using the January and December calendars' active
' months. Holidays, Saturdays and Sundays get their own colours, and remaining weekdays add to
' intDiasÚteis, a field shared across calls. Selecting a tree node calls subCarregaValores.
Imports System.Data.SqlClient

Public Class frmFérias

#Region " Declarações de Variáveis "

    Dim intDiasTotaisMês As Integer
    Dim intDiasÚteis As Integer
    ''' <summary>
    ''' Guards nudAno_ValueChanged so that setting the year inside Load does not rebuild the
    ''' calendars and tree a second time.
    ''' </summary>
    Dim bolFimLoad As Boolean = False

#End Region

#Region " Acontecimentos do Form "

    Private Sub frmFérias_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Try

            nudAno.Value = Now.Year

            subCorrigeAnoCalendários()

            subRebuildArvore()

        Catch ex As Exception

            subErro(ex)

        Finally

            ' Set in Finally so later year changes still take effect even when the initial load
            ' failed.
            bolFimLoad = True

        End Try

    End Sub

    Private Sub tvwFuncionários_AfterSelect(ByVal sender As System.Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles tvwFuncionários.AfterSelect

        subCarregaValores()

    End Sub

    Private Sub nudAno_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudAno.ValueChanged

        Try

            If Not bolFimLoad Then Exit Sub

            subCorrigeAnoCalendários()

            subRebuildArvore()

        Catch ex As Exception

            subErro(ex)

        End Try

    End Sub

#End Region

#Region " Funções e Subs "

    Private Sub subRebuildArvore()

        Try

            tvwFuncionários.Nodes.Clear()

            Dim strSQL As String

            strSQL = "SELECT Nome FROM Funcionários WHERE "
            ' Dates are compared as yyyyMMdd text, so for year 2024 this becomes
            ' AdmitidoEm<='20241231', which admits anyone hired by the end of December.
            strSQL &= "AdmitidoEm<='" & calDezembro.ActiveMonth.Year.ToString & calDezembro.ActiveMonth.Month.ToString("00") & "31' AND "

            ' Keeps employees whose RescindiuAfirmativo is empty, or whose RescindiuEm falls on or
            ' after 1 January of the year, e.g. '20240101'.
            strSQL &= "(RescindiuAfirmativo='' OR "
            strSQL &= "(RescindiuAfirmativo<>'' AND "
            strSQL &= "RescindiuEm>='" & calJaneiro.ActiveMonth.Year.ToString & calJaneiro.ActiveMonth.Month.ToString("00") & "01')) "

            strSQL &= "ORDER BY Nome ASC"

            ' Shows the built query text in the log box.
            txbLog.Text = "subRebuidArvore = " & strSQL

            Dim sqlDataSet As New DataSet

            Dim sqlConn As New SqlConnection(Settings.strSQLConnection)
            Dim sqlDataAdapter As New SqlDataAdapter(strSQL, Settings.strSQLConnection)

            sqlConn.Open()

            Try
                sqlDataAdapter.Fill(sqlDataSet, "Nome")
            Finally
                sqlConn.Close()
            End Try

            Me.tvwFuncionários.BeginUpdate()

            Dim nodFuncionários As New TreeNode

            nodFuncionários.Text = "Funcionários"
            nodFuncionários.Tag = "Funcionários"

            ' Employee names hang under a single root node whose Tag is "Funcionários", which lets
            ' root and employee nodes be told apart by Tag.
            Me.tvwFuncionários.Nodes.Add(nodFuncionários)

            '' Preenche nós seguintes

            Dim drwNome As DataRow
            Dim nodTemp As TreeNode

            For Each drwNome In sqlDataSet.Tables("Nome").Rows

                nodTemp = New TreeNode

                nodTemp.Text = drwNome("Nome").ToString.Trim
                nodTemp.Tag = drwNome("Nome").ToString.Trim

                nodFuncionários.Nodes.Add(nodTemp)

            Next drwNome

            Me.tvwFuncionários.EndUpdate()

        Catch ex As Exception

            subErro(ex)

        Finally

            ' Runs even after an error, so whatever nodes were added stay expanded.
            Me.tvwFuncionários.ExpandAll()

        End Try

    End Sub

    Private Sub subCarregaValores()

    End Sub

    Private Sub subCorrigeAnoCalendários()

        Try

            ' Every calendar is offset from 1 January of the chosen year; for 2024, calMarço gets
            ' AddMonths(2) = 1 March 2024. This must precede subRebuildArvore, whose query reads
            ' calJaneiro and calDezembro.
            Dim datInício As Date = New Date(Convert.ToInt32(nudAno.Value), 1, 1)

            calJaneiro.SelectDate(datInício)
            calFevereiro.SelectDate(datInício.AddMonths(1))
            calMarço.SelectDate(datInício.AddMonths(2))
            calAbril.SelectDate(datInício.AddMonths(3))
            calMaio.SelectDate(datInício.AddMonths(4))
            calJunho.SelectDate(datInício.AddMonths(5))
            calJulho.SelectDate(datInício.AddMonths(6))
            calAgosto.SelectDate(datInício.AddMonths(7))
            calSetembro.SelectDate(datInício.AddMonths(8))
            calOutubro.SelectDate(datInício.AddMonths(9))
            calNovembro.SelectDate(datInício.AddMonths(10))
            calDezembro.SelectDate(datInício.AddMonths(11))

            subFormataCalendário(calJaneiro)
            subFormataCalendário(calFevereiro)
            subFormataCalendário(calMarço)
            subFormataCalendário(calAbril)
            subFormataCalendário(calMaio)
            subFormataCalendário(calJunho)
            subFormataCalendário(calJulho)
            subFormataCalendário(calAgosto)
            subFormataCalendário(calSetembro)
            subFormataCalendário(calOutubro)
            subFormataCalendário(calNovembro)
            subFormataCalendário(calDezembro)

        Catch ex As Exception

            subErro(ex)

        End Try

    End Sub

    Private Sub subFormataCalendário(ByVal calMês As Pabo.Calendar.MonthCalendar)

        Dim intAno As Integer = calMês.ActiveMonth.Year
        Dim intMês As Integer = calMês.ActiveMonth.Month

        Try

            intDiasTotaisMês = 30

            ' Clears earlier date info so colours from a previous year do not remain.
            calMês.ResetDateInfo()

            Dim datDia As Date = New Date(intAno, intMês, 1)

            ' The array bound is DaysInMonth, so it has DaysInMonth+1 slots and day n sits at
            ' index n; the loop fills indices 1 to DaysInMonth.
            Dim calMêsItems(Date.DaysInMonth(intAno, intMês)) As Pabo.Calendar.DateItem

            calMêsItems.Initialize()

            For intDia As Integer = 1 To Date.DaysInMonth(intAno, intMês)

                calMêsItems(intDia) = New Pabo.Calendar.DateItem

                ' The holiday check comes before the weekday checks, so a holiday on a Saturday or
                ' Sunday is coloured orange, not blue or red.
                If funDiaFeriado(datDia) = "" Then

                    If datDia.DayOfWeek = DayOfWeek.Saturday Then

                        calMêsItems(intDia).Date = New Date(intAno, intMês, intDia)
                        calMêsItems(intDia).BackColor1 = System.Drawing.Color.LightBlue

                    ElseIf datDia.DayOfWeek = DayOfWeek.Sunday Then

                        calMêsItems(intDia).Date = New Date(intAno, intMês, intDia)
                        calMêsItems(intDia).BackColor1 = System.Drawing.Color.OrangeRed

                    Else

                        ' Only non-holiday weekdays reach here; the counter is a field that is not
                        ' reset in this method, so it keeps growing across the twelve calls.
                        intDiasÚteis = intDiasÚteis + 1

                    End If

                Else

                    calMêsItems(intDia).Date = New Date(intAno, intMês, intDia)
                    calMêsItems(intDia).BackColor1 = System.Drawing.Color.Orange

                End If

                ' datDia moves forward one day per pass, staying in step with intDia.
                datDia = datDia.AddDays(1)

            Next intDia

            calMês.AddDateInfo(calMêsItems)

        Catch ex As Exception

            subErro(ex)

        End Try

    End Sub

#End Region


End Class
