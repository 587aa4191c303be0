<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmEditarFuncionários
    Inherits System.Windows.Forms.Form

    'Form esta substituindo Dispose para limpar a lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Exigido pelo Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'OBSERVAÇÃO: o procedimento a seguir é exigido pelo Windows Form Designer
    'Pode ser modificado usando o Windows Form Designer.  
    'Não o modifique usando o editor de códigos.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmEditarFuncionários))
        Me.txbNomeFuncionário = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txbNúmeroFuncionário = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txbFunçãoFuncionário = New System.Windows.Forms.TextBox()
        Me.tvwFuncionários = New System.Windows.Forms.TreeView()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.chkSócioEmpresa = New System.Windows.Forms.CheckBox()
        Me.mtbNúmeroSegSocial = New System.Windows.Forms.MaskedTextBox()
        Me.mtbNIB = New System.Windows.Forms.MaskedTextBox()
        Me.mtbNIF = New System.Windows.Forms.MaskedTextBox()
        Me.chkRescindiuAfirmativo = New System.Windows.Forms.CheckBox()
        Me.dtpRescindiuEm = New System.Windows.Forms.DateTimePicker()
        Me.dtpAdmitidoEm = New System.Windows.Forms.DateTimePicker()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.btnNovo = New System.Windows.Forms.Button()
        Me.btnGravar = New System.Windows.Forms.Button()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'txbNomeFuncionário
        '
        Me.txbNomeFuncionário.Location = New System.Drawing.Point(126, 39)
        Me.txbNomeFuncionário.Name = "txbNomeFuncionário"
        Me.txbNomeFuncionário.Size = New System.Drawing.Size(345, 20)
        Me.txbNomeFuncionário.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(6, 16)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(105, 13)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Número Funcionário:"
        '
        'txbNúmeroFuncionário
        '
        Me.txbNúmeroFuncionário.Location = New System.Drawing.Point(126, 13)
        Me.txbNúmeroFuncionário.Name = "txbNúmeroFuncionário"
        Me.txbNúmeroFuncionário.Size = New System.Drawing.Size(34, 20)
        Me.txbNúmeroFuncionário.TabIndex = 0
        Me.txbNúmeroFuncionário.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(6, 42)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(96, 13)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "Nome Funcionário:"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(6, 68)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(46, 13)
        Me.Label3.TabIndex = 1
        Me.Label3.Text = "Função:"
        '
        'txbFunçãoFuncionário
        '
        Me.txbFunçãoFuncionário.Location = New System.Drawing.Point(126, 65)
        Me.txbFunçãoFuncionário.Name = "txbFunçãoFuncionário"
        Me.txbFunçãoFuncionário.Size = New System.Drawing.Size(227, 20)
        Me.txbFunçãoFuncionário.TabIndex = 2
        '
        'tvwFuncionários
        '
        Me.tvwFuncionários.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tvwFuncionários.Location = New System.Drawing.Point(12, 12)
        Me.tvwFuncionários.Name = "tvwFuncionários"
        Me.tvwFuncionários.Size = New System.Drawing.Size(201, 254)
        Me.tvwFuncionários.TabIndex = 0
        '
        'GroupBox1
        '
        Me.GroupBox1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox1.Controls.Add(Me.chkSócioEmpresa)
        Me.GroupBox1.Controls.Add(Me.mtbNúmeroSegSocial)
        Me.GroupBox1.Controls.Add(Me.mtbNIB)
        Me.GroupBox1.Controls.Add(Me.mtbNIF)
        Me.GroupBox1.Controls.Add(Me.chkRescindiuAfirmativo)
        Me.GroupBox1.Controls.Add(Me.dtpRescindiuEm)
        Me.GroupBox1.Controls.Add(Me.dtpAdmitidoEm)
        Me.GroupBox1.Controls.Add(Me.txbNomeFuncionário)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.txbFunçãoFuncionário)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.txbNúmeroFuncionário)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.Label10)
        Me.GroupBox1.Controls.Add(Me.Label9)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Location = New System.Drawing.Point(220, 12)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(477, 225)
        Me.GroupBox1.TabIndex = 1
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Dados Pessoais"
        '
        'chkSócioEmpresa
        '
        Me.chkSócioEmpresa.AutoSize = True
        Me.chkSócioEmpresa.Location = New System.Drawing.Point(359, 67)
        Me.chkSócioEmpresa.Name = "chkSócioEmpresa"
        Me.chkSócioEmpresa.Size = New System.Drawing.Size(112, 17)
        Me.chkSócioEmpresa.TabIndex = 3
        Me.chkSócioEmpresa.Text = "Sócio da Empresa"
        Me.chkSócioEmpresa.UseVisualStyleBackColor = True
        '
        'mtbNúmeroSegSocial
        '
        Me.mtbNúmeroSegSocial.Location = New System.Drawing.Point(126, 91)
        Me.mtbNúmeroSegSocial.Mask = "0 000 000 000"
        Me.mtbNúmeroSegSocial.Name = "mtbNúmeroSegSocial"
        Me.mtbNúmeroSegSocial.Size = New System.Drawing.Size(80, 20)
        Me.mtbNúmeroSegSocial.TabIndex = 4
        '
        'mtbNIB
        '
        Me.mtbNIB.Location = New System.Drawing.Point(126, 146)
        Me.mtbNIB.Mask = "0000 0000 00000000000 00"
        Me.mtbNIB.Name = "mtbNIB"
        Me.mtbNIB.Size = New System.Drawing.Size(146, 20)
        Me.mtbNIB.TabIndex = 6
        '
        'mtbNIF
        '
        Me.mtbNIF.Location = New System.Drawing.Point(126, 117)
        Me.mtbNIF.Mask = "000 000 000"
        Me.mtbNIF.Name = "mtbNIF"
        Me.mtbNIF.Size = New System.Drawing.Size(70, 20)
        Me.mtbNIF.TabIndex = 5
        '
        'chkRescindiuAfirmativo
        '
        Me.chkRescindiuAfirmativo.AutoSize = True
        Me.chkRescindiuAfirmativo.Location = New System.Drawing.Point(69, 201)
        Me.chkRescindiuAfirmativo.Name = "chkRescindiuAfirmativo"
        Me.chkRescindiuAfirmativo.Size = New System.Drawing.Size(44, 17)
        Me.chkRescindiuAfirmativo.TabIndex = 8
        Me.chkRescindiuAfirmativo.Text = "Em:"
        Me.chkRescindiuAfirmativo.UseVisualStyleBackColor = True
        '
        'dtpRescindiuEm
        '
        Me.dtpRescindiuEm.Location = New System.Drawing.Point(126, 198)
        Me.dtpRescindiuEm.Name = "dtpRescindiuEm"
        Me.dtpRescindiuEm.Size = New System.Drawing.Size(227, 20)
        Me.dtpRescindiuEm.TabIndex = 9
        '
        'dtpAdmitidoEm
        '
        Me.dtpAdmitidoEm.Location = New System.Drawing.Point(126, 172)
        Me.dtpAdmitidoEm.Name = "dtpAdmitidoEm"
        Me.dtpAdmitidoEm.Size = New System.Drawing.Size(227, 20)
        Me.dtpAdmitidoEm.TabIndex = 7
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(6, 202)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(57, 13)
        Me.Label10.TabIndex = 1
        Me.Label10.Text = "Rescindiu:"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(6, 176)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(67, 13)
        Me.Label9.TabIndex = 1
        Me.Label9.Text = "Admitido em:"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(6, 94)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(79, 13)
        Me.Label4.TabIndex = 1
        Me.Label4.Text = "Nº Seg. Social:"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(6, 146)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(28, 13)
        Me.Label6.TabIndex = 1
        Me.Label6.Text = "NIB:"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(6, 120)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(27, 13)
        Me.Label5.TabIndex = 1
        Me.Label5.Text = "NIF:"
        '
        'btnNovo
        '
        Me.btnNovo.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnNovo.Location = New System.Drawing.Point(220, 243)
        Me.btnNovo.Name = "btnNovo"
        Me.btnNovo.Size = New System.Drawing.Size(100, 23)
        Me.btnNovo.TabIndex = 3
        Me.btnNovo.Text = "&Novo"
        Me.btnNovo.UseVisualStyleBackColor = True
        '
        'btnGravar
        '
        Me.btnGravar.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnGravar.Location = New System.Drawing.Point(597, 243)
        Me.btnGravar.Name = "btnGravar"
        Me.btnGravar.Size = New System.Drawing.Size(100, 23)
        Me.btnGravar.TabIndex = 4
        Me.btnGravar.Text = "&Gravar"
        Me.btnGravar.UseVisualStyleBackColor = True
        '
        'frmEditarFuncionários
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(707, 275)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.tvwFuncionários)
        Me.Controls.Add(Me.btnNovo)
        Me.Controls.Add(Me.btnGravar)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmEditarFuncionários"
        Me.Text = "Editar Funcionários"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents txbNomeFuncionário As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txbNúmeroFuncionário As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txbFunçãoFuncionário As System.Windows.Forms.TextBox
    Friend WithEvents tvwFuncionários As System.Windows.Forms.TreeView
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents btnNovo As System.Windows.Forms.Button
    Friend WithEvents btnGravar As System.Windows.Forms.Button
    Friend WithEvents chkRescindiuAfirmativo As System.Windows.Forms.CheckBox
    Friend WithEvents dtpRescindiuEm As System.Windows.Forms.DateTimePicker
    Friend WithEvents dtpAdmitidoEm As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents mtbNIF As System.Windows.Forms.MaskedTextBox
    Friend WithEvents mtbNúmeroSegSocial As System.Windows.Forms.MaskedTextBox
    Friend WithEvents mtbNIB As System.Windows.Forms.MaskedTextBox
    Friend WithEvents chkSócioEmpresa As System.Windows.Forms.CheckBox
End Class
