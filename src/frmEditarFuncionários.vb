' A Windows Forms editor for rows of the Funcionários table: a tree lists employees by name,
' choosing one fills the text boxes, check boxes and date pickers from the database, and Gravar
' writes them back. subRebuildArvore builds the tree under one root node tagged "Funcionários",
' and each employee node's Tag holds the trimmed name that subLerFuncionário queries by. Saving
' runs funTestaValores first, then takes the highest stored number plus one when the number box is
' empty, sends a single IF EXISTS ... UPDATE ... ELSE INSERT batch, and rebuilds the tree. The
' number box is read-only, so its text comes only from a loaded row or from a save, and it decides
' whether a save inserts or updates. Exceptions in the handlers and helpers are passed to subErro.
Imports System.Data.SqlClient

Public Class frmEditarFuncionários

#Region "Carregar Formulário"

    ''' <summary>
    ''' The termination picker is enabled only while the termination box is ticked, and
    ''' chkRescindiuAfirmativo_CheckedChanged keeps that link afterwards.
    ''' </summary>
    Private Sub frmEditarFuncionários_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            Me.txbNúmeroFuncionário.ReadOnly = True
            Me.dtpRescindiuEm.Enabled = Me.chkRescindiuAfirmativo.Checked

            Call subRebuildArvore()

        Catch ERR As Exception
            Call subErro(ERR)
        End Try
    End Sub

#End Region

#Region "Seleccionar funcionário"

    Private Sub tvwFuncionários_AfterSelect(ByVal sender As System.Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles tvwFuncionários.AfterSelect
        Try
            Dim tn As System.Windows.Forms.TreeNode

            'Retirar a cor por defeito a todos os nós
            For Each tn In Me.tvwFuncionários.Nodes(0).Nodes
                tn.BackColor = Color.White
            Next

            ' The root's Tag is "Funcionários" and employee Tags are names, so an employee whose
            ' stored name is exactly "Funcionários" also takes the clearing branch.
            If Me.tvwFuncionários.SelectedNode.Tag <> "Funcionários" Then
                'Ler e mostrar dados do funcionário actual
                Call subLerFuncionário()
                'Mudar a cor do nó do funcionário actual
                Me.tvwFuncionários.SelectedNode.BackColor = Color.Aqua
            Else
                Call subLimpaValores()
            End If

        Catch ERR As Exception
            Call subErro(ERR)
        End Try
    End Sub

#End Region

#Region "Novo Funcionário"

    ''' <summary>
    ''' Clearing empties the number box, so the next save takes the new-number path in
    ''' btnGravar_Click and ends in an INSERT.
    ''' </summary>
    Private Sub btnNovo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNovo.Click
        Try
            Call subLimpaValores()
            Call subRebuildArvore()

        Catch ERR As Exception
            Call subErro(ERR)
        End Try
    End Sub

#End Region

#Region "Gravar dados"

    Private Sub btnGravar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGravar.Click
        Try
            Dim intNúmeroFuncionário As Integer
            Dim strSQL As String
            Dim cmdFic As SqlCommand
            Dim conFic As SqlConnection

            ' funTestaValores returns False when a check fails or the user answers No; if it
            ' throws, its implicit return value is False, so the save is also abandoned.
            If Not funTestaValores() Then Exit Sub

            intNúmeroFuncionário = 0

            ' An empty number box marks a new employee, the state left by btnNovo_Click or by
            ' choosing the root node.
            If Me.txbNúmeroFuncionário.Text = "" Then
                'Determinar o número do novo funcionário
                strSQL = "SELECT NúmeroFuncionário FROM Funcionários"
                ' Every stored number is read and the largest is kept; on an empty table the
                ' maximum stays 0, so the first employee gets 1.
                conFic = New SqlConnection(Settings.strSQLConnection)
                cmdFic = New SqlCommand(strSQL, conFic)
                conFic.Open()
                Dim drFic As SqlDataReader = cmdFic.ExecuteReader()
                If drFic.HasRows Then
                    Do While drFic.Read()
                        ' The new number is the highest number plus one: with numbers 1, 2 and 4
                        ' in Funcionários the new employee gets 5.
                        intNúmeroFuncionário = Math.Max(intNúmeroFuncionário, CInt(drFic("NúmeroFuncionário")))
                    Loop
                End If
                intNúmeroFuncionário = intNúmeroFuncionário + 1
                ' The new number is shown before the save so the form matches the row being
                ' written.
                Me.txbNúmeroFuncionário.Text = intNúmeroFuncionário.ToString
                conFic.Close()
                conFic = Nothing
                cmdFic = Nothing
            Else
                intNúmeroFuncionário = Int(Me.txbNúmeroFuncionário.Text)
            End If

            ' One batch updates the row whose number matches @NumeroExiste or, if none exists,
            ' inserts a new one, so the same statement serves both new and existing employees.
            strSQL = "IF EXISTS "
            strSQL &= " (SELECT NúmeroFuncionário FROM Funcionários WHERE "
            strSQL &= " NúmeroFuncionário = @NumeroExiste "
            strSQL &= ") "
            strSQL &= " UPDATE Funcionários SET "
            strSQL &= " Nome = @Nome, "
            strSQL &= " Função = @Funcao, "
            strSQL &= " NúmeroSegSocial = @NumSegSocial, "
            strSQL &= " NIF = @NIF, "
            strSQL &= " NIB = @NIB, "

            ' The flags are stored as 'Sim' or an empty string; subRebuildArvore and
            ' subLerFuncionário treat any non-empty value as set.
            If Me.chkSócioEmpresa.Checked Then
                strSQL &= " SócioEmpresa ='Sim', "
            Else
                strSQL &= " SócioEmpresa ='', "
            End If

            strSQL &= " AdmitidoEm = @AdmitidoEm, "

            If Me.chkRescindiuAfirmativo.Checked Then
                strSQL &= " RescindiuAfirmativo ='Sim', "
            Else
                strSQL &= " RescindiuAfirmativo ='', "
            End If

            strSQL &= " RescindiuEm = @RescindiuEm "
            strSQL &= " WHERE NúmeroFuncionário = @NumeroFuncionario "


            strSQL &= " ELSE "
            ' The INSERT lists no columns, so these values must follow the table's column order:
            ' number, name, function, SócioEmpresa, social security number, NIF, NIB, AdmitidoEm,
            ' RescindiuAfirmativo, RescindiuEm.
            strSQL &= " INSERT INTO Funcionários VALUES ("

            strSQL &= "@NumeroNovo, "
            strSQL &= "@Nome, "
            strSQL &= "@Funcao, "

            If Me.chkSócioEmpresa.Checked Then
                strSQL &= " 'Sim', "
            Else
                strSQL &= " '', "
            End If

            strSQL &= "@NumSegSocial, "
            strSQL &= "@NIF, "
            strSQL &= "@NIB, "
            strSQL &= "@AdmitidoEm, "

            If Me.chkRescindiuAfirmativo.Checked Then
                strSQL &= "'Sim', "
            Else
                strSQL &= "'', "
            End If

            strSQL &= "@RescindiuEm "

            strSQL &= ")"

            conFic = New SqlConnection(Settings.strSQLConnection)
            cmdFic = New SqlCommand(strSQL, conFic)
            ' Digits are unchanged by ProperCase, while name and function are stored in proper
            ' case, for example "ana silva" becomes "Ana Silva"; the tree and name lookup then use
            ' that stored form.
            cmdFic.Parameters.AddWithValue("@NumeroExiste", StrConv(Me.txbNúmeroFuncionário.Text.Trim, VbStrConv.ProperCase))
            cmdFic.Parameters.AddWithValue("@Nome", StrConv(Me.txbNomeFuncionário.Text.Trim, VbStrConv.ProperCase))
            cmdFic.Parameters.AddWithValue("@Funcao", StrConv(Me.txbFunçãoFuncionário.Text.Trim, VbStrConv.ProperCase))
            ' Spaces left by the masked boxes are removed, so only the typed characters are
            ' stored.
            cmdFic.Parameters.AddWithValue("@NumSegSocial", Me.mtbNúmeroSegSocial.Text.Trim.Replace(" ", ""))
            cmdFic.Parameters.AddWithValue("@NIF", Me.mtbNIF.Text.Trim.Replace(" ", ""))
            cmdFic.Parameters.AddWithValue("@NIB", Me.mtbNIB.Text.Trim.Replace(" ", ""))
            ' Dates are sent as eight-digit year-month-day strings with no separators.
            cmdFic.Parameters.AddWithValue("@AdmitidoEm", Me.dtpAdmitidoEm.Value.ToString("yyyyMMdd"))
            ' RescindiuEm is always written from the picker, even when the termination box is
            ' unticked; after subLimpaValores that value is today.
            cmdFic.Parameters.AddWithValue("@RescindiuEm", Me.dtpRescindiuEm.Value.ToString("yyyyMMdd"))
            cmdFic.Parameters.AddWithValue("@NumeroFuncionario", Me.txbNúmeroFuncionário.Text.Trim)
            cmdFic.Parameters.AddWithValue("@NumeroNovo", CStr(intNúmeroFuncionário))
            conFic.Open()
            ' The Finally closes the connection even when the statement fails; the exception then
            ' reaches the outer Catch, so the number box is not updated again and the tree is not
            ' rebuilt.
            Try
                cmdFic.ExecuteNonQuery()
            Finally
                conFic.Close()
            End Try
            conFic = Nothing
            cmdFic = Nothing
            strSQL = Nothing

            ' Keeping the number in the box makes a second save of the same form update this row
            ' instead of inserting another.
            Me.txbNúmeroFuncionário.Text = intNúmeroFuncionário.ToString

            Call subRebuildArvore()

        Catch ERR As Exception
            Call subErro(ERR)
        End Try
    End Sub

#End Region

#Region "Funções e Acções do Formulãrio"

    Private Sub subRebuildArvore()
        Try
            Dim dsFuncionários As DataSet
            Dim tnNomes As TreeNode
            Dim tn As TreeNode
            Dim conFunc As SqlConnection
            Dim daFunc As SqlDataAdapter
            Dim strSQL As String
            Dim dr As DataRow

            ' Clearing the nodes also drops the current selection and its highlight.
            Me.tvwFuncionários.Nodes.Clear()

            strSQL = "SELECT * FROM Funcionários ORDER BY "
            strSQL = strSQL & "Nome ASC"

            'Create new data set
            dsFuncionários = New DataSet
            conFunc = New SqlConnection(Settings.strSQLConnection)
            daFunc = New SqlDataAdapter(strSQL, Settings.strSQLConnection)
            'Open connection
            conFunc.Open()
            'Fill Data set
            daFunc.Fill(dsFuncionários, "Nome")
            'Close Connection
            conFunc.Close()

            ' BeginUpdate and EndUpdate stop the tree redrawing for each node while it is filled.
            Me.tvwFuncionários.BeginUpdate()

            tnNomes = New TreeNode
            tnNomes.Text = "Funcionários"
            ' This Tag is the value tvwFuncionários_AfterSelect tests to tell the root from
            ' employee nodes.
            tnNomes.Tag = "Funcionários"
            Me.tvwFuncionários.Nodes.Add(tnNomes)

            For Each dr In dsFuncionários.Tables("Nome").Rows
                tn = New TreeNode
                tn.Text = dr("Nome").ToString.Trim
                ' The Tag is the trimmed name and is the only key subLerFuncionário uses, so two
                ' employees with the same name load the same data.
                tn.Tag = dr("Nome").ToString.Trim
                ' Rows with a termination flag are drawn in grey.
                If dr("RescindiuAfirmativo").ToString <> "" Then
                    tn.ForeColor = Color.Gray
                End If
                tnNomes.Nodes.Add(tn)
            Next

            Me.tvwFuncionários.EndUpdate()

        Catch ERR As Exception
            Call subErro(ERR)
        Finally
            ' In the Finally block the tree is expanded even when loading failed, showing whatever
            ' nodes were added.
            Me.tvwFuncionários.ExpandAll()
        End Try
    End Sub

    Private Sub subLerFuncionário()
        Try
            Dim strSQL As String
            Dim cmdFic As SqlCommand
            Dim conFic As SqlConnection
            Dim drFic As SqlDataReader

            Dim strFunção As String
            Dim strNúmeroFuncionário As String
            Dim strNome As String
            Dim strNúmeroSegSocial As String
            Dim strNIF As String
            Dim strNIB As String
            Dim strSócioEmpresa As String
            Dim strRescindiuAfirmativo As String


            ' Lookup is by name, not by number.
            strSQL = "SELECT * FROM Funcionários WHERE Nome=@Nome"
            conFic = New SqlConnection(Settings.strSQLConnection)
            cmdFic = New SqlCommand(strSQL, conFic)
            cmdFic.Parameters.AddWithValue("@Nome", Convert.ToString(Me.tvwFuncionários.SelectedNode.Tag))
            conFic.Open()
            drFic = cmdFic.ExecuteReader()
            If drFic.HasRows Then
                ' If several rows share the name, each one overwrites the controls and the last
                ' row read is what remains shown.
                Do While drFic.Read()
                    strNúmeroFuncionário = drFic("NúmeroFuncionário").ToString.Trim
                    strNome = drFic("Nome").ToString.Trim
                    strFunção = drFic("Função").ToString.Trim
                    strNúmeroSegSocial = drFic("NúmeroSegSocial").ToString.Trim
                    strNIF = drFic("NIF").ToString.Trim
                    strNIB = drFic("NIB").ToString.Trim
                    strSócioEmpresa = drFic("SócioEmpresa").ToString.Trim
                    strRescindiuAfirmativo = drFic("RescindiuAfirmativo").ToString.Trim

                    Me.txbNúmeroFuncionário.Text = strNúmeroFuncionário
                    Me.txbNomeFuncionário.Text = strNome
                    Me.txbFunçãoFuncionário.Text = strFunção
                    Me.mtbNúmeroSegSocial.Text = strNúmeroSegSocial
                    Me.mtbNIF.Text = strNIF
                    Me.mtbNIB.Text = strNIB

                    If strSócioEmpresa = "" Then
                        Me.chkSócioEmpresa.Checked = False
                    Else
                        Me.chkSócioEmpresa.Checked = True
                    End If
                    Me.dtpAdmitidoEm.Value = drFic("AdmitidoEm")
                    If strRescindiuAfirmativo <> "" Then
                        Me.chkRescindiuAfirmativo.Checked = True
                    Else
                        Me.chkRescindiuAfirmativo.Checked = False
                    End If
                    Me.dtpRescindiuEm.Value = drFic("RescindiuEm")

                Loop
            Else
                ' A name with no matching row empties the form, which also empties the number box
                ' and turns the next save into an insert.
                Call subLimpaValores()
            End If

            conFic.Close()
            conFic = Nothing
            cmdFic = Nothing

        Catch ERR As Exception
            Call subErro(ERR)
        End Try
    End Sub

    ''' <summary>
    ''' Both dates are reset to today, which passes the admission-before-termination check in
    ''' funTestaValores.
    ''' </summary>
    Private Sub subLimpaValores()
        Me.txbNúmeroFuncionário.Clear()
        Me.txbNomeFuncionário.Clear()
        Me.txbFunçãoFuncionário.Clear()
        Me.mtbNúmeroSegSocial.Clear()
        Me.mtbNIF.Clear()
        Me.mtbNIB.Clear()
        Me.chkSócioEmpresa.Checked = False
        Me.dtpAdmitidoEm.Value = Today
        Me.chkRescindiuAfirmativo.Checked = False
        Me.dtpRescindiuEm.Value = Today
    End Sub

    ''' <summary>
    ''' Empty or overlong name or function, an overlong social security number and misordered dates
    ''' block the save outright; a missing social security number, NIF or NIB, or an invalid NIF or
    ''' NIB, only asks Yes/No, and Yes lets the save go ahead.
    ''' </summary>
    Private Function funTestaValores() As Boolean
        Try
            Dim intResposta As Integer
            Dim intResposta2 As Integer
            Dim intResposta3 As Integer
            Dim intResposta4 As Integer
            Dim strNIBSemEspaços As String
            Dim intResultadoFuncNIB As Integer

            If Me.txbNomeFuncionário.Text.Trim = "" Then
                MsgBox("Nome do funcionário não preenchido!")
                Return False
            End If
            ' The limits are 100 characters for the name and 50 for the function and social
            ' security number, measured after trimming.
            If Me.txbNomeFuncionário.Text.Trim.Length > 100 Then
                MsgBox("Nome do funcionário muito comprido!")
                Return False
            End If
            If Me.txbFunçãoFuncionário.Text.Trim = "" Then
                MsgBox("Função do funcionário não preenchido!")
                Return False
            End If
            If Me.txbFunçãoFuncionário.Text.Trim.Length > 50 Then
                MsgBox("Descrição da Função do funcionário muito comprida!")
                Return False
            End If

            If Me.mtbNúmeroSegSocial.Text.Trim.Length > 50 Then
                MsgBox("Número de Segurança Social muito comprido!")
                Return False
            End If

            If Me.mtbNúmeroSegSocial.Text.Trim = "" Then
                intResposta = MsgBox("O Número de Segurança Social não está preenchido, não será possível imprimir recibos sem este dado!", MsgBoxStyle.YesNo, "Quer continuar?")
                If intResposta = vbNo Then
                    Return False
                End If
            End If

            If Me.mtbNIF.Text.Trim = "" Then
                intResposta2 = MsgBox("O Número de Contribuinte não está preenchido, não será possível imprimir recibos sem este dado!", MsgBoxStyle.YesNo, "Quer continuar?")
                If intResposta2 = vbNo Then
                    Return False
                End If
            End If

            ' The NIF is checked only when present, with spaces removed, so an empty NIF gets just
            ' the warning above and not a second one.
            If Me.mtbNIF.Text.Trim <> "" AndAlso funValidarNIF(Me.mtbNIF.Text.Trim.Replace(" ", "")) = False Then
                intResposta3 = MsgBox("Número de Contribuinte errado ou inválido!", MsgBoxStyle.YesNo, "Quer continuar?")
                If intResposta3 = vbNo Then
                    Return False
                End If
            End If

            If Me.mtbNIB.Text.Trim = "" Then
                intResposta4 = MsgBox("O NIB não está preenchido, não será possível imprimir recibos sem este dado!", MsgBoxStyle.YesNo, "Quer continuar?")
                If intResposta4 = vbNo Then
                    Return False
                End If
            End If

            ' intResultadoFuncNIB is 1 only for a non-empty NIB that funCheckNIB rejects; an empty
            ' NIB gives 0 because it was already warned about above.
            If Me.mtbNIB.Text.Trim <> "" Then

                strNIBSemEspaços = Me.mtbNIB.Text.Trim.Replace(" ", "")
                If funCheckNIB(strNIBSemEspaços) = False Then
                    intResultadoFuncNIB = 1
                Else
                    intResultadoFuncNIB = 0
                End If

            Else : intResultadoFuncNIB = 0

            End If

            If intResultadoFuncNIB = 1 Then
                intResposta4 = MsgBox("NIB errado ou inválido!", MsgBoxStyle.YesNo, "Quer continuar?")
                If intResposta4 = vbNo Then
                    Return False
                End If
            End If

            ' Both picker values are compared even when termination is unticked, so an admission
            ' date later than the disabled termination picker still blocks the save.
            If Me.dtpAdmitidoEm.Value > Me.dtpRescindiuEm.Value Then
                MsgBox("Data de Admissão posterior à Data de Rescisão!")
                Return False
            End If

            Return True

        Catch ERR As Exception
            Call subErro(ERR)
        End Try
    End Function

    Private Sub chkRescindiuAfirmativo_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkRescindiuAfirmativo.CheckedChanged

        Try
            ' Untimed changes to the box keep the picker's enabled state in step with it.
            Me.dtpRescindiuEm.Enabled = Me.chkRescindiuAfirmativo.Checked
        Catch ERR As Exception
            Call subErro(ERR)
        End Try
    End Sub

    ''' <summary>
    ''' Reloads the tree from the database, which clears the current selection.
    ''' </summary>
    Private Sub btnActualizar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Call subRebuildArvore()
    End Sub

#End Region

End Class
