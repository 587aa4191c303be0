Imports System.Data.SqlClient

''' <summary>
''' The month's rents. The calendar picks the month, the grid holds its rents, and saving stores
''' exactly the grid's rows as that month's Rendas records.
''' </summary>
Public Class frmRendas

    ''' <summary>
    ''' Ignores MonthChanged until Load has finished, because Load already loads the grid.
    ''' </summary>
    Dim bolFimLoad As Boolean = False

    Private Sub frmRendas_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            Me.calMês.SelectDate(Today)
            ' Amounts are right-aligned with two decimals and thousands separators.
            Me.dgvRendas.Columns.Item(Me.colValor.Index).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            Me.dgvRendas.Columns.Item(Me.colValor.Index).DefaultCellStyle.Format = "#,##0.00"
            Me.subCarregaValores()
        Catch ex As Exception
            modLog.subErro(ex)
        Finally
            bolFimLoad = True
        End Try
    End Sub

    Private Sub calMês_MonthChanged(ByVal sender As Object, ByVal e As Pabo.Calendar.MonthChangedEventArgs) Handles calMês.MonthChanged
        If bolFimLoad Then Me.subCarregaValores()
    End Sub

    ''' <summary>
    ''' Checks every row first, so that a bad row stops the save before anything is deleted.
    ''' </summary>
    Private Sub btnGravar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGravar.Click
        Try
            If Not Me.funTestaValores() Then Exit Sub

            Dim dbConn As New SqlConnection(Settings.strSQLConnection)
            dbConn.Open()

            ' The month's rents are replaced by the grid's rows.
            Dim dbComm As New SqlCommand("DELETE FROM Rendas WHERE Ano=@Ano AND Mês=@Mes", dbConn)
            dbComm.Parameters.AddWithValue("@Ano", Me.calMês.ActiveMonth.Year)
            dbComm.Parameters.AddWithValue("@Mes", Me.calMês.ActiveMonth.Month)
            dbComm.ExecuteNonQuery()

            For Each row As DataGridViewRow In Me.dgvRendas.Rows
                ' Skips the grid's empty row for new entries.
                If Not row.IsNewRow Then
                    ' The values follow the table's column order: year, month, designation, value.
                    dbComm = New SqlCommand("INSERT INTO Rendas VALUES (@Ano, @Mes, @Designacao, @Valor)", dbConn)
                    dbComm.Parameters.AddWithValue("@Ano", Me.calMês.ActiveMonth.Year)
                    dbComm.Parameters.AddWithValue("@Mes", Me.calMês.ActiveMonth.Month)
                    ' Convert.ToString gives "" for an empty cell, so a blank designation is
                    ' stored as an empty string.
                    dbComm.Parameters.AddWithValue("@Designacao", Convert.ToString(row.Cells(Me.colDesignação.Index).Value).Trim)
                    dbComm.Parameters.AddWithValue("@Valor", CSng(row.Cells(Me.colValor.Index).Value))
                    dbComm.ExecuteNonQuery()
                End If
            Next

            dbConn.Close()
            dbConn = Nothing
            dbComm = Nothing

            ' Reloads from the table, so the grid shows the saved rows sorted by Designação.
            Me.subCarregaValores()
        Catch ex As Exception
            modLog.subErro(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Fills the grid with the active month's rents, sorted by designation.
    ''' </summary>
    Private Sub subCarregaValores()
        Try
            Me.dgvRendas.Rows.Clear()

            Dim dbConn As New SqlConnection(Settings.strSQLConnection)
            Dim dbComm As New SqlCommand("SELECT * FROM Rendas WHERE Ano=@Ano AND Mês=@Mes ORDER BY Designação ASC", dbConn)
            dbComm.Parameters.AddWithValue("@Ano", Me.calMês.ActiveMonth.Year)
            dbComm.Parameters.AddWithValue("@Mes", Me.calMês.ActiveMonth.Month)
            dbConn.Open()
            Dim dbRead As SqlDataReader = dbComm.ExecuteReader()
            Do While dbRead.Read()
                Me.dgvRendas.Rows.Add(dbRead("Designação").ToString.Trim, Convert.ToSingle(dbRead("Valor")))
            Loop
            dbRead.Close()
            dbConn.Close()
        Catch ex As Exception
            modLog.subErro(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Each row needs a Designação of at most 100 characters and a Valor that is a number of 0 or
    ''' more.
    ''' </summary>
    Private Function funTestaValores() As Boolean
        Try
            For Each row As DataGridViewRow In Me.dgvRendas.Rows
                If Not row.IsNewRow Then
                    Dim strDesignação As String = Convert.ToString(row.Cells(Me.colDesignação.Index).Value).Trim
                    Dim strValor As String = Convert.ToString(row.Cells(Me.colValor.Index).Value)
                    If strDesignação.Length > 100 Then
                        MsgBox("Designação da renda muito comprida!")
                        Return False
                    End If
                    ' The designation goes into the message prefix, so the user can tell which row
                    ' failed.
                    If Not funTestaValorNãoNegativo(strValor, "da renda " & strDesignação & " ") Then Return False
                End If
            Next
            Return True
        Catch ex As Exception
            modLog.subErro(ex)
            Return False
        End Try
    End Function

End Class
