<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmDeclaraçãoRetençãoImpostos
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmDeclaraçãoRetençãoImpostos))
        Me.calMês = New Pabo.Calendar.MonthCalendar()
        Me.txbTotalDescontoSegSocial = New System.Windows.Forms.TextBox()
        Me.btnSubsídioNatal = New System.Windows.Forms.Button()
        Me.btnSubsídioFérias = New System.Windows.Forms.Button()
        Me.txbTotalDescontoIRS = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.PrintPreviewDialog1 = New System.Windows.Forms.PrintPreviewDialog()
        Me.chkContabilidade = New System.Windows.Forms.CheckBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.chkArquivo = New System.Windows.Forms.CheckBox()
        Me.PrintDocument1 = New System.Drawing.Printing.PrintDocument()
        Me.PrintDialog1 = New System.Windows.Forms.PrintDialog()
        Me.btnImprimir = New System.Windows.Forms.Button()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.txbTotalDescontoIRP = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.btnMêsCorrente = New System.Windows.Forms.Button()
        Me.dgvDadosIRS = New System.Windows.Forms.DataGridView()
        Me.colDadosIRSNúmeroFuncionário = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colDadosIRSAno = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colDadosIRSMês = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colDadosIRSNomeFuncionário = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colDadosIRSNúmeroSegSocial = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colDadosIRSNIF = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colDadosIRSSujeitoDescontos = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colDadosIRSTaxaSegSocial = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colDadosIRSTaxaIRS = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colDadosIRSDescontoIRS = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvDadosIRP = New System.Windows.Forms.DataGridView()
        Me.colDadosIRPDesignação = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colDadosIRPRenda = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colDadosIRPTaxaIRP = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colDadosIRPValorIRP = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        CType(Me.dgvDadosIRS, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvDadosIRP, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'calMês
        '
        Me.calMês.ActiveMonth.Month = 1
        Me.calMês.ActiveMonth.Year = 2010
        Me.calMês.Culture = New System.Globalization.CultureInfo("pt-PT")
        Me.calMês.Footer.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.calMês.Header.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.calMês.Header.TextColor = System.Drawing.Color.White
        Me.calMês.ImageList = Nothing
        Me.calMês.Location = New System.Drawing.Point(12, 12)
        Me.calMês.MaxDate = New Date(2100, 12, 31, 0, 0, 0, 0)
        Me.calMês.MinDate = New Date(2000, 1, 1, 0, 0, 0, 0)
        Me.calMês.Month.BackgroundImage = Nothing
        Me.calMês.Month.DateFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.calMês.Month.TextFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.calMês.Name = "calMês"
        Me.calMês.ShowFooter = False
        Me.calMês.Size = New System.Drawing.Size(200, 170)
        Me.calMês.TabIndex = 0
        Me.calMês.Weekdays.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.calMês.Weeknumbers.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        '
        'txbTotalDescontoSegSocial
        '
        Me.txbTotalDescontoSegSocial.Location = New System.Drawing.Point(88, 19)
        Me.txbTotalDescontoSegSocial.Name = "txbTotalDescontoSegSocial"
        Me.txbTotalDescontoSegSocial.Size = New System.Drawing.Size(106, 20)
        Me.txbTotalDescontoSegSocial.TabIndex = 0
        Me.txbTotalDescontoSegSocial.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'btnSubsídioNatal
        '
        Me.btnSubsídioNatal.Location = New System.Drawing.Point(12, 246)
        Me.btnSubsídioNatal.Name = "btnSubsídioNatal"
        Me.btnSubsídioNatal.Size = New System.Drawing.Size(200, 23)
        Me.btnSubsídioNatal.TabIndex = 4
        Me.btnSubsídioNatal.Text = "Subsídio de Natal"
        Me.btnSubsídioNatal.UseVisualStyleBackColor = True
        '
        'btnSubsídioFérias
        '
        Me.btnSubsídioFérias.Location = New System.Drawing.Point(12, 217)
        Me.btnSubsídioFérias.Name = "btnSubsídioFérias"
        Me.btnSubsídioFérias.Size = New System.Drawing.Size(200, 23)
        Me.btnSubsídioFérias.TabIndex = 3
        Me.btnSubsídioFérias.Text = "Subsídio de Férias"
        Me.btnSubsídioFérias.UseVisualStyleBackColor = True
        '
        'txbTotalDescontoIRS
        '
        Me.txbTotalDescontoIRS.Location = New System.Drawing.Point(88, 45)
        Me.txbTotalDescontoIRS.Name = "txbTotalDescontoIRS"
        Me.txbTotalDescontoIRS.Size = New System.Drawing.Size(106, 20)
        Me.txbTotalDescontoIRS.TabIndex = 1
        Me.txbTotalDescontoIRS.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(6, 48)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(28, 13)
        Me.Label2.TabIndex = 19
        Me.Label2.Text = "IRS:"
        '
        'PrintPreviewDialog1
        '
        Me.PrintPreviewDialog1.AutoScrollMargin = New System.Drawing.Size(0, 0)
        Me.PrintPreviewDialog1.AutoScrollMinSize = New System.Drawing.Size(0, 0)
        Me.PrintPreviewDialog1.ClientSize = New System.Drawing.Size(400, 300)
        Me.PrintPreviewDialog1.Enabled = True
        Me.PrintPreviewDialog1.Icon = CType(resources.GetObject("PrintPreviewDialog1.Icon"), System.Drawing.Icon)
        Me.PrintPreviewDialog1.Name = "PrintPreviewDialog1"
        Me.PrintPreviewDialog1.Visible = False
        '
        'chkContabilidade
        '
        Me.chkContabilidade.AutoSize = True
        Me.chkContabilidade.Location = New System.Drawing.Point(9, 19)
        Me.chkContabilidade.Name = "chkContabilidade"
        Me.chkContabilidade.Size = New System.Drawing.Size(90, 17)
        Me.chkContabilidade.TabIndex = 0
        Me.chkContabilidade.Text = "Contabilidade"
        Me.chkContabilidade.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.chkArquivo)
        Me.GroupBox2.Controls.Add(Me.chkContabilidade)
        Me.GroupBox2.Location = New System.Drawing.Point(100, 381)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(112, 69)
        Me.GroupBox2.TabIndex = 7
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Cópias"
        '
        'chkArquivo
        '
        Me.chkArquivo.AutoSize = True
        Me.chkArquivo.Location = New System.Drawing.Point(9, 42)
        Me.chkArquivo.Name = "chkArquivo"
        Me.chkArquivo.Size = New System.Drawing.Size(62, 17)
        Me.chkArquivo.TabIndex = 1
        Me.chkArquivo.Text = "Arquivo"
        Me.chkArquivo.UseVisualStyleBackColor = True
        '
        'PrintDialog1
        '
        Me.PrintDialog1.UseEXDialog = True
        '
        'btnImprimir
        '
        Me.btnImprimir.Location = New System.Drawing.Point(12, 381)
        Me.btnImprimir.Name = "btnImprimir"
        Me.btnImprimir.Size = New System.Drawing.Size(82, 69)
        Me.btnImprimir.TabIndex = 6
        Me.btnImprimir.Text = "Im&primir"
        Me.btnImprimir.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.txbTotalDescontoSegSocial)
        Me.GroupBox1.Controls.Add(Me.txbTotalDescontoIRP)
        Me.GroupBox1.Controls.Add(Me.txbTotalDescontoIRS)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 275)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(200, 100)
        Me.GroupBox1.TabIndex = 5
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Retenção Total do período"
        '
        'txbTotalDescontoIRP
        '
        Me.txbTotalDescontoIRP.Location = New System.Drawing.Point(88, 71)
        Me.txbTotalDescontoIRP.Name = "txbTotalDescontoIRP"
        Me.txbTotalDescontoIRP.Size = New System.Drawing.Size(106, 20)
        Me.txbTotalDescontoIRP.TabIndex = 1
        Me.txbTotalDescontoIRP.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(6, 74)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(28, 13)
        Me.Label3.TabIndex = 19
        Me.Label3.Text = "IRP:"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(6, 22)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(64, 13)
        Me.Label1.TabIndex = 19
        Me.Label1.Text = "Seg. Social:"
        '
        'btnMêsCorrente
        '
        Me.btnMêsCorrente.Location = New System.Drawing.Point(12, 188)
        Me.btnMêsCorrente.Name = "btnMêsCorrente"
        Me.btnMêsCorrente.Size = New System.Drawing.Size(200, 23)
        Me.btnMêsCorrente.TabIndex = 2
        Me.btnMêsCorrente.Text = "Mês Corrente"
        Me.btnMêsCorrente.UseVisualStyleBackColor = True
        '
        'dgvDadosIRS
        '
        Me.dgvDadosIRS.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvDadosIRS.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvDadosIRS.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colDadosIRSNúmeroFuncionário, Me.colDadosIRSAno, Me.colDadosIRSMês, Me.colDadosIRSNomeFuncionário, Me.colDadosIRSNúmeroSegSocial, Me.colDadosIRSNIF, Me.colDadosIRSSujeitoDescontos, Me.colDadosIRSTaxaSegSocial, Me.colDadosIRSTaxaIRS, Me.colDadosIRSDescontoIRS})
        Me.dgvDadosIRS.Location = New System.Drawing.Point(218, 12)
        Me.dgvDadosIRS.MultiSelect = False
        Me.dgvDadosIRS.Name = "dgvDadosIRS"
        Me.dgvDadosIRS.RowHeadersVisible = False
        Me.dgvDadosIRS.Size = New System.Drawing.Size(326, 436)
        Me.dgvDadosIRS.TabIndex = 1
        '
        'colDadosIRSNúmeroFuncionário
        '
        Me.colDadosIRSNúmeroFuncionário.HeaderText = "Nº"
        Me.colDadosIRSNúmeroFuncionário.Name = "colDadosIRSNúmeroFuncionário"
        Me.colDadosIRSNúmeroFuncionário.ReadOnly = True
        Me.colDadosIRSNúmeroFuncionário.Visible = False
        '
        'colDadosIRSAno
        '
        Me.colDadosIRSAno.HeaderText = "Ano"
        Me.colDadosIRSAno.Name = "colDadosIRSAno"
        Me.colDadosIRSAno.ReadOnly = True
        Me.colDadosIRSAno.Visible = False
        '
        'colDadosIRSMês
        '
        Me.colDadosIRSMês.HeaderText = "Mês"
        Me.colDadosIRSMês.Name = "colDadosIRSMês"
        Me.colDadosIRSMês.ReadOnly = True
        Me.colDadosIRSMês.Visible = False
        '
        'colDadosIRSNomeFuncionário
        '
        Me.colDadosIRSNomeFuncionário.HeaderText = "Nome"
        Me.colDadosIRSNomeFuncionário.Name = "colDadosIRSNomeFuncionário"
        Me.colDadosIRSNomeFuncionário.ReadOnly = True
        Me.colDadosIRSNomeFuncionário.Width = 300
        '
        'colDadosIRSNúmeroSegSocial
        '
        Me.colDadosIRSNúmeroSegSocial.HeaderText = "Número Seg. Social"
        Me.colDadosIRSNúmeroSegSocial.Name = "colDadosIRSNúmeroSegSocial"
        Me.colDadosIRSNúmeroSegSocial.ReadOnly = True
        Me.colDadosIRSNúmeroSegSocial.Visible = False
        '
        'colDadosIRSNIF
        '
        Me.colDadosIRSNIF.HeaderText = "NIF"
        Me.colDadosIRSNIF.Name = "colDadosIRSNIF"
        Me.colDadosIRSNIF.ReadOnly = True
        Me.colDadosIRSNIF.Visible = False
        '
        'colDadosIRSSujeitoDescontos
        '
        Me.colDadosIRSSujeitoDescontos.HeaderText = "Sujeito Descontos"
        Me.colDadosIRSSujeitoDescontos.Name = "colDadosIRSSujeitoDescontos"
        Me.colDadosIRSSujeitoDescontos.ReadOnly = True
        Me.colDadosIRSSujeitoDescontos.Visible = False
        Me.colDadosIRSSujeitoDescontos.Width = 70
        '
        'colDadosIRSTaxaSegSocial
        '
        Me.colDadosIRSTaxaSegSocial.HeaderText = "Taxa Seg. Social"
        Me.colDadosIRSTaxaSegSocial.Name = "colDadosIRSTaxaSegSocial"
        Me.colDadosIRSTaxaSegSocial.ReadOnly = True
        Me.colDadosIRSTaxaSegSocial.Visible = False
        Me.colDadosIRSTaxaSegSocial.Width = 50
        '
        'colDadosIRSTaxaIRS
        '
        Me.colDadosIRSTaxaIRS.HeaderText = "Taxa IRS"
        Me.colDadosIRSTaxaIRS.Name = "colDadosIRSTaxaIRS"
        Me.colDadosIRSTaxaIRS.ReadOnly = True
        Me.colDadosIRSTaxaIRS.Visible = False
        Me.colDadosIRSTaxaIRS.Width = 50
        '
        'colDadosIRSDescontoIRS
        '
        Me.colDadosIRSDescontoIRS.HeaderText = "Desconto IRS"
        Me.colDadosIRSDescontoIRS.Name = "colDadosIRSDescontoIRS"
        Me.colDadosIRSDescontoIRS.ReadOnly = True
        Me.colDadosIRSDescontoIRS.Visible = False
        Me.colDadosIRSDescontoIRS.Width = 65
        '
        'dgvDadosIRP
        '
        Me.dgvDadosIRP.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvDadosIRP.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colDadosIRPDesignação, Me.colDadosIRPRenda, Me.colDadosIRPTaxaIRP, Me.colDadosIRPValorIRP})
        Me.dgvDadosIRP.Location = New System.Drawing.Point(550, 12)
        Me.dgvDadosIRP.Name = "dgvDadosIRP"
        Me.dgvDadosIRP.Size = New System.Drawing.Size(240, 438)
        Me.dgvDadosIRP.TabIndex = 8
        Me.dgvDadosIRP.Visible = False
        '
        'colDadosIRPDesignação
        '
        Me.colDadosIRPDesignação.HeaderText = "Designação"
        Me.colDadosIRPDesignação.Name = "colDadosIRPDesignação"
        '
        'colDadosIRPRenda
        '
        Me.colDadosIRPRenda.HeaderText = "Renda"
        Me.colDadosIRPRenda.Name = "colDadosIRPRenda"
        '
        'colDadosIRPTaxaIRP
        '
        Me.colDadosIRPTaxaIRP.HeaderText = "Taxa IRP"
        Me.colDadosIRPTaxaIRP.Name = "colDadosIRPTaxaIRP"
        '
        'colDadosIRPValorIRP
        '
        Me.colDadosIRPValorIRP.HeaderText = "Valor IRP"
        Me.colDadosIRPValorIRP.Name = "colDadosIRPValorIRP"
        '
        'frmDeclaraçãoRetençãoImpostos
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(569, 460)
        Me.Controls.Add(Me.dgvDadosIRP)
        Me.Controls.Add(Me.dgvDadosIRS)
        Me.Controls.Add(Me.calMês)
        Me.Controls.Add(Me.btnSubsídioNatal)
        Me.Controls.Add(Me.btnSubsídioFérias)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.btnImprimir)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.btnMêsCorrente)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmDeclaraçãoRetençãoImpostos"
        Me.Text = "Retenção de Impostos"
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.dgvDadosIRS, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvDadosIRP, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents calMês As Pabo.Calendar.MonthCalendar
    Friend WithEvents txbTotalDescontoSegSocial As System.Windows.Forms.TextBox
    Friend WithEvents btnSubsídioNatal As System.Windows.Forms.Button
    Friend WithEvents btnSubsídioFérias As System.Windows.Forms.Button
    Friend WithEvents txbTotalDescontoIRS As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents PrintPreviewDialog1 As System.Windows.Forms.PrintPreviewDialog
    Friend WithEvents chkContabilidade As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents chkArquivo As System.Windows.Forms.CheckBox
    Friend WithEvents PrintDocument1 As System.Drawing.Printing.PrintDocument
    Friend WithEvents PrintDialog1 As System.Windows.Forms.PrintDialog
    Friend WithEvents btnImprimir As System.Windows.Forms.Button
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents btnMêsCorrente As System.Windows.Forms.Button
    Friend WithEvents dgvDadosIRS As System.Windows.Forms.DataGridView
    Friend WithEvents colDadosIRSNúmeroFuncionário As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colDadosIRSAno As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colDadosIRSMês As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colDadosIRSNomeFuncionário As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colDadosIRSNúmeroSegSocial As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colDadosIRSNIF As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colDadosIRSSujeitoDescontos As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colDadosIRSTaxaSegSocial As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colDadosIRSTaxaIRS As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colDadosIRSDescontoIRS As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgvDadosIRP As System.Windows.Forms.DataGridView
    Friend WithEvents colDadosIRPDesignação As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colDadosIRPRenda As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colDadosIRPTaxaIRP As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colDadosIRPValorIRP As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents txbTotalDescontoIRP As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
End Class
