<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSettings
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmSettings))
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cmbServidor = New System.Windows.Forms.ComboBox()
        Me.btnProcurar = New System.Windows.Forms.Button()
        Me.rdbAutenticaçãoSqlWindows = New System.Windows.Forms.RadioButton()
        Me.rdbAutenticaçãoSqlServer = New System.Windows.Forms.RadioButton()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txbSqlLogin = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txbSqlPassword = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txbFicheiroBackupDBSql = New System.Windows.Forms.TextBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txbNomeEmpresa = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txbMoradaEmpresa = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.txbCódigoPostalEmpresa = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.txbLocalidadeEmpresa = New System.Windows.Forms.TextBox()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.txbNúmeroHorasSemanais = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.txbNúmeroHorasDiárias = New System.Windows.Forms.TextBox()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.txbTaxaSegSocialSócioEmpresa = New System.Windows.Forms.TextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.txbTaxaSegSocialFuncionárioEmpresa = New System.Windows.Forms.TextBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.txbTaxaSegSocialSócio = New System.Windows.Forms.TextBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.txbTaxaSegSocialFuncionário = New System.Windows.Forms.TextBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.txbTaxaIRP = New System.Windows.Forms.TextBox()
        Me.btnGravar = New System.Windows.Forms.Button()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.cmbServidor)
        Me.GroupBox1.Controls.Add(Me.btnProcurar)
        Me.GroupBox1.Controls.Add(Me.rdbAutenticaçãoSqlWindows)
        Me.GroupBox1.Controls.Add(Me.rdbAutenticaçãoSqlServer)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.txbSqlLogin)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.txbSqlPassword)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.txbFicheiroBackupDBSql)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 12)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(360, 190)
        Me.GroupBox1.Text = "Servidor SQL"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(6, 22)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(0, 0)
        Me.Label1.Text = "Servidor:"
        '
        'cmbServidor
        '
        Me.cmbServidor.Location = New System.Drawing.Point(120, 19)
        Me.cmbServidor.Name = "cmbServidor"
        Me.cmbServidor.Size = New System.Drawing.Size(150, 21)
        Me.cmbServidor.FormattingEnabled = True
        Me.cmbServidor.TabIndex = 0
        '
        'btnProcurar
        '
        Me.btnProcurar.Location = New System.Drawing.Point(276, 17)
        Me.btnProcurar.Name = "btnProcurar"
        Me.btnProcurar.Size = New System.Drawing.Size(78, 23)
        Me.btnProcurar.TabIndex = 1
        Me.btnProcurar.Text = "&Procurar"
        Me.btnProcurar.UseVisualStyleBackColor = True
        '
        'rdbAutenticaçãoSqlWindows
        '
        Me.rdbAutenticaçãoSqlWindows.Location = New System.Drawing.Point(9, 48)
        Me.rdbAutenticaçãoSqlWindows.Name = "rdbAutenticaçãoSqlWindows"
        Me.rdbAutenticaçãoSqlWindows.Size = New System.Drawing.Size(180, 17)
        Me.rdbAutenticaçãoSqlWindows.AutoSize = True
        Me.rdbAutenticaçãoSqlWindows.TabIndex = 2
        Me.rdbAutenticaçãoSqlWindows.Text = "Autenticação Windows"
        Me.rdbAutenticaçãoSqlWindows.UseVisualStyleBackColor = True
        '
        'rdbAutenticaçãoSqlServer
        '
        Me.rdbAutenticaçãoSqlServer.Location = New System.Drawing.Point(9, 71)
        Me.rdbAutenticaçãoSqlServer.Name = "rdbAutenticaçãoSqlServer"
        Me.rdbAutenticaçãoSqlServer.Size = New System.Drawing.Size(180, 17)
        Me.rdbAutenticaçãoSqlServer.AutoSize = True
        Me.rdbAutenticaçãoSqlServer.TabIndex = 3
        Me.rdbAutenticaçãoSqlServer.Text = "Autenticação SQL Server"
        Me.rdbAutenticaçãoSqlServer.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(6, 100)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(0, 0)
        Me.Label2.Text = "Login:"
        '
        'txbSqlLogin
        '
        Me.txbSqlLogin.Location = New System.Drawing.Point(120, 97)
        Me.txbSqlLogin.Name = "txbSqlLogin"
        Me.txbSqlLogin.Size = New System.Drawing.Size(234, 20)
        Me.txbSqlLogin.TabIndex = 4
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(6, 126)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(0, 0)
        Me.Label3.Text = "Password:"
        '
        'txbSqlPassword
        '
        Me.txbSqlPassword.Location = New System.Drawing.Point(120, 123)
        Me.txbSqlPassword.Name = "txbSqlPassword"
        Me.txbSqlPassword.Size = New System.Drawing.Size(234, 20)
        Me.txbSqlPassword.TabIndex = 5
        Me.txbSqlPassword.UseSystemPasswordChar = True
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(6, 152)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(0, 0)
        Me.Label4.Text = "Ficheiro de backup:"
        '
        'txbFicheiroBackupDBSql
        '
        Me.txbFicheiroBackupDBSql.Location = New System.Drawing.Point(120, 149)
        Me.txbFicheiroBackupDBSql.Name = "txbFicheiroBackupDBSql"
        Me.txbFicheiroBackupDBSql.Size = New System.Drawing.Size(234, 20)
        Me.txbFicheiroBackupDBSql.TabIndex = 6
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.Label5)
        Me.GroupBox2.Controls.Add(Me.txbNomeEmpresa)
        Me.GroupBox2.Controls.Add(Me.Label6)
        Me.GroupBox2.Controls.Add(Me.txbMoradaEmpresa)
        Me.GroupBox2.Controls.Add(Me.Label7)
        Me.GroupBox2.Controls.Add(Me.txbCódigoPostalEmpresa)
        Me.GroupBox2.Controls.Add(Me.Label8)
        Me.GroupBox2.Controls.Add(Me.txbLocalidadeEmpresa)
        Me.GroupBox2.Location = New System.Drawing.Point(12, 208)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(360, 128)
        Me.GroupBox2.Text = "Empresa"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(6, 22)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(0, 0)
        Me.Label5.Text = "Nome:"
        '
        'txbNomeEmpresa
        '
        Me.txbNomeEmpresa.Location = New System.Drawing.Point(120, 19)
        Me.txbNomeEmpresa.Name = "txbNomeEmpresa"
        Me.txbNomeEmpresa.Size = New System.Drawing.Size(234, 20)
        Me.txbNomeEmpresa.TabIndex = 0
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(6, 48)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(0, 0)
        Me.Label6.Text = "Morada:"
        '
        'txbMoradaEmpresa
        '
        Me.txbMoradaEmpresa.Location = New System.Drawing.Point(120, 45)
        Me.txbMoradaEmpresa.Name = "txbMoradaEmpresa"
        Me.txbMoradaEmpresa.Size = New System.Drawing.Size(234, 20)
        Me.txbMoradaEmpresa.TabIndex = 1
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(6, 74)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(0, 0)
        Me.Label7.Text = "Código Postal:"
        '
        'txbCódigoPostalEmpresa
        '
        Me.txbCódigoPostalEmpresa.Location = New System.Drawing.Point(120, 71)
        Me.txbCódigoPostalEmpresa.Name = "txbCódigoPostalEmpresa"
        Me.txbCódigoPostalEmpresa.Size = New System.Drawing.Size(234, 20)
        Me.txbCódigoPostalEmpresa.TabIndex = 2
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(6, 100)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(0, 0)
        Me.Label8.Text = "Localidade:"
        '
        'txbLocalidadeEmpresa
        '
        Me.txbLocalidadeEmpresa.Location = New System.Drawing.Point(120, 97)
        Me.txbLocalidadeEmpresa.Name = "txbLocalidadeEmpresa"
        Me.txbLocalidadeEmpresa.Size = New System.Drawing.Size(234, 20)
        Me.txbLocalidadeEmpresa.TabIndex = 3
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.Label9)
        Me.GroupBox3.Controls.Add(Me.txbNúmeroHorasSemanais)
        Me.GroupBox3.Controls.Add(Me.Label10)
        Me.GroupBox3.Controls.Add(Me.txbNúmeroHorasDiárias)
        Me.GroupBox3.Location = New System.Drawing.Point(378, 12)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(300, 76)
        Me.GroupBox3.Text = "Horário"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(6, 22)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(0, 0)
        Me.Label9.Text = "Horas semanais:"
        '
        'txbNúmeroHorasSemanais
        '
        Me.txbNúmeroHorasSemanais.Location = New System.Drawing.Point(200, 19)
        Me.txbNúmeroHorasSemanais.Name = "txbNúmeroHorasSemanais"
        Me.txbNúmeroHorasSemanais.Size = New System.Drawing.Size(94, 20)
        Me.txbNúmeroHorasSemanais.TabIndex = 0
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(6, 48)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(0, 0)
        Me.Label10.Text = "Horas diárias:"
        '
        'txbNúmeroHorasDiárias
        '
        Me.txbNúmeroHorasDiárias.Location = New System.Drawing.Point(200, 45)
        Me.txbNúmeroHorasDiárias.Name = "txbNúmeroHorasDiárias"
        Me.txbNúmeroHorasDiárias.Size = New System.Drawing.Size(94, 20)
        Me.txbNúmeroHorasDiárias.TabIndex = 1
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.Label11)
        Me.GroupBox4.Controls.Add(Me.txbTaxaSegSocialSócioEmpresa)
        Me.GroupBox4.Controls.Add(Me.Label12)
        Me.GroupBox4.Controls.Add(Me.txbTaxaSegSocialFuncionárioEmpresa)
        Me.GroupBox4.Controls.Add(Me.Label13)
        Me.GroupBox4.Controls.Add(Me.txbTaxaSegSocialSócio)
        Me.GroupBox4.Controls.Add(Me.Label14)
        Me.GroupBox4.Controls.Add(Me.txbTaxaSegSocialFuncionário)
        Me.GroupBox4.Controls.Add(Me.Label15)
        Me.GroupBox4.Controls.Add(Me.txbTaxaIRP)
        Me.GroupBox4.Location = New System.Drawing.Point(378, 94)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(300, 154)
        Me.GroupBox4.Text = "Taxas (%)"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(6, 22)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(0, 0)
        Me.Label11.Text = "Seg. Social Sócio (Empresa):"
        '
        'txbTaxaSegSocialSócioEmpresa
        '
        Me.txbTaxaSegSocialSócioEmpresa.Location = New System.Drawing.Point(200, 19)
        Me.txbTaxaSegSocialSócioEmpresa.Name = "txbTaxaSegSocialSócioEmpresa"
        Me.txbTaxaSegSocialSócioEmpresa.Size = New System.Drawing.Size(94, 20)
        Me.txbTaxaSegSocialSócioEmpresa.TabIndex = 0
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(6, 48)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(0, 0)
        Me.Label12.Text = "Seg. Social Funcionário (Empresa):"
        '
        'txbTaxaSegSocialFuncionárioEmpresa
        '
        Me.txbTaxaSegSocialFuncionárioEmpresa.Location = New System.Drawing.Point(200, 45)
        Me.txbTaxaSegSocialFuncionárioEmpresa.Name = "txbTaxaSegSocialFuncionárioEmpresa"
        Me.txbTaxaSegSocialFuncionárioEmpresa.Size = New System.Drawing.Size(94, 20)
        Me.txbTaxaSegSocialFuncionárioEmpresa.TabIndex = 1
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(6, 74)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(0, 0)
        Me.Label13.Text = "Seg. Social Sócio:"
        '
        'txbTaxaSegSocialSócio
        '
        Me.txbTaxaSegSocialSócio.Location = New System.Drawing.Point(200, 71)
        Me.txbTaxaSegSocialSócio.Name = "txbTaxaSegSocialSócio"
        Me.txbTaxaSegSocialSócio.Size = New System.Drawing.Size(94, 20)
        Me.txbTaxaSegSocialSócio.TabIndex = 2
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(6, 100)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(0, 0)
        Me.Label14.Text = "Seg. Social Funcionário:"
        '
        'txbTaxaSegSocialFuncionário
        '
        Me.txbTaxaSegSocialFuncionário.Location = New System.Drawing.Point(200, 97)
        Me.txbTaxaSegSocialFuncionário.Name = "txbTaxaSegSocialFuncionário"
        Me.txbTaxaSegSocialFuncionário.Size = New System.Drawing.Size(94, 20)
        Me.txbTaxaSegSocialFuncionário.TabIndex = 3
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(6, 126)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(0, 0)
        Me.Label15.Text = "IRP:"
        '
        'txbTaxaIRP
        '
        Me.txbTaxaIRP.Location = New System.Drawing.Point(200, 123)
        Me.txbTaxaIRP.Name = "txbTaxaIRP"
        Me.txbTaxaIRP.Size = New System.Drawing.Size(94, 20)
        Me.txbTaxaIRP.TabIndex = 4
        '
        'btnGravar
        '
        Me.btnGravar.Location = New System.Drawing.Point(578, 313)
        Me.btnGravar.Name = "btnGravar"
        Me.btnGravar.Size = New System.Drawing.Size(100, 23)
        Me.btnGravar.TabIndex = 4
        Me.btnGravar.Text = "&Gravar"
        Me.btnGravar.UseVisualStyleBackColor = True
        '
        'frmSettings
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(690, 348)
        Me.Controls.Add(Me.btnGravar)
        Me.Controls.Add(Me.GroupBox4)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmSettings"
        Me.Text = "Configuração"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cmbServidor As System.Windows.Forms.ComboBox
    Friend WithEvents btnProcurar As System.Windows.Forms.Button
    Friend WithEvents rdbAutenticaçãoSqlWindows As System.Windows.Forms.RadioButton
    Friend WithEvents rdbAutenticaçãoSqlServer As System.Windows.Forms.RadioButton
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txbSqlLogin As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txbSqlPassword As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txbFicheiroBackupDBSql As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txbNomeEmpresa As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txbMoradaEmpresa As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txbCódigoPostalEmpresa As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents txbLocalidadeEmpresa As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents txbNúmeroHorasSemanais As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents txbNúmeroHorasDiárias As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents txbTaxaSegSocialSócioEmpresa As System.Windows.Forms.TextBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents txbTaxaSegSocialFuncionárioEmpresa As System.Windows.Forms.TextBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents txbTaxaSegSocialSócio As System.Windows.Forms.TextBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents txbTaxaSegSocialFuncionário As System.Windows.Forms.TextBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents txbTaxaIRP As System.Windows.Forms.TextBox
    Friend WithEvents btnGravar As System.Windows.Forms.Button
End Class
