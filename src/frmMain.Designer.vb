<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMain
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMain))
        Me.btnEditarFuncionários = New System.Windows.Forms.Button()
        Me.btnEditarMês = New System.Windows.Forms.Button()
        Me.btnEditarHorasExtras = New System.Windows.Forms.Button()
        Me.btnRecibosVencimento = New System.Windows.Forms.Button()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.btnRendas = New System.Windows.Forms.Button()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.btnDeclaraçãoIRS = New System.Windows.Forms.Button()
        Me.btnRetençãoImpostos = New System.Windows.Forms.Button()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.btnSobre = New System.Windows.Forms.Button()
        Me.btnSettings = New System.Windows.Forms.Button()
        Me.btnFérias = New System.Windows.Forms.Button()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnEditarFuncionários
        '
        Me.btnEditarFuncionários.Location = New System.Drawing.Point(6, 19)
        Me.btnEditarFuncionários.Name = "btnEditarFuncionários"
        Me.btnEditarFuncionários.Size = New System.Drawing.Size(89, 40)
        Me.btnEditarFuncionários.TabIndex = 0
        Me.btnEditarFuncionários.Text = "&Funcionários"
        Me.btnEditarFuncionários.UseVisualStyleBackColor = True
        '
        'btnEditarMês
        '
        Me.btnEditarMês.Location = New System.Drawing.Point(101, 19)
        Me.btnEditarMês.Name = "btnEditarMês"
        Me.btnEditarMês.Size = New System.Drawing.Size(89, 40)
        Me.btnEditarMês.TabIndex = 1
        Me.btnEditarMês.Text = "&Mês"
        Me.btnEditarMês.UseVisualStyleBackColor = True
        '
        'btnEditarHorasExtras
        '
        Me.btnEditarHorasExtras.Location = New System.Drawing.Point(196, 19)
        Me.btnEditarHorasExtras.Name = "btnEditarHorasExtras"
        Me.btnEditarHorasExtras.Size = New System.Drawing.Size(89, 40)
        Me.btnEditarHorasExtras.TabIndex = 2
        Me.btnEditarHorasExtras.Text = "&Horas Extras"
        Me.btnEditarHorasExtras.UseVisualStyleBackColor = True
        '
        'btnRecibosVencimento
        '
        Me.btnRecibosVencimento.Location = New System.Drawing.Point(6, 19)
        Me.btnRecibosVencimento.Name = "btnRecibosVencimento"
        Me.btnRecibosVencimento.Size = New System.Drawing.Size(89, 40)
        Me.btnRecibosVencimento.TabIndex = 0
        Me.btnRecibosVencimento.Text = "&Recibos Vencimento"
        Me.btnRecibosVencimento.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.btnRendas)
        Me.GroupBox1.Controls.Add(Me.btnEditarFuncionários)
        Me.GroupBox1.Controls.Add(Me.btnEditarMês)
        Me.GroupBox1.Controls.Add(Me.btnFérias)
        Me.GroupBox1.Controls.Add(Me.btnEditarHorasExtras)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 12)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(498, 70)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Editar"
        '
        'btnRendas
        '
        Me.btnRendas.Location = New System.Drawing.Point(402, 19)
        Me.btnRendas.Name = "btnRendas"
        Me.btnRendas.Size = New System.Drawing.Size(89, 40)
        Me.btnRendas.TabIndex = 3
        Me.btnRendas.Text = "&Rendas"
        Me.btnRendas.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.btnDeclaraçãoIRS)
        Me.GroupBox2.Controls.Add(Me.btnRetençãoImpostos)
        Me.GroupBox2.Controls.Add(Me.btnRecibosVencimento)
        Me.GroupBox2.Location = New System.Drawing.Point(12, 88)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(295, 69)
        Me.GroupBox2.TabIndex = 1
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Imprimir"
        '
        'btnDeclaraçãoIRS
        '
        Me.btnDeclaraçãoIRS.Location = New System.Drawing.Point(196, 19)
        Me.btnDeclaraçãoIRS.Name = "btnDeclaraçãoIRS"
        Me.btnDeclaraçãoIRS.Size = New System.Drawing.Size(89, 40)
        Me.btnDeclaraçãoIRS.TabIndex = 2
        Me.btnDeclaraçãoIRS.Text = "Declaração &Descontos IRS"
        Me.btnDeclaraçãoIRS.UseVisualStyleBackColor = True
        '
        'btnRetençãoImpostos
        '
        Me.btnRetençãoImpostos.Location = New System.Drawing.Point(101, 19)
        Me.btnRetençãoImpostos.Name = "btnRetençãoImpostos"
        Me.btnRetençãoImpostos.Size = New System.Drawing.Size(89, 40)
        Me.btnRetençãoImpostos.TabIndex = 1
        Me.btnRetençãoImpostos.Text = "Declaração Ret. &Impost."
        Me.btnRetençãoImpostos.UseVisualStyleBackColor = True
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.btnSobre)
        Me.GroupBox3.Controls.Add(Me.btnSettings)
        Me.GroupBox3.Location = New System.Drawing.Point(313, 88)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(197, 69)
        Me.GroupBox3.TabIndex = 2
        Me.GroupBox3.TabStop = False
        '
        'btnSobre
        '
        Me.btnSobre.Location = New System.Drawing.Point(101, 19)
        Me.btnSobre.Name = "btnSobre"
        Me.btnSobre.Size = New System.Drawing.Size(89, 40)
        Me.btnSobre.TabIndex = 1
        Me.btnSobre.Text = "S&obre"
        Me.btnSobre.UseVisualStyleBackColor = True
        '
        'btnSettings
        '
        Me.btnSettings.Location = New System.Drawing.Point(6, 19)
        Me.btnSettings.Name = "btnSettings"
        Me.btnSettings.Size = New System.Drawing.Size(89, 40)
        Me.btnSettings.TabIndex = 0
        Me.btnSettings.Text = "&Configuração"
        Me.btnSettings.UseVisualStyleBackColor = True
        '
        'btnFérias
        '
        Me.btnFérias.Location = New System.Drawing.Point(291, 19)
        Me.btnFérias.Name = "btnFérias"
        Me.btnFérias.Size = New System.Drawing.Size(89, 40)
        Me.btnFérias.TabIndex = 2
        Me.btnFérias.Text = "Fé&rias"
        Me.btnFérias.UseVisualStyleBackColor = True
        '
        'frmMain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(522, 165)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmMain"
        Me.Text = "Programa de Gestão de Salários"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox3.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents btnEditarFuncionários As System.Windows.Forms.Button
    Friend WithEvents btnEditarMês As System.Windows.Forms.Button
    Friend WithEvents btnEditarHorasExtras As System.Windows.Forms.Button
    Friend WithEvents btnRecibosVencimento As System.Windows.Forms.Button
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents btnDeclaraçãoIRS As System.Windows.Forms.Button
    Friend WithEvents btnRetençãoImpostos As System.Windows.Forms.Button
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents btnSettings As System.Windows.Forms.Button
    Friend WithEvents btnSobre As System.Windows.Forms.Button
    Friend WithEvents btnRendas As System.Windows.Forms.Button
    Friend WithEvents btnFérias As System.Windows.Forms.Button
End Class
