<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmDeclaraçãoDescontosIRS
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmDeclaraçãoDescontosIRS))
        Me.calMês = New Pabo.Calendar.MonthCalendar()
        Me.chkContabilidade = New System.Windows.Forms.CheckBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.chkArquivo = New System.Windows.Forms.CheckBox()
        Me.chkFuncionário = New System.Windows.Forms.CheckBox()
        Me.btnImprimir = New System.Windows.Forms.Button()
        Me.dgvFuncionários = New System.Windows.Forms.DataGridView()
        Me.colNúmeroFuncionário = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colNomeFuncionário = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colImprimir = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.PrintDialog1 = New System.Windows.Forms.PrintDialog()
        Me.PrintDocument1 = New System.Drawing.Printing.PrintDocument()
        Me.PrintPreviewDialog1 = New System.Windows.Forms.PrintPreviewDialog()
        Me.dgvDados = New System.Windows.Forms.DataGridView()
        Me.colDadosNúmeroFuncionário = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colDadosAno = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colDadosMês = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colDadosNomeFuncionário = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colDadosFunção = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colDadosNúmeroSegSocial = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colDadosNIF = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colDadosSujeitoDescontos = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colDadosTaxaIRS = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colDadosDescontoIRS = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GroupBox2.SuspendLayout()
        CType(Me.dgvFuncionários, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvDados, System.ComponentModel.ISupportInitialize).BeginInit()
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
        Me.GroupBox2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.GroupBox2.Controls.Add(Me.chkArquivo)
        Me.GroupBox2.Controls.Add(Me.chkFuncionário)
        Me.GroupBox2.Controls.Add(Me.chkContabilidade)
        Me.GroupBox2.Location = New System.Drawing.Point(100, 381)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(112, 88)
        Me.GroupBox2.TabIndex = 4
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Cópias"
        '
        'chkArquivo
        '
        Me.chkArquivo.AutoSize = True
        Me.chkArquivo.Location = New System.Drawing.Point(9, 65)
        Me.chkArquivo.Name = "chkArquivo"
        Me.chkArquivo.Size = New System.Drawing.Size(62, 17)
        Me.chkArquivo.TabIndex = 2
        Me.chkArquivo.Text = "Arquivo"
        Me.chkArquivo.UseVisualStyleBackColor = True
        '
        'chkFuncionário
        '
        Me.chkFuncionário.AutoSize = True
        Me.chkFuncionário.Location = New System.Drawing.Point(9, 42)
        Me.chkFuncionário.Name = "chkFuncionário"
        Me.chkFuncionário.Size = New System.Drawing.Size(81, 17)
        Me.chkFuncionário.TabIndex = 1
        Me.chkFuncionário.Text = "Funcionário"
        Me.chkFuncionário.UseVisualStyleBackColor = True
        '
        'btnImprimir
        '
        Me.btnImprimir.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnImprimir.Location = New System.Drawing.Point(12, 381)
        Me.btnImprimir.Name = "btnImprimir"
        Me.btnImprimir.Size = New System.Drawing.Size(82, 88)
        Me.btnImprimir.TabIndex = 3
        Me.btnImprimir.Text = "Im&primir"
        Me.btnImprimir.UseVisualStyleBackColor = True
        '
        'dgvFuncionários
        '
        Me.dgvFuncionários.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvFuncionários.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvFuncionários.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colNúmeroFuncionário, Me.colNomeFuncionário, Me.colImprimir})
        Me.dgvFuncionários.Location = New System.Drawing.Point(218, 12)
        Me.dgvFuncionários.MultiSelect = False
        Me.dgvFuncionários.Name = "dgvFuncionários"
        Me.dgvFuncionários.RowHeadersVisible = False
        Me.dgvFuncionários.Size = New System.Drawing.Size(387, 457)
        Me.dgvFuncionários.TabIndex = 1
        '
        'colNúmeroFuncionário
        '
        Me.colNúmeroFuncionário.HeaderText = "Nº"
        Me.colNúmeroFuncionário.Name = "colNúmeroFuncionário"
        Me.colNúmeroFuncionário.ReadOnly = True
        Me.colNúmeroFuncionário.Visible = False
        '
        'colNomeFuncionário
        '
        Me.colNomeFuncionário.HeaderText = "Nome"
        Me.colNomeFuncionário.Name = "colNomeFuncionário"
        Me.colNomeFuncionário.ReadOnly = True
        Me.colNomeFuncionário.Width = 300
        '
        'colImprimir
        '
        Me.colImprimir.HeaderText = "Imprimir"
        Me.colImprimir.Name = "colImprimir"
        Me.colImprimir.ReadOnly = True
        Me.colImprimir.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.colImprimir.Width = 70
        '
        'PrintDialog1
        '
        Me.PrintDialog1.UseEXDialog = True
        '
        'PrintDocument1
        '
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
        'dgvDados
        '
        Me.dgvDados.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom), System.Windows.Forms.AnchorStyles)
        Me.dgvDados.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvDados.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colDadosNúmeroFuncionário, Me.colDadosAno, Me.colDadosMês, Me.colDadosNomeFuncionário, Me.colDadosFunção, Me.colDadosNúmeroSegSocial, Me.colDadosNIF, Me.colDadosSujeitoDescontos, Me.colDadosTaxaIRS, Me.colDadosDescontoIRS})
        Me.dgvDados.Location = New System.Drawing.Point(620, 12)
        Me.dgvDados.MultiSelect = False
        Me.dgvDados.Name = "dgvDados"
        Me.dgvDados.RowHeadersVisible = False
        Me.dgvDados.Size = New System.Drawing.Size(575, 457)
        Me.dgvDados.TabIndex = 32
        Me.dgvDados.Visible = False
        '
        'colDadosNúmeroFuncionário
        '
        Me.colDadosNúmeroFuncionário.HeaderText = "Nº"
        Me.colDadosNúmeroFuncionário.Name = "colDadosNúmeroFuncionário"
        Me.colDadosNúmeroFuncionário.ReadOnly = True
        '
        'colDadosAno
        '
        Me.colDadosAno.HeaderText = "Ano"
        Me.colDadosAno.Name = "colDadosAno"
        Me.colDadosAno.ReadOnly = True
        '
        'colDadosMês
        '
        Me.colDadosMês.HeaderText = "Mês"
        Me.colDadosMês.Name = "colDadosMês"
        Me.colDadosMês.ReadOnly = True
        '
        'colDadosNomeFuncionário
        '
        Me.colDadosNomeFuncionário.HeaderText = "Nome"
        Me.colDadosNomeFuncionário.Name = "colDadosNomeFuncionário"
        Me.colDadosNomeFuncionário.ReadOnly = True
        Me.colDadosNomeFuncionário.Width = 300
        '
        'colDadosFunção
        '
        Me.colDadosFunção.HeaderText = "Função"
        Me.colDadosFunção.Name = "colDadosFunção"
        Me.colDadosFunção.ReadOnly = True
        '
        'colDadosNúmeroSegSocial
        '
        Me.colDadosNúmeroSegSocial.HeaderText = "Número Seg. Social"
        Me.colDadosNúmeroSegSocial.Name = "colDadosNúmeroSegSocial"
        Me.colDadosNúmeroSegSocial.ReadOnly = True
        '
        'colDadosNIF
        '
        Me.colDadosNIF.HeaderText = "NIF"
        Me.colDadosNIF.Name = "colDadosNIF"
        Me.colDadosNIF.ReadOnly = True
        '
        'colDadosSujeitoDescontos
        '
        Me.colDadosSujeitoDescontos.HeaderText = "Sujeito Descontos"
        Me.colDadosSujeitoDescontos.Name = "colDadosSujeitoDescontos"
        Me.colDadosSujeitoDescontos.ReadOnly = True
        Me.colDadosSujeitoDescontos.Width = 70
        '
        'colDadosTaxaIRS
        '
        Me.colDadosTaxaIRS.HeaderText = "Taxa IRS"
        Me.colDadosTaxaIRS.Name = "colDadosTaxaIRS"
        Me.colDadosTaxaIRS.ReadOnly = True
        Me.colDadosTaxaIRS.Width = 50
        '
        'colDadosDescontoIRS
        '
        Me.colDadosDescontoIRS.HeaderText = "Desconto IRS"
        Me.colDadosDescontoIRS.Name = "colDadosDescontoIRS"
        Me.colDadosDescontoIRS.ReadOnly = True
        Me.colDadosDescontoIRS.Width = 65
        '
        'frmDeclaraçãoDescontosIRS
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(632, 478)
        Me.Controls.Add(Me.dgvDados)
        Me.Controls.Add(Me.calMês)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.btnImprimir)
        Me.Controls.Add(Me.dgvFuncionários)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmDeclaraçãoDescontosIRS"
        Me.Text = "Declaração de Descontos IRS"
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        CType(Me.dgvFuncionários, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvDados, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents calMês As Pabo.Calendar.MonthCalendar
    Friend WithEvents chkContabilidade As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents chkArquivo As System.Windows.Forms.CheckBox
    Friend WithEvents chkFuncionário As System.Windows.Forms.CheckBox
    Friend WithEvents btnImprimir As System.Windows.Forms.Button
    Friend WithEvents dgvFuncionários As System.Windows.Forms.DataGridView
    Friend WithEvents PrintDialog1 As System.Windows.Forms.PrintDialog
    Friend WithEvents PrintDocument1 As System.Drawing.Printing.PrintDocument
    Friend WithEvents PrintPreviewDialog1 As System.Windows.Forms.PrintPreviewDialog
    Friend WithEvents colNúmeroFuncionário As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colNomeFuncionário As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colImprimir As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents dgvDados As System.Windows.Forms.DataGridView
    Friend WithEvents colDadosNúmeroFuncionário As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colDadosAno As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colDadosMês As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colDadosNomeFuncionário As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colDadosFunção As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colDadosNúmeroSegSocial As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colDadosNIF As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colDadosSujeitoDescontos As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colDadosTaxaIRS As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colDadosDescontoIRS As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
